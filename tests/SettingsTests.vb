''' <summary>
''' Checks the form's settings menu commands against the INI that PrepareTarget writes, answering
''' the prompts they open from MsgBoxCloser's ticks through Answer, and reads results from both the
''' controls and the INI on disk.
''' </summary>
Public Class SettingsTests

    <Fact>
    Sub DeleteRemovesTheCurrentTargetButNotTheLast()
        Dim dir As String = PrepareTarget(0)
        Dim other As String = Path.Combine(dir, "7352")
        ' Adds target 7352 with LastSel=1, so the form opens on it; its folder is never created.
        File.WriteAllText(IniPath, File.ReadAllText(IniPath).Replace("Names=7351", "Names=7351,7352").Replace("LastSel=0", "LastSel=1") &
                          "[7352]" & vbCrLf & "Directory=" & other & vbCrLf)
        Using form As New DownLoad_Form, closer As New MsgBoxCloser
            form.Show()
            Assert.Equal(other, form.ObjDir_txt.Text)
            form.ダウンロード対象を削除ToolStripMenuItem.PerformClick()
            ' Deleting the current target falls back to 7351 and rewrites Names and the sections.
            Assert.Equal(dir, form.ObjDir_txt.Text)
            Dim ini As String = File.ReadAllText(IniPath)
            Assert.Contains("Names=7351" & vbCrLf, ini)
            Assert.DoesNotContain("[7352]", ini)

            ' With one target left, delete only shows a message box and leaves the INI text
            ' unchanged.
            form.ダウンロード対象を削除ToolStripMenuItem.PerformClick()
            Assert.Equal(1, closer.Count)
            Assert.Equal(ini, File.ReadAllText(IniPath))
        End Using
    End Sub

    <Fact>
    Sub SetDelayAsksAgainForTextAndSavesANumber()
        PrepareTarget(0)
        ' The first answer is text and must be asked again; the queue empties only if both prompts
        ' appeared.
        Dim answers As New Queue(Of String)({"abc", "40"})
        Using form As New DownLoad_Form, closer As New MsgBoxCloser
            form.Show()
            closer.OnTick = Sub()
                                If answers.Count = 0 Then
                                    ' Once both answers are used, any further prompt is cancelled
                                    ' so the click can return.
                                    Answer("連続送信時のWait時間設定", "0", "", "Cancel")
                                ElseIf Answer("連続送信時のWait時間設定", "0", answers.Peek(), "OK") Then
                                    answers.Dequeue()
                                End If
                            End Sub
            form.設定するWToolStripMenuItem.PerformClick()
            Assert.Empty(answers)
            Assert.Equal("40", form.lblDelay.Text)
        End Using
        Assert.Contains("Delay=40" & vbCrLf, File.ReadAllText(IniPath))
    End Sub

    <Fact>
    Sub ChangeFolderSavesTheChosenFilesFolder()
        Dim other As String = Path.Combine(PrepareTarget(0), "other")
        Directory.CreateDirectory(other)
        File.WriteAllText(Path.Combine(other, "ROM3.s"), "")
        Using form As New DownLoad_Form, closer As New MsgBoxCloser
            form.Show()
            ' The file picked is ROM3.s in the new folder, and the form keeps that file's folder,
            ' not the file.
            closer.OnTick = Sub() Answer(form.OpenFileDialog1.Title, form.OpenFileDialog1.FileName, Path.Combine(other, "ROM3.s"), "Open")
            form.btnChangeObjFolder.PerformClick()
            Assert.Equal(other, form.ObjDir_txt.Text)
        End Using
        Assert.Contains("Directory=" & other & vbCrLf, File.ReadAllText(IniPath))
    End Sub

    <Fact>
    Sub VersionDialogShowsNameAndVersionAndOKCloses()
        PrepareTarget(0)
        Dim shown As String = Nothing
        Dim ticks As Integer
        Using form As New DownLoad_Form, closer As New MsgBoxCloser
            form.Show()
            closer.OnTick = Sub()
                                Dim dialog As VerInfoDialog = Application.OpenForms.OfType(Of VerInfoDialog).FirstOrDefault(Function(f) f.Visible)
                                If dialog Is Nothing Then Return
                                ticks += 1
                                ' A second tick with the dialog still visible means OK did not
                                ' close it; closing it here ends the click, and the ticks assert
                                ' fails.
                                If ticks > 1 Then dialog.Close() : Return
                                shown = dialog.Name_Label.Text & "|" & dialog.Version_Label.Text
                                dialog.OK_Button.PerformClick()
                            End Sub
            form.バージョン情報ToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(1, ticks)
        ' The labels must hold a non-empty name, then バージョン and a four-part version.
        Assert.Matches("^.+\|バージョン \d+\.\d+\.\d+\.\d+$", shown)
    End Sub

End Class
