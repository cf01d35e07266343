''' <summary>
''' Collects the definition of a new download target in a dialog: its name, a comma-separated file
''' list, the load folder, guide text, a delay and whether to use the DLAPI option. The owning
''' DownLoad_Form must be assigned through callOwner before OK is pressed, because validation calls
''' isExistTarget on it to reject duplicate names. The browse button fills the file-name and path
''' boxes from a multi-select file dialog. OK validates the boxes, copies them into the private
''' fields and closes with DialogResult.OK, after which the caller reads them through the
''' properties.
''' </summary>
Public Class frmAddTarg

    ''' <summary>
    ''' Status codes returned by checkInputs; only OK lets the OK button go on.
    ''' </summary>
    Private Const OK As Integer = 0
    Private Const NG As Integer = -1


    Private strTargName As String
    Public Property GetTargName() As String
        Get
            GetTargName = strTargName
        End Get
        Set(ByVal value As String)
            strTargName = value
        End Set
    End Property
    Private strFiles As String()
    Public Function GetFileNames() As String()
        GetFileNames = strFiles
    End Function
    Private strLoadFilePath As String
    Public Property LoadFilePath() As String
        Get
            LoadFilePath = strLoadFilePath
        End Get
        Set(ByVal value As String)
            strLoadFilePath = value
        End Set
    End Property
    Private strGuide As String
    Public Property Guide() As String
        Get
            Guide = strGuide
        End Get
        Set(ByVal value As String)
            strGuide = value
        End Set
    End Property
    Private blnUseDLAPI As Boolean
    Public Property UseDLAPI() As Boolean
        Get
            UseDLAPI = blnUseDLAPI
        End Get
        Set(ByVal value As Boolean)
            blnUseDLAPI = value
        End Set
    End Property
    Private lngDelay As Long
    Public Property Delay() As Long
        Get
            Delay = lngDelay
        End Get
        Set(ByVal value As Long)
            lngDelay = value
        End Set
    End Property

    Private myowner As DownLoad_Form
    Public Property callOwner() As Object
        Get
            callOwner = myowner
        End Get
        Set(ByVal value As Object)
            ' CType throws InvalidCastException for any object that is not a DownLoad_Form.
            myowner = CType(value, DownLoad_Form)
        End Set
    End Property

    ''' <summary>
    ''' Checks the boxes in a fixed order and stops at the first failure, showing a warning and
    ''' returning NG; the duplicate-name check runs before the file, path and guide checks.
    ''' </summary>
    Private Function checkInputs() As Integer
        If Target_TBox.Text = "" Then
            MsgBox("ターゲット名が入力されていません。", MsgBoxStyle.Exclamation)
            checkInputs = NG
            Exit Function
        End If

        If myowner.isExistTarget(Target_TBox.Text) Then
            MsgBox("同一のターゲット名が登録済みです。", MsgBoxStyle.Exclamation)
            checkInputs = NG
            Exit Function
        End If

        If FileNames_TBox.Text = "" Then
            MsgBox("ファイル名が入力されていません。", MsgBoxStyle.Exclamation)
            checkInputs = NG
            Exit Function
        End If

        If FilePath_TBox.Text = "" Then
            MsgBox("PATHが入力されていません。", MsgBoxStyle.Exclamation)
            checkInputs = NG
            Exit Function
        End If
        If Guide_TBox.Text = "" Then
            MsgBox("ガイド表示が入力されていません。", MsgBoxStyle.Exclamation)
            checkInputs = NG
            Exit Function
        End If

        checkInputs = OK
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' On failure the dialog stays open and the fields keep their earlier values.
        If checkInputs() <> OK Then Exit Sub

        strTargName = Target_TBox.Text
        strGuide = Guide_TBox.Text
        ' Split keeps spaces and empty entries, so "a.s, b.s" gives "a.s" and " b.s"; this
        ' replaces any array built by the browse button.
        strFiles = Split(FileNames_TBox.Text, ",")
        ' A relative entry is resolved against the process's current directory, so "data" becomes
        ' that directory plus \data.
        strLoadFilePath = System.IO.Path.GetFullPath(FilePath_TBox.Text)
        ' CLng rounds to the nearest whole number, with halves going to the even value.
        lngDelay = CLng(NumericUpDown1.Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        If UseDLAPI_RB.Checked = True Then
            blnUseDLAPI = True
        Else
            blnUseDLAPI = False
        End If
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BlouzeTarget_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlouzeTarget_Button.Click

        Dim dlgRet As DialogResult
        Dim strM As New Text.StringBuilder
        Dim i As Integer


        ' Any error jumps to ErrHand, which ends the handler without a message, keeping whatever
        ' was updated before the failing step.
        On Error GoTo ErrHand

        ' An unset path is Nothing, which VB also treats as equal to "", so the first browse opens
        ' in the application's folder.
        If strLoadFilePath = "" Then
            strLoadFilePath = My.Application.Info.DirectoryPath
        End If
        OpenFileDialog1.InitialDirectory = strLoadFilePath
        OpenFileDialog1.Title = "ロードファイルおよびフォルダの指定"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowReadOnly = False
        OpenFileDialog1.Filter = "s ファイル (*.s)|*.s|テキスト ファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.ReadOnlyChecked = True
        OpenFileDialog1.ValidateNames = False
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Multiselect = True

        dlgRet = OpenFileDialog1.ShowDialog

        ' Cancelling leaves the stored path, file array and boxes unchanged.
        If dlgRet = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' The folder is taken from the first selected file and stands for all of them, since one
        ' multi-select picks files from a single folder.
        strLoadFilePath = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
        ReDim strFiles(OpenFileDialog1.FileNames.GetLength(0))
        For i = OpenFileDialog1.FileNames.GetLowerBound(0) To OpenFileDialog1.FileNames.GetUpperBound(0)
            strFiles(i) = System.IO.Path.GetFileName(OpenFileDialog1.FileNames(i))
            ' Builds the comma list, so picking a.s and b.s yields "a.s,b.s", the separator the OK
            ' button splits on.
            If strM.Length <> 0 Then
                strM.Append(",")
            End If
            strM.Append(strFiles(i))
        Next i
        FileNames_TBox.Text = strM.ToString
        FilePath_TBox.Text = strLoadFilePath

        Exit Sub
ErrHand:

    End Sub

End Class
