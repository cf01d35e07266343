<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's INI file, a temporary folder of firmware files for its target, and the ausb
' stand-in's target file.
Module TestSupport

    Public ReadOnly ProgramDir As String = Path.GetDirectoryName(GetType(DownLoad_Form).Assembly.Location)
    Public ReadOnly IniPath As String = Path.Combine(ProgramDir, "USBdownload.ini")
    Public ReadOnly SentFiles As String() = {"ROM3.s", "ROM4.s", "ROM5.s", "ROM6.s", "ROM7.s", "ROM8.s", "ROM9.s"}

    ' Writes mst.s, slv.s and ROM3.s to ROM9.s, each with a blank line in the middle, in a new
    ' folder, points the INI's only target at it and connects the stand-in to a target file in that
    ' folder; returns the folder.
    Function PrepareTarget(ByVal delay As Integer) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        For Each name As String In {"mst.s", "slv.s"}.Concat(SentFiles)
            File.WriteAllText(Path.Combine(dir, name), "S0" & name & vbCrLf & vbCrLf & "S1130000A1B2" & vbCrLf & "S9030000FC" & vbCrLf)
        Next
        File.WriteAllText(IniPath, "[Targets]" & vbCrLf & "Names=7351" & vbCrLf & "LastSel=0" & vbCrLf &
                          "[7351]" & vbCrLf & "Directory=" & dir & vbCrLf & "Delay=" & delay & vbCrLf)
        Environment.SetEnvironmentVariable("USB2_TARGET", Path.Combine(dir, "target.txt"))
        Return dir
    End Function

    ' What the target should receive for a run whose first file is firstFile: each line but the
    ' blank ones, with one LF.
    Function Expected(ByVal dir As String, ByVal firstFile As String) As String
        Return String.Concat({firstFile}.Concat(SentFiles).Select(Function(name) File.ReadAllText(Path.Combine(dir, name)).Replace(vbCrLf & vbCrLf, vbCrLf).Replace(vbCrLf, vbLf)))
    End Function

    Function Received(ByVal dir As String) As String
        Dim target As String = Path.Combine(dir, "target.txt")
        Return If(File.Exists(target), File.ReadAllText(target), "")
    End Function

    ' Types text over the box holding boxText in the open window titled title, then clicks its
    ' button named button; False when no such window shows.
    Function Answer(ByVal title As String, ByVal boxText As String, ByVal text As String, ByVal button As String) As Boolean
        Dim window As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
        If window Is Nothing Then Return False
        Dim controls As Control() = AllControls(window).ToArray()
        controls.First(Function(c) (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox) AndAlso c.Text = boxText).Text = text
        controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
        Return True
    End Function

    Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ' Closes every MsgBox that shows while it runs, counting them, and calls onTick on each tick.
    Class MsgBoxCloser
        Implements IDisposable
        Private WithEvents ticker As New Timer With {.Interval = 50}
        Public Count As Integer
        Public OnTick As Action

        Sub New()
            ticker.Start()
        End Sub

        Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
            For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If form.GetType().Name = "MessageBoxForm" Then
                    form.Close()
                    Count += 1
                End If
            Next
            If OnTick IsNot Nothing Then OnTick()
        End Sub

        Sub Dispose() Implements IDisposable.Dispose
            ticker.Dispose()
        End Sub
    End Class

End Module
