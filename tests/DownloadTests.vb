Public Class DownloadTests

    <Fact>
    Sub Run1SendsTheMasterSet()
        Dim dir As String = PrepareTarget(0)
        Using form As New DownLoad_Form
            form.Show()
            form.MasterExecDownLoad_Button.PerformClick()
            Assert.StartsWith("正常終了 [", form.StatusBar1.Items(0).Text)
        End Using
        ' Expected gives each file's lines without the blank one, LF-ended, mst.s first and then
        ' ROM3.s to ROM9.s.
        Assert.Equal(Expected(dir, "mst.s"), Received(dir))
    End Sub

    <Fact>
    Sub Run2ResetsTheBusThenSendsTheSlaveSet()
        Dim dir As String = PrepareTarget(0)
        Using form As New DownLoad_Form
            form.Show()
            form.ExecDownLoad_Button.PerformClick()
            Assert.StartsWith("正常終了 [", form.StatusBar1.Items(0).Text)
        End Using
        ' The slave run must send the bare text !SDL before slv.s, then the same ROM set.
        Assert.Equal("!SDL" & Expected(dir, "slv.s"), Received(dir))
    End Sub

    <Fact>
    Sub CancelDuringAFileFailsTheRun()
        Dim dir As String = PrepareTarget(20)
        Using form As New DownLoad_Form, closer As New MsgBoxCloser
            form.Show()
            closer.OnTick = Sub()
                                Dim progress = Application.OpenForms.OfType(Of frmCansel).FirstOrDefault()
                                ' Cancel is clicked only once target.txt holds text, so it lands
                                ' after sending has begun and the final assert sees a partial run.
                                If progress IsNot Nothing AndAlso Received(dir) <> "" Then progress.Command1.PerformClick()
                            End Sub
            form.MasterExecDownLoad_Button.PerformClick()
            Assert.Equal("ダウンロード失敗", form.StatusBar1.Items(0).Text)
            Assert.Equal("mst.s転送でエラー発生", form.StatusBar1.Items(1).Text)
            Assert.Equal(1, closer.Count)
        End Using
        Assert.NotEqual(Expected(dir, "mst.s"), Received(dir))
    End Sub

    <Fact>
    Sub NoTargetAMissingFileOrAWriteErrorFailsAndSendsNothing()
        Dim dir As String = PrepareTarget(0)
        Dim target As String = Environment.GetEnvironmentVariable("USB2_TARGET")
        Using form As New DownLoad_Form, closer As New MsgBoxCloser
            form.Show()
            Environment.SetEnvironmentVariable("USB2_TARGET", Nothing)
            form.MasterExecDownLoad_Button.PerformClick()
            Assert.Equal("ダウンロード失敗", form.StatusBar1.Items(0).Text)
            Assert.Equal(2, closer.Count)

            Environment.SetEnvironmentVariable("USB2_TARGET", target)
            ' With ROM5.s gone one more box shows, and the final assert proves nothing reached
            ' target.txt, so this run stops before sending mst.s.
            File.Delete(Path.Combine(dir, "ROM5.s"))
            form.MasterExecDownLoad_Button.PerformClick()
            Assert.Equal("ダウンロード失敗", form.StatusBar1.Items(0).Text)
            Assert.Equal(3, closer.Count)

            File.WriteAllText(Path.Combine(dir, "ROM5.s"), "S9030000FC")
            ' A target inside a missing folder makes File.AppendAllText throw
            ' DirectoryNotFoundException on the first write.
            Environment.SetEnvironmentVariable("USB2_TARGET", Path.Combine(dir, "gone", "target.txt"))
            form.MasterExecDownLoad_Button.PerformClick()
            Assert.Equal("ダウンロード失敗", form.StatusBar1.Items(0).Text)
            Assert.Equal("mst.s転送でエラー発生", form.StatusBar1.Items(1).Text)
            Assert.Equal(4, closer.Count)
        End Using
        Assert.Equal("", Received(dir))
    End Sub

    <Fact>
    Sub AddTargetDialogReturnsItsFieldsAndRefusesAKnownName()
        Dim dir As String = PrepareTarget(0)
        Using form As New DownLoad_Form, dialog As New frmAddTarg, closer As New MsgBoxCloser
            form.Show()
            Assert.True(form.isExistTarget("7351"))
            Assert.False(form.isExistTarget("7352"))
            dialog.callOwner = form
            dialog.Show()
            dialog.Target_TBox.Text = "7351"
            dialog.FileNames_TBox.Text = "a.s,b.s"
            dialog.FilePath_TBox.Text = dir
            dialog.Guide_TBox.Text = "電源ON時押下キー： UP"
            dialog.UseNormalAPI_RB.Checked = True
            dialog.NumericUpDown1.Value = 30
            ' A known name is refused with one message box, leaving DialogResult at None so the
            ' dialog stays open; an empty folder is refused the same way.
            dialog.OK_Button.PerformClick()
            Assert.Equal(1, closer.Count)
            Assert.Equal(DialogResult.None, dialog.DialogResult)

            dialog.Target_TBox.Text = "7352"
            dialog.FilePath_TBox.Text = ""
            dialog.OK_Button.PerformClick()
            Assert.Equal(2, closer.Count)
            Assert.Equal(DialogResult.None, dialog.DialogResult)

            dialog.FilePath_TBox.Text = dir
            dialog.OK_Button.PerformClick()
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
            Assert.Equal("7352", dialog.GetTargName)
            ' File names are split at commas, and the normal-API button makes UseDLAPI False.
            Assert.Equal({"a.s", "b.s"}, dialog.GetFileNames())
            Assert.Equal(dir, dialog.LoadFilePath)
            Assert.Equal("電源ON時押下キー： UP", dialog.Guide)
            Assert.False(dialog.UseDLAPI)
            Assert.Equal(30, dialog.Delay)
        End Using
    End Sub

    <Fact>
    Sub ProgressEstimateSplitsSeconds()
        Using progress As New frmCansel
            ' 3725 s splits into 1 h, 2 min and 5 s, as 3725 = 3600 + 120 + 5.
            Assert.Equal(" 1時間  2分  5秒 ", progress.formatSecToTime(3725))
        End Using
    End Sub

End Class
