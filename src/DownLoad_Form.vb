' Drives a Windows Forms tool that sends a target's list of text files line by line over a USB
' connection and reports progress, cancellation and timing. Target settings come from
' loadMySettings and go back through saveMySettings. ReLoadIni copies the current target's folder,
' file names and delay into the form's fields and controls, and each settings change here saves
' and then reloads. A download button calls SendAllList, which checks the files, opens the link,
' optionally handshakes per file, streams each file through SendFile, sends an end marker and
' optionally polls a status byte. A cancel form raises an event that sets a shared flag, which the
' send loops poll between DoEvents calls.
Option Explicit On
Option Strict On

Imports System.IO
Imports USBダウンロード2.controlINI

Friend Class DownLoad_Form
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' OK and NG are the status codes the Short-returning routines here use, and ausb and
	''' sendRequest results are compared against them too.
	''' </summary>
	Private Const OK As Short = 0
	Private Const NG As Short = 1
	Private Const MyIni As String = "DLtool.ini"
	Private LoadFilePath As String
	''' <summary>
	''' Holds up to 13 names (indexes 0 to 12), filled by ReLoadIni in the same order as
	''' LoadFileNameList; the send routines index both by the same position.
	''' </summary>
	Private LoadFileName(12) As String
	''' <summary>
	''' Set True by the cancel form's event and polled by SendAllList and SendFile; each download
	''' button resets it before starting.
	''' </summary>
	Private CanselSend As Boolean
	
	''' <summary>
	''' WithEvents lets mCanselReceive_CanselClicked handle the cancel click; SendAllList creates a
	''' fresh instance per run and closes it at the end.
	''' </summary>
	Private WithEvents mCanselReceive As frmCansel
	
	Private mySettings As controlINI.mySettings
	
	''' <summary>
	''' False while ReLoadIni rebuilds the controls, so change handlers do not save half-loaded
	''' settings.
	''' </summary>
	Private IsEventEnabled As Boolean

	''' <summary>
	''' Only changed by SetMyWait; the send path takes its delay from the target's lngDelay instead.
	''' </summary>
	Private myWait As Integer
	
	
	'送信関連
	'---------------------------------------------------------------------------
	'すべてのファイルを送信:SendAllList
	'---------------------------------------------------------------------------
	Private Function SendAllList(ByRef lastID As Short, ByVal isNeedReq As Boolean, _
                                 ByVal lngWait As Long, ByVal isNeedCheck As Boolean) As Short
		' Returns OK only if every file passes; lastID is left at the index of the file being
		' handled when the loop stopped, so the caller can name it. With an empty list nothing is
		' sent and ret keeps its default zero, which is OK. The USB handle opened here is shared
		' by SendFile and SendEndMsg and is closed only at Finally_Send.
		Dim mySendState As Byte
		Dim i As Integer
		Dim myGetState As Byte
		Dim strFullPath As String
		Dim j As Short
		Dim nTotalLine As Byte

		Dim ret As Short
		lastID = 0

		' Checking all files first makes a missing file fail the run before the USB link is
		' opened.
		If CheckAllFile() = NG Then
			SendAllList = NG
			Exit Function
		End If

		'USBをオープン
		If USBopen(isNeedReq, (AdrList.SelectedIndex), hUSB) = NG Then
            MsgBox("ターゲットに接続できませんでした")
			SendAllList = NG
			Exit Function
		End If
		Sleep(200)
		
		CanselSend = False
		
		mCanselReceive = New frmCansel
		mCanselReceive.Show()

        ' The progress maximum is the sum of countFileLine over all files, which counts one extra
        ' step per file to match the extra ProgressInc that SendFile makes at end of file.
        i = 0
        For j = 0 To CShort(LoadFileNameList.Items.Count - 1)
            strFullPath = LoadFilePath & "\" & LoadFileName(j)
            i = i + countFileLine(strFullPath)
            System.Windows.Forms.Application.DoEvents()
        Next
		mCanselReceive.SetMaxMin(0, i)

        For j = 0 To CShort(LoadFileNameList.Items.Count - 1)
            lastID = j
            If isNeedReq Then
                DispStatusMsg("ダウンロードの開始をリクエスト")
                System.Windows.Forms.Application.DoEvents()
                ' Up to three start requests, 500 ms apart; a transport failure stops at once,
                ' while a status other than 1 retries and leaves ret NG if all three attempts
                ' fail.
                For retryCount As Short = 0 To 2
                    ret = sendRequest(REQ_START_DOWNLOAD, myGetState)
                    If ret = NG Then
                        Exit For
                    End If
                    If myGetState <> 1 Then
                        ret = NG
                        Sleep(500)
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        Exit For
                    End If
                Next
                System.Windows.Forms.Application.DoEvents()

                If ret = NG Then
                    MsgBox("ダウンロードモードか確認後、再度実行して下さい")
                    Exit For
                End If

                If CanselSend = True Then
                    System.Windows.Forms.Application.DoEvents()
                    ret = NG
                    Exit For
                End If

                System.Windows.Forms.Application.DoEvents()
                ' Read before the file is sent; the count in this reply is later compared with the
                ' one reported after sending. When isNeedReq is False this block is skipped and
                ' nTotalLine stays 0.
                ret = sendRequest(REQ_CHECK_DOWNLOAD, myGetState)

                If ret = NG Then
                    Exit For
                End If
                ' The upper four bits of the status byte, found by integer division by 16. For
                ' example, 0x52 (82) gives 5.
                nTotalLine = CByte(myGetState \ 16)
            End If

            'sendRequest:コマンド送信 sendFile:ファイル送信
            strFullPath = LoadFilePath & "\" & LoadFileName(j)
            DispStatusMsg("ファイルを送信中... / " & LoadFileName(j))
            System.Windows.Forms.Application.DoEvents()
            ' SendFile returns OK even when it stopped for a cancel, so the CanselSend check after
            ' it is what turns a cancel into NG.
            If SendFile(strFullPath, isNeedReq, lngWait) = NG Then
                MsgBox(LoadFileName(j) & "送信中にエラーが発生しました")
                ret = NG
                Exit For
            End If

            System.Windows.Forms.Application.DoEvents()
            If CanselSend = True Then
                System.Windows.Forms.Application.DoEvents()
                ret = NG
                Exit For
            End If

            System.Windows.Forms.Application.DoEvents()
            DispStatusMsg("転送終了メッセージを送信中... ")
            ' The end marker is sent after every file, not only the last.
            ret = SendEndMsg()
            If ret = NG Then
                MsgBox("転送終了メッセージが送信できませんでした")
                ret = NG
                Exit For
            End If
            If CanselSend = True Then
                MsgBox("送信を中止しました。" & vbCrLf & "再度ダウンロードして下さい。", MsgBoxStyle.Exclamation)
                System.Windows.Forms.Application.DoEvents()
                ret = NG
                Exit For
            End If
            If isNeedCheck Then
                Sleep(100)
                DispStatusMsg("ダウンロード結果を確認中...")
                System.Windows.Forms.Application.DoEvents()

                ' Polls up to five times, 500 ms apart. The low four bits are the state and the
                ' high four the count compared with nTotalLine, so 0x23 gives state 3 and count 2.
                ' State 2 fails at once; state 3 or a count above nTotalLine ends polling with OK;
                ' state 0 marks NG and retries, failing the run if it persists through the fifth
                ' poll; other states keep polling with ret left OK.
                For retryCount As Short = 0 To 4
                    ret = sendRequest(REQ_CHECK_DOWNLOAD, myGetState)
                    mySendState = CByte(myGetState And 15)
                    Dim remainLine As Byte = CByte(myGetState \ 16)
                    If ret <> OK Then
                        Exit For
                    End If
                    If mySendState = 2 Then
                        MsgBox("ターゲットがNGを返しました")
                        ret = NG
                        ' The GoTo leaves both loops but still reaches the cleanup, so the link is
                        ' closed and the cancel form disposed on this path too.
                        GoTo Finally_Send
                    End If
                    If mySendState = 3 Then
                        Exit For
                    End If
                    If nTotalLine < remainLine Then
                        Exit For
                    End If
                    If mySendState = 0 Then
                        ret = NG
                    End If
                    Sleep(500)
                    System.Windows.Forms.Application.DoEvents()
                Next
                If ret = NG Then
                    MsgBox("ダウンロードモード結果が確認出来ませんでした")
                    Exit For
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
        Next
' Every exit from the file loop ends here; USBclose gets the same isNeedReq flag that was passed
' to USBopen.
Finally_Send:
		SendAllList = ret

        USBclose(isNeedReq)
		
		mCanselReceive.Close()
		mCanselReceive.Dispose()
	End Function
	
	'---------------------------------------------------------------------------
	'ファイルを送信:SendFile
	'---------------------------------------------------------------------------
	Private Function SendFile(ByRef fname As String, ByVal isNeedDLAPI As Boolean, ByVal myWait As Long) As Short
		' Appends LF to each non-empty line and writes it with ausb_dlwrite when isNeedDLAPI is
		' True, otherwise with ausb_write; each step advances the cancel form's progress by one.
		On Error GoTo ExitSend
		Dim strTXTLINE As String
		Dim myRet As Short

		myRet = OK
		Dim s As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(fname)
		Do
			strTXTLINE = s.ReadLine
            ' Blank lines are not transmitted, and the final ReadLine returns Nothing, which VB
            ' compares equal to an empty string, so it is skipped too; the wait and progress step
            ' still run for both.
            If strTXTLINE <> "" Then
                System.Windows.Forms.Application.DoEvents()
                strTXTLINE = strTXTLINE & vbLf
                If Me.DispSnedData_Check.CheckState = CheckState.Checked Then
                    DispStatusMsg2(strTXTLINE)
                End If
                If isNeedDLAPI Then
                    If ausb.ausb_dlwrite(hUSB, strTXTLINE) <> OK Then
                        MsgBox("エラーが発生したので、送信を中止します", MsgBoxStyle.Exclamation)
                        myRet = NG
                        Exit Do
                    End If
                Else
                    If ausb.ausb_write(hUSB, strTXTLINE) <> OK Then
                        MsgBox("エラーが発生したので、送信を中止します", MsgBoxStyle.Exclamation)
                        myRet = NG
                        Exit Do
                    End If
                End If
            End If
			
            System.Windows.Forms.Application.DoEvents()
            ' A non-zero wait paces the lines: 20 ms on a 500-line file adds about 10 seconds.
            If myWait <> 0 Then
                System.Threading.Thread.Sleep(CInt(myWait))
            End If

            mCanselReceive.ProgressInc(1)
			
			' Exiting here leaves myRet OK; the caller sees the cancel through CanselSend.
			If CanselSend = True Then
				MsgBox("送信を中止しました。" & vbCrLf & "再度ダウンロードして下さい。", MsgBoxStyle.Exclamation)
				System.Windows.Forms.Application.DoEvents()
				Exit Do
			End If
		Loop While strTXTLINE IsNot Nothing
ExitSend: 
		' Reached from On Error too: a read or write error fails the send.
		If Err.Number <> 0 Then myRet = NG
		' Clears the second status pane, which showed each sent line while DispSnedData_Check was
		' checked.
		DispStatusMsg2("")
		s.Dispose()
		
		SendFile = myRet
	End Function
	
	
	''' <summary>
	''' Runs when the cancel form raises CanselClicked; the send loops see the flag because they
	''' call DoEvents between lines.
	''' </summary>
	Private Sub mCanselReceive_CanselClicked(ByRef typestr As String) Handles mCanselReceive.CanselClicked
		CanselSend = True
	End Sub
	
	'---------------------------------------------------------------------------
	'END MARK送信:SendEndMsg
	'   Function:
	'       OK 送信成功
	'       NG 送信失敗
	'---------------------------------------------------------------------------
	Public Function SendEndMsg() As Short
		' Writes an empty string through ausb_dlwrite as the end marker, using the download call
		' even when the file itself went through ausb_write.
		Dim strTXTLINE As String
		Dim myRet As Short
		
		myRet = OK
		strTXTLINE = ""
		If ausb.ausb_dlwrite(hUSB, strTXTLINE) <> OK Then
			MsgBox("エラーが発生したので、送信を中止します", MsgBoxStyle.Exclamation)
			myRet = NG
		End If
		
		SendEndMsg = myRet
	End Function
	
	'---------------------------------------------------------------------------
	'全てのファイルがあるか確認
	'---------------------------------------------------------------------------
    Public Function CheckAllFile() As Short
        ' Stops at the first missing file and names it in a message; Dir returns an empty string
        ' when nothing matches.
        Dim j As Short
        Dim f As String
        Dim myRet As Short

        myRet = OK

        For j = 0 To CShort(LoadFileNameList.Items.Count - 1)
            f = LoadFilePath & "\" & LoadFileName(j)
            If Dir(f, FileAttribute.Normal) = vbNullString Then
                MsgBox("ファイルが見つかりません" & vbCrLf & f)
                myRet = NG
                Exit For
            End If
        Next
        CheckAllFile = myRet
    End Function


    ''' <summary>
    ''' Counts every ReadLine call including the final one that returns Nothing, so a three-line
    ''' file gives 4 and an empty file gives 1.
    ''' </summary>
    Private Function countFileLine(ByRef fname As String) As Integer
        Dim s As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(fname)
        Dim LineCount As Long = 0
        Dim strTXTLINE As String

        Do
            strTXTLINE = s.ReadLine
            System.Windows.Forms.Application.DoEvents()
            LineCount = LineCount + 1
        Loop While strTXTLINE IsNot Nothing
        countFileLine = CInt(LineCount)
        s.Dispose()
    End Function

	
	'DLtool.iniへの書き込み内容をロードする
	Private Sub ReLoadIni()
		' Copies the current target (intLastTarg) from freshly loaded settings into the list,
		' LoadFileName, lblObject, LoadFilePath and lblDelay. It indexes LoadFileName with
		' strFiles's own bounds, so a target is expected to list at most 13 files starting at
		' index 0.
		Dim j As Short
		
		IsEventEnabled = False
		
		Call loadMySettings(mySettings)
		
		ClearAllStatusMsg()
		' Removes index 0 once per item, which empties the list.
		For j = 1 To CShort(LoadFileNameList.Items.Count)
			LoadFileNameList.Items.RemoveAt(0)
		Next
		
		lblObject.Text = "" 'lblObjectの文字列を空にする
		For j = CShort(mySettings.myTarg(mySettings.intLastTarg).strFiles.GetLowerBound(0)) To CShort(mySettings.myTarg(mySettings.intLastTarg).strFiles.GetUpperBound(0))
			LoadFileNameList.Items.Add(mySettings.myTarg(mySettings.intLastTarg).strFiles(j))
			LoadFileName(j) = mySettings.myTarg(mySettings.intLastTarg).strFiles(j)
			lblObject.Text = lblObject.Text & "," & LoadFileName(j)
		Next
		' Drops the leading comma: files a.s and b.s build ",a.s,b.s", which becomes "a.s,b.s".
		lblObject.Text = lblObject.Text.Substring(1)
		
		LoadFilePath = mySettings.myTarg(mySettings.intLastTarg).strObjPath
		refineDispParam(LoadFilePath, LoadFileName(0))
		
		LoadFileNameList.SelectedIndex = 0
		
		lblDelay.Text = mySettings.myTarg(mySettings.intLastTarg).lngDelay.ToString()
		
		IsEventEnabled = True
		
	End Sub
	
	''' <summary>
	''' Compares case-insensitively against each stored target name; the loop does not stop at the
	''' first match.
	''' </summary>
	Public Function isExistTarget(ByVal targName As String) As Boolean
		isExistTarget = False
		For Each targ As controlINI.myTargSettings In mySettings.myTarg
			If String.Compare(targ.strTarget, targName, True) = 0 Then isExistTarget = True
		Next
	End Function
	
	Private Sub DownLoad_Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		
		' ReLoadIni turns events back on when it finishes, so the AdrList setup that follows runs
		' with them enabled.
		IsEventEnabled = False
		ReLoadIni()
		
		AdrList.Items.Add("指定しない")
		
		' Item i of AdrList holds address i, matching how SendAllList passes SelectedIndex to
		' USBopen.
		For i = 1 To 127
			AdrList.Items.Add(CStr(i))
		Next 
		
		AdrList.SelectedIndex = 0
		
		IsEventEnabled = True
		
	End Sub
	
	
	
	
	''' <summary>
	''' Enables the form before the buttons, the reverse of DisableControl's order.
	''' </summary>
	Private Sub EnableControl()
		Me.Enabled = True
		ControlFormState(True)
	End Sub
	
	Private Sub DisableControl()
	    ControlFormState(False)
        Me.Enabled = False
	End Sub
	
	Private Sub ControlFormState(ByRef state As Boolean)
        ChgDir_Button.Enabled = state
        ExecDownLoad_Button.Enabled = state
        LoadFileNameList.Enabled = state
		DispSnedData_Check.Enabled = state
	End Sub
	
	' ステータスバーに情報を表示するための関数
	Private Sub DispStatusMsg(ByRef s As String)
		' Pane 0 shows the current step and pane 1 the details; both update StopTime_Label with
		' the current time, so it tracks the last status change.
		StatusBar1.Items(0).Text = s
        StopTime_Label.Text = CStr(Now)
    End Sub
	
	Private Sub DispStatusMsg2(ByRef s As String)
		StatusBar1.Items(1).Text = s
        StopTime_Label.Text = CStr(Now)
    End Sub
	
	Private Sub ClearAllStatusMsg()
		StatusBar1.Items(0).Text = ""
		StatusBar1.Items(1).Text = ""
	End Sub
	
	' コマンド・ボタンがクリックされたことを示す。
	Private Sub ExecDownLoad_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExecDownLoad_Button.Click
		' Slave download: sends "!SDL" over a plain open of the link, then sends the list with
		' result polling enabled.
		Dim lastID As Short
		Dim ret As Short
		Dim stw As Stopwatch = New Stopwatch
		stw.Start()
		
		DisableControl()
		StartTime_Label.Text = CStr(Now)
		ClearAllStatusMsg()
		
		CanselSend = False
        ' Replaces the first file name with slv.s whatever the settings named; the list box still
        ' shows the name from the settings.
        LoadFileName(0) = "slv.s"

		'USBのバスリセット
        If USBopen(False, (AdrList.SelectedIndex), hUSB) = NG Then
            MsgBox("ターゲットに接続できませんでした")
            ret = NG
            EnableControl()
            Exit Sub
        End If

        ' ret is zero (OK) whenever USBopen succeeded, so these steps always run on that path.
        If ret = OK Then
            USBsend("!SDL")
        End If
        If ret = OK Then
            USBclose(False)
        End If
        ' The link is closed here and SendAllList reopens it using the target's own DL-API choice.
        Sleep(200)

        'スレープ制御ファイルの送信
        If ret = OK Then
            ret = SendAllList(lastID, mySettings.myTarg(mySettings.intLastTarg).blnIsDLAPI, mySettings.myTarg(mySettings.intLastTarg).lngDelay, True)
        End If

        stw.Stop()

        ' Only non-zero hours and minutes are shown: 1 h 2 min 5 s gives 1時間2分5秒, and 45 s gives
        ' just 45秒. Elapsed.Hours leaves out whole days.
        If ret = OK Then
            Dim msg As String = ""
            If (0 < stw.Elapsed.Hours) Then
                msg = msg & stw.Elapsed.Hours.ToString + "時間"
            End If
            If (0 < stw.Elapsed.Minutes) Then
                msg = msg & stw.Elapsed.Minutes.ToString + "分"
            End If
            msg = msg & stw.Elapsed.Seconds.ToString + "秒"
            DispStatusMsg("正常終了 [" & msg & "]")
        Else
            DispStatusMsg("ダウンロード失敗")
            ' lastID came back from SendAllList as the file being handled when it stopped.
            DispStatusMsg2(LoadFileName(lastID) + "転送でエラー発生")
        End If
        StopTime_Label.Text = CStr(Now)

        EnableControl()
    End Sub

	Private Sub ChgDir_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChgDir_Button.Click
        ClearAllStatusMsg()

        ' Any error jumps to ErrHand, which ends the handler without a message.
        On Error GoTo ErrHand

        CommonDialog1Open.InitialDirectory = LoadFilePath
		CommonDialog1Open.Title = "ロードファイル フォルダの指定"
		CommonDialog1Open.FileName = ""
		CommonDialog1Open.ShowReadOnly = False 'ダイアログにリードオンリーの数チェックボックスを表示
		CommonDialog1Open.Filter = "s ファイル (*.s)|*.s|テキスト ファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"
		CommonDialog1Open.FilterIndex = 1
		CommonDialog1Open.ReadOnlyChecked = True 'リードオンリーの数チェックボックスをデフォルトでチェック
		CommonDialog1Open.ValidateNames = False 'ファイル名を検証しない
		CommonDialog1Open.CheckPathExists = True 'パスを検証
		Dim result As System.Windows.Forms.DialogResult = CommonDialog1Open.ShowDialog()
		
		If result = System.Windows.Forms.DialogResult.Cancel Then
			Exit Sub
		End If

        ' ファイル名称を分割 ------
        LoadFilePath = Mid(CommonDialog1Open.FileName, 1, InStrRev(CommonDialog1Open.FileName, "\", , CompareMethod.Binary) - 1)

        ' The folder of the picked file becomes the target's object path; it is saved and reloaded
        ' so every field follows the new folder.
        LoadFilePath = System.IO.Path.GetDirectoryName(CommonDialog1Open.FileName)
        mySettings.myTarg(mySettings.intLastTarg).strObjPath = LoadFilePath
        Call saveMySettings(mySettings)

        Call ReLoadIni()
        Exit Sub
ErrHand:
    End Sub

    Private Sub btnChangeObjFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeObjFolder.Click
        OpenFileDialog1.InitialDirectory = LoadFilePath
        OpenFileDialog1.Title = "オブジェクト・ファイルのあるフォルダを選択してください。"
        ' Cancelling reopens the dialog; the loop ends only when a file is chosen.
        Do
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadFilePath = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                mySettings.myTarg(mySettings.intLastTarg).strObjPath = LoadFilePath
                Call saveMySettings(mySettings)
                Call ReLoadIni()
                Exit Sub
            End If
        Loop 
    End Sub

    ''' <summary>
    ''' Reports every missing file, not just the first, as a comma list: if a.s and c.s are missing
    ''' the result is "a.s,c.s".
    ''' </summary>
    Private Function isObjFileExists(ByVal strObjPath As String, ByRef strNotExist As String) As Boolean
        strNotExist = ""
        Dim strFullPath As String
        Dim i As Short
        Dim retExists As Boolean
        retExists = True
        For i = 0 To CShort(LoadFileNameList.Items.Count - 1)
            strFullPath = strObjPath & "\" & LoadFileName(i)
            If System.IO.File.Exists(strFullPath) = False Then
                retExists = False
                strNotExist = strNotExist & "," & LoadFileName(i)
            End If
        Next
        If Not retExists Then
            strNotExist = Mid(strNotExist, 2)
        End If
        isObjFileExists = retExists
    End Function

    ''' <summary>
    ''' Only the path is displayed; filename is accepted but not shown.
    ''' </summary>
    Public Sub refineDispParam(ByRef pathname As String, ByRef filename As String)
        Me.ObjDir_txt.Text = pathname
    End Sub

	Private Sub TargetNameList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Does nothing while ReLoadIni or the form's load is refilling controls.
		If Not IsEventEnabled Then Exit Sub
		
        Call saveMySettings(mySettings)
        Call ReLoadIni()
    End Sub

	Private Sub バージョン情報AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
		Dim fv As VerInfoDialog
        fv = New VerInfoDialog
		fv.ShowDialog()
		fv.Dispose()
	End Sub
    ''' <summary>
    ''' Grows the array by one with ReDim Preserve and stores ap at the new last index.
    ''' </summary>
    Private Sub AddItem(ByVal ap As controlINI.myTargSettings)
        ' 配列を最後の要素に1を加える
        ReDim Preserve mySettings.myTarg(mySettings.myTarg.GetUpperBound(0) + 1)
        ' 新しい要素に新規の値を設定する
        mySettings.myTarg(mySettings.myTarg.GetUpperBound(0)) = ap
    End Sub

    Private Sub ダウンロード対象を追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ダウンロード対象を追加ToolStripMenuItem.Click
        Dim myTarg As controlINI.myTargSettings
        Dim mySetForm As frmAddTarg
        Dim dlg As DialogResult
        mySetForm = New frmAddTarg
        mySetForm.Guide = DFLT_GUIDE
        mySetForm.callOwner = Me
        ' On OK the new target's fields are copied from the dialog and appended to mySettings.
        dlg = mySetForm.ShowDialog()
        If dlg = Windows.Forms.DialogResult.OK Then
            myTarg.strTarget = mySetForm.GetTargName
            myTarg.strFiles = mySetForm.GetFileNames()
            myTarg.strObjPath = mySetForm.LoadFilePath
            myTarg.strGuide = mySetForm.Guide
            myTarg.blnIsDLAPI = mySetForm.UseDLAPI
            myTarg.lngDelay = mySetForm.Delay
            Call AddItem(myTarg)
        End If
        mySetForm.Dispose()
    End Sub

    Private Sub DeleteItem(ByVal id As Integer)
        Dim i As Integer
        ' An upper bound below 1 means only one target is left, and it is kept.
        If mySettings.myTarg.GetUpperBound(0) < 1 Then
            MsgBox("すべてのターゲットを削除することはできません。", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Call DeleteSettings(mySettings.myTarg(id).strTarget)
        ' Shifts later entries down over the deleted one, clears the last and shrinks the array:
        ' deleting index 0 from A,B,C gives B,C,C, then B,C,empty, then B,C.
        For i = id To mySettings.myTarg.GetUpperBound(0) - 1
            mySettings.myTarg(i) = mySettings.myTarg(i + 1)
        Next
        mySettings.myTarg(mySettings.myTarg.GetUpperBound(0)) = New controlINI.myTargSettings
        ReDim Preserve mySettings.myTarg(mySettings.myTarg.GetUpperBound(0) - 1)
    End Sub

    Private Sub ダウンロード対象を削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ダウンロード対象を削除ToolStripMenuItem.Click
        ' intLastTarg is reset to 0 and saved even when DeleteItem refused, so the first target
        ' becomes current either way.
        Call DeleteItem(mySettings.intLastTarg)
        mySettings.intLastTarg = 0
        Call saveMySettings(mySettings)
        Call ReLoadIni()
    End Sub

    Private Sub SetMyWait(ByRef time As Integer)
        ' Str puts a leading space before non-negative numbers, so a wait of 50 shows as " 50".
        myWait = time
        送信ディレイの設定WToolStripMenuItem.Text = "送信ディレイ = " & Str(time) & "ms"
        lblDelay.Text = Str(time)
    End Sub

    Private Sub 設定するWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定するWToolStripMenuItem.Click
        Dim Prompt As String, Title As String, Response As String

        Dim defaultTime As Integer
        Prompt = "Wait時間(ms)を入力してください。"
        Title = "連続送信時のWait時間設定"
        defaultTime = myWait
reset:
        Response = InputBox(Prompt, Title, CStr(defaultTime))

        ' InputBox returns an empty string on Cancel or empty input, which ends the handler with
        ' nothing changed.
        If Response = "" Then
            Exit Sub
        End If

        ' Non-numeric input reopens the prompt with the previous wait as its default.
        If IsNumeric(Response) = False Then
            GoTo reset
        End If

        Call SetMyWait(CInt(Val(Response)))

        ' The target's lngDelay is the value the download buttons pass to SendFile to pace
        ' sending; ReLoadIni then shows it in lblDelay.
        mySettings.myTarg(mySettings.intLastTarg).lngDelay = CLng(Response)
        Call saveMySettings(mySettings)
        Call ReLoadIni()
    End Sub

    ''' <summary>
    ''' Master download: no bus reset and no result polling. ret starts at zero (OK), so SendAllList
    ''' always runs.
    ''' </summary>
    Private Sub MasterExecDownLoad_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterExecDownLoad_Button.Click
        Dim ret As Short, lastID As Short
        Dim stw As Stopwatch = New Stopwatch
        stw.Start()

        DisableControl()
        StartTime_Label.Text = CStr(Now)
        ClearAllStatusMsg()

        CanselSend = False
        ' mst.s replaces the first file name, as slv.s does for the slave download.
        LoadFileName(0) = "mst.s"
        If ret = OK Then
            ret = SendAllList(lastID, mySettings.myTarg(mySettings.intLastTarg).blnIsDLAPI, mySettings.myTarg(mySettings.intLastTarg).lngDelay, False)
        End If

        stw.Stop()

        If ret = OK Then
            Dim msg As String = ""
            If (0 < stw.Elapsed.Hours) Then
                msg = msg & stw.Elapsed.Hours.ToString + "時間"
            End If
            If (0 < stw.Elapsed.Minutes) Then
                msg = msg & stw.Elapsed.Minutes.ToString + "分"
            End If
            msg = msg & stw.Elapsed.Seconds.ToString + "秒"
            DispStatusMsg("正常終了 [" & msg & "]")
        Else
            DispStatusMsg("ダウンロード失敗")
            DispStatusMsg2(LoadFileName(lastID) + "転送でエラー発生")
        End If
        StopTime_Label.Text = CStr(Now)

        EnableControl()
    End Sub


End Class
