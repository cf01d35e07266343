' Saves and loads the downloader's per-target settings in USBdownload.ini, beside the executable,
' through the kernel32 private-profile functions. loadMySettings reads the Targets section's comma
' list of names and its LastSel index, sizes the mySettings target array to that list, then reads
' each target's own section, falling back to built-in defaults for any missing key. If the file
' does not exist yet, loadMySettings calls saveMySettings so the defaults get written.
' saveMySettings writes the same layout back, and DeleteSettings removes one target's section;
' each write failure ends in the same warning message box.
Option Explicit On
Option Strict On
Imports System.Text

'iniファイルの保存と読込み

Module controlINI

    'プロファイル（iniファイル）関連
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal iniFileName As String) As Integer
    ''' <summary>
    ''' Returns nDefault when the key is absent; loadMySettings uses it only for LastSel.
    ''' </summary>
    Public Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' These are the ANSI ("A") variants, so strings are converted with the system ANSI code page.
    ''' The Japanese guide text survives only where that code page can hold it. The key and value
    ''' may be Nothing (a delete), so they go in as plain input strings that are not copied back.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' File name only; each routine joins it to My.Application.Info.DirectoryPath.
    ''' </summary>
    Private Const FNAME_INI As String = "USBdownload.ini"
    ''' <summary>
    ''' Used when Targets/Names is absent; split on commas it yields five targets, indexes 0 to 4,
    ''' and FPGA, with no digit in its third character, takes the FPGA defaults on load.
    ''' </summary>
    Private Const DFLT_TARGETS As String = "7351,7451,7461,7480T,FPGA"
    ''' <summary>
    ''' Default LastSel, the first entry of myTarg.
    ''' </summary>
    Private Const DFLT_TARGSEL As Integer = 0
    ''' <summary>
    ''' Default Files value for targets with a digit in the third character, kept as one
    ''' comma-separated string.
    ''' </summary>
    Private Const DFLT_FILES As String = "ROM0.s,ROM3.s,ROM4.s,ROM5.s,ROM6.s,ROM7.s,ROM8.s,ROM9.s"
    Private Const DFLT_FPGA As String = "ROM10.s"
    ''' <summary>
    ''' Default Guide for targets with a digit in the third character; a Guide key in the target's
    ''' section overrides it on load.
    ''' </summary>
    Public Const DFLT_GUIDE As String = "電源ON時押下キー： レンジDOWN ＋ DOWN"
    ''' <summary>
    ''' Default Guide for every other target name, overridden the same way.
    ''' </summary>
    Private Const DFLT_FPGAGUIDE As String = "電源ON時押下キー： レンジDOWN ＋ UP"
    Private Const DFLT_SELIF As String = "GPIB"
    Private Const DFLT_USBID As Short = 1
    Private Const DFLT_GPIBADR As Short = 1
    Private Const DFLT_GPTMOUT As Short = 10
    Private Const DFLT_USBTMOUT As Short = 30

    ''' <summary>
    ''' One target, stored as an ini section named after strTarget, with strFiles as Files
    ''' (comma-joined), strObjPath as Directory, strGuide as Guide, blnIsDLAPI as DownloadAPI and
    ''' lngDelay as Delay.
    ''' </summary>
    Public Structure myTargSettings '設定用
        Public strTarget As String
        Public strFiles() As String
        Public strObjPath As String
        Public strGuide As String
        Public blnIsDLAPI As Boolean
        Public lngDelay As Long
    End Structure
    ''' <summary>
    ''' intLastTarg is the LastSel index into myTarg and is not range-checked here; myTarg holds one
    ''' entry per name in Targets/Names, in list order.
    ''' </summary>
    Public Structure mySettings
        Dim intLastTarg As Integer
        Dim myTarg() As myTargSettings
    End Structure

    ''' <summary>
    ''' Writes Targets/Names and LastSel first and only then each target's section. sp.myTarg and
    ''' every strFiles must be allocated, since the loops read their bounds. Full success returns
    ''' through Exit Sub; any failed write lands at WRITE_ERROR, and keys already written stay in
    ''' the file.
    ''' </summary>
    Public Sub saveMySettings(ByRef sp As controlINI.mySettings)
        Dim strFileFullpath As String
        Dim strTmp As String = ""
        Dim intTgCnt As Integer
        Dim intFlCnt As Integer
        Dim strSection As String
        Dim strKey As String

        'Targets Names 保存
        For intTgCnt = sp.myTarg.GetLowerBound(0) To sp.myTarg.GetUpperBound(0)
            ' Joins without a leading comma, e.g. targets 7351 and FPGA give "7351,FPGA", which
            ' loadMySettings splits back into the same order.
            If strTmp <> "" Then
                strTmp = strTmp & "," & sp.myTarg(intTgCnt).strTarget
            Else
                strTmp = sp.myTarg(intTgCnt).strTarget
            End If
        Next
        strFileFullpath = My.Application.Info.DirectoryPath & "\" & FNAME_INI
        strSection = "Targets"
        strKey = "Names"
        ' The API returns nonzero on success, so a zero here skips all later writes.
        If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) <> 0 Then
            'LastSel 保存
            strKey = "LastSel"
            ' Stored as decimal text, which GetPrivateProfileInt reads back as an integer.
            strTmp = CStr(sp.intLastTarg)
            If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) <> 0 Then
                'Targets 保存
                For intTgCnt = sp.myTarg.GetLowerBound(0) To sp.myTarg.GetUpperBound(0)
                    'セクション名 書込み＝対象機器名セクション 新規
                    strSection = sp.myTarg(intTgCnt).strTarget
                    'キー名 書込み＝Files ファイル一覧
                    strKey = "Files"
                    'ファイル名用変数 初期化
                    strTmp = ""
                    'ファイル名 数分ループ
                    For intFlCnt = sp.myTarg(intTgCnt).strFiles.GetLowerBound(0) To sp.myTarg(intTgCnt).strFiles.GetUpperBound(0)
                        'ファイル名 書込み
                        If strTmp <> "" Then
                            strTmp = strTmp & "," & sp.myTarg(intTgCnt).strFiles(intFlCnt)
                        Else
                            strTmp = sp.myTarg(intTgCnt).strFiles(intFlCnt)
                        End If
                    Next
                    ' Keys go out in a fixed order per target; the first failure skips the
                    ' remaining keys and targets.
                    If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) = 0 Then GoTo WRITE_ERROR
                    'セクション名は同様
                    'キー名 書込み＝Directory オブジェクトフォルダ
                    strKey = "Directory"
                    'オブジェクトフォルダ名 書込み
                    strTmp = sp.myTarg(intTgCnt).strObjPath
                    If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) = 0 Then GoTo WRITE_ERROR
                    'セクション名は同様
                    'キー名 書込み＝Guide オペレーションガイド
                    strKey = "Guide"
                    'オペレーションガイド 書込み
                    strTmp = sp.myTarg(intTgCnt).strGuide
                    If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) = 0 Then GoTo WRITE_ERROR
                    'セクション名は同様
                    'キー名 書込み＝DownloadAPI DLAPIフラグ
                    strKey = "DownloadAPI"
                    'DLAPIフラグ 書込み
                    strTmp = CStr(sp.myTarg(intTgCnt).blnIsDLAPI)
                    ' CStr gives True or False, text that CBool in loadMySettings reads back.
                    If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) = 0 Then GoTo WRITE_ERROR
                    'セクション名は同様
                    'キー名 書込み＝Delay ダウンロード後待ち時間
                    strKey = "Delay"
                    'ダウンロード後待ち時間 書込み
                    strTmp = CStr(sp.myTarg(intTgCnt).lngDelay)
                    ' The Long goes out as decimal text, which CLng parses on load.
                    If WritePrivateProfileString(strSection, strKey, strTmp, strFileFullpath) = 0 Then GoTo WRITE_ERROR
                Next
                'Targets 保存 ここまで
                Exit Sub
            End If
        End If

' Reached by GoTo from a per-target write, or by falling out of either If when Names or LastSel
' fails.
WRITE_ERROR:
        MsgBox("iniファイルが保存できませんでした", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Replaces sp's contents: myTarg is re-dimensioned to the name list, discarding earlier
    ''' entries. Every read passes a default to the API, so a missing file or key yields the
    ''' built-in value.
    ''' </summary>
    Public Sub loadMySettings(ByRef sp As controlINI.mySettings)
        Dim strFileFullpath As String
        Dim strKey As String
        Dim strSection As String
        Dim intTgCnt As Integer

        '読込み用に文字列型バッファを初期化
        Dim ssBuf As New StringBuilder

        '//////Fill Settings//////
        'Default
        strFileFullpath = My.Application.Info.DirectoryPath & "\" & FNAME_INI
        'Target一覧読込み
        strSection = "Targets" 'セクション名＝Targets 機器選択一覧
        'キー名＝Names 機器リスト
        strKey = "Names"
        ' The capacity is passed as nSize, so a longer value comes back cut to fit the buffer.
        ssBuf.Capacity = 512
        ' The return value is ignored; the buffer holds either the stored list or DFLT_TARGETS.
        GetPrivateProfileString(strSection, strKey, DFLT_TARGETS, ssBuf, ssBuf.Capacity, strFileFullpath)
        'Splitしてターゲット名リストに代入
        Dim lstTargNames() As String = Split(ssBuf.ToString, ",")
        'ターゲット 数分作成
        ReDim sp.myTarg(UBound(lstTargNames))

        'セクション名は同じ
        'キー名＝LastSel 前回選択位置
        strKey = "LastSel"
        'iniから読込み
        sp.intLastTarg = GetPrivateProfileInt(strSection, strKey, DFLT_TARGSEL, strFileFullpath)

        'デバイス 数分ループ
        For intTgCnt = lstTargNames.GetLowerBound(0) To lstTargNames.GetUpperBound(0)
            'デバイス名を仮セクション名にする
            strSection = lstTargNames(intTgCnt)
            ' Sections are found only through the Targets list, so a section whose name is not
            ' listed there is never read.
            sp.myTarg(intTgCnt).strTarget = lstTargNames(intTgCnt)
            'キー名＝Files ファイル名（複数）
            strKey = "Files"
            'ファイル名用バッファ初期化
            ssBuf.Capacity = 512
            ' A digit in the third position ("7351" gives '5') selects the ROM defaults; anything
            ' else ("FPGA" gives 'G', a shorter name gives "") selects the FPGA defaults.
            If IsNumeric(Mid(lstTargNames(intTgCnt), 3, 1)) = True Then
                'ファイル名①
                'iniから読込み
                GetPrivateProfileString(strSection, strKey, DFLT_FILES, ssBuf, ssBuf.Capacity, strFileFullpath)
                'オペレーションガイド 既定値
                sp.myTarg(intTgCnt).strGuide = DFLT_GUIDE
            Else
                'ファイル名②
                'iniから読込み
                GetPrivateProfileString(strSection, strKey, DFLT_FPGA, ssBuf, ssBuf.Capacity, strFileFullpath)
                'オペレーションガイド 既定値：FPGA向け
                sp.myTarg(intTgCnt).strGuide = DFLT_FPGAGUIDE
            End If
            'Splitしてファイル名リストに代入
            sp.myTarg(intTgCnt).strFiles = Split(ssBuf.ToString, ",")
            'セクション名は同じ
            'キー名=オブジェクトフォルダ
            strKey = "Directory"
            'iniから読込み
            GetPrivateProfileString(strSection, strKey, My.Application.Info.DirectoryPath, ssBuf, ssBuf.Capacity, strFileFullpath)
            'オブジェクトパス
            sp.myTarg(intTgCnt).strObjPath = ssBuf.ToString
            'セクション名は同じ
            'キー名=オペレーションガイド
            strKey = "Guide"
            'iniから読込み
            GetPrivateProfileString(strSection, strKey, sp.myTarg(intTgCnt).strGuide, ssBuf, ssBuf.Capacity, strFileFullpath)
            'オペレーションガイド
            sp.myTarg(intTgCnt).strGuide = ssBuf.ToString
            'セクション名は同じ
            'キー名=ダウンロードAPI使用フラグ
            strKey = "DownloadAPI"
            'iniから読込み
            GetPrivateProfileString(strSection, strKey, CStr(True), ssBuf, ssBuf.Capacity, strFileFullpath)
            'ダウンロードAPI使用フラグ
            sp.myTarg(intTgCnt).blnIsDLAPI = CBool(ssBuf.ToString)
            'セクション名は同じ
            'キー名=ダウンロード後待ち時間
            strKey = "Delay"
            'iniから読込み
            GetPrivateProfileString(strSection, strKey, CStr(0), ssBuf, ssBuf.Capacity, strFileFullpath)
            'ダウンロード後待ち時間
            sp.myTarg(intTgCnt).lngDelay = CLng(ssBuf.ToString)
        Next

        '読込んだファイルが存在しない場合、デフォルト作成
        If Dir(strFileFullpath, FileAttribute.Normal) = "" Then saveMySettings(sp)
    End Sub

    ''' <summary>
    ''' Clears four named keys one at a time, then the whole section, which also removes any other
    ''' key in it such as Delay. Each step runs only if the previous one returned nonzero; the
    ''' Targets/Names list is left unchanged here.
    ''' </summary>
    Public Sub DeleteSettings(ByVal strTarget As String)
        Dim strSection As String
        Dim strKey As String
        Dim strFileFullpath As String

        strSection = strTarget
        strKey = "Files"
        strFileFullpath = My.Application.Info.DirectoryPath & "\" & FNAME_INI
        ' Nothing as the value deletes the key instead of writing empty text.
        If WritePrivateProfileString(strSection, strKey, Nothing, strFileFullpath) <> 0 Then
            strKey = "Directory"
            If WritePrivateProfileString(strSection, strKey, Nothing, strFileFullpath) <> 0 Then
                strKey = "Guide"
                If WritePrivateProfileString(strSection, strKey, Nothing, strFileFullpath) <> 0 Then
                    strKey = "DownloadAPI"
                    If WritePrivateProfileString(strSection, strKey, Nothing, strFileFullpath) <> 0 Then
                        ' Nothing as the key deletes the section together with all its remaining
                        ' keys.
                        If WritePrivateProfileString(strSection, Nothing, Nothing, strFileFullpath) <> 0 Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Reached only when one of the deletions returned zero.
        MsgBox("iniファイルが保存できませんでした", MsgBoxStyle.Exclamation)
    End Sub

End Module
