''' <summary>
''' Checks the INI defaults the form writes on a first start, and the profile functions'
''' case-insensitive keys, Japanese text and section deletion.
''' </summary>
Public Class StartTests

    <Fact>
    Sub FirstStartWritesDefaultTargetsAndShowsTheFirst()
        ' With no INI the form writes five targets and shows the first, whose folder is the
        ' program's own.
        File.Delete(IniPath)
        Using form As New DownLoad_Form
            form.Show()
            Dim ini As String = File.ReadAllText(IniPath)
            Assert.Contains("Names=7351,7451,7461,7480T,FPGA", ini)
            Assert.Contains("LastSel=0", ini)
            For Each name As String In {"[7351]", "[7451]", "[7461]", "[7480T]", "[FPGA]"}
                Assert.Contains(name, ini)
            Next
            Assert.Equal(ProgramDir, form.ObjDir_txt.Text)
            Assert.Equal("ROM0.s,ROM3.s,ROM4.s,ROM5.s,ROM6.s,ROM7.s,ROM8.s,ROM9.s", form.lblObject.Text)
        End Using
    End Sub

    <Fact>
    Sub ProfileMatchesAnyCaseKeepsJapaneseAndDeletesSections()
        ' Lowercase names, a lowercase [fpga] section and an uppercase DELAY key still match; FPGA
        ' is index 0 and, with no file list given, gets ROM10.s.
        File.WriteAllText(IniPath, "[TARGETS]" & vbCrLf & "names=FPGA,7351" & vbCrLf & "[fpga]" & vbCrLf & "DELAY=7" & vbCrLf)
        Dim sp As controlINI.mySettings
        loadMySettings(sp)
        Assert.Equal(7, sp.myTarg(0).lngDelay)
        Assert.Equal({"ROM10.s"}, sp.myTarg(0).strFiles)

        Const guide As String = "電源ON時押下キー： レンジUP ＋ DOWN"
        sp.myTarg(1).strGuide = guide
        saveMySettings(sp)
        Dim back As controlINI.mySettings
        loadMySettings(back)
        Assert.Equal(guide, back.myTarg(1).strGuide)

        DeleteSettings("FPGA")
        Assert.DoesNotContain("[fpga]", File.ReadAllText(IniPath), StringComparison.OrdinalIgnoreCase)
        loadMySettings(back)
        ' Once [fpga] is gone FPGA's delay reads 0, while 7351's guide survives.
        Assert.Equal(0, back.myTarg(0).lngDelay)
        Assert.Equal(guide, back.myTarg(1).strGuide)
    End Sub

End Class
