'***************************************************************************************
' スタンドイン：ausb USBドライバ DLL と、その先の 6541 ターゲットの代わり（実機・ドライバはここでは使えない）
' 環境変数 USB2_TARGET がファイルを指すときだけ接続ありとし、書き込まれた文字列をそのファイルへ
' 受け取ったまま追記する。戻り値 0 が正常終了。
'***************************************************************************************
Module ausb

    Private isEndMarked As Boolean

    Private Function openTarget(ByRef hndl As Integer) As Integer
        If Environ("USB2_TARGET") = "" Then Return 1
        hndl = 1
        Return 0
    End Function

    Private Function writeTarget(ByVal data As String) As Integer
        System.IO.File.AppendAllText(Environ("USB2_TARGET"), data)
        Return 0
    End Function

    Public Function ausb_start(ByVal tmout As Integer) As Integer
        Return 0
    End Function

    Public Function ausb_dlstart(ByVal tmout As Integer) As Integer
        Return 0
    End Function

    Public Function ausb_end() As Integer
        Return 0
    End Function

    Public Function ausb_dlend() As Integer
        Return 0
    End Function

    Public Function ausb_open(ByRef hndl As Integer, ByVal myid As Integer) As Integer
        Return openTarget(hndl)
    End Function

    Public Function ausb_dlopen(ByRef hndl As Integer, ByVal myid As Integer) As Integer
        Return openTarget(hndl)
    End Function

    Public Function ausb_close(ByVal hndl As Integer) As Integer
        Return 0
    End Function

    Public Function ausb_dlclose(ByVal hndl As Integer) As Integer
        Return 0
    End Function

    Public Function ausb_write(ByVal hndl As Integer, ByVal data As String) As Integer
        Return writeTarget(data)
    End Function

    ' 空文字列は転送終了マーク。
    Public Function ausb_dlwrite(ByVal hndl As Integer, ByVal data As String) As Integer
        If data = "" Then isEndMarked = True
        Return writeTarget(data)
    End Function

    Public Function ausb_read(ByVal hndl As Integer, ByRef buf As String, ByRef returnflg As Integer, ByRef length As Integer) As Integer
        buf = ""
        length = 0
        Return 0
    End Function

    ' setup(1) が要求コード。&HF0 (ダウンロード開始) は 1 (準備完了)、&HF1 (ダウンロード確認) は
    ' 直前の &HF0 以降に転送終了マークを受けていれば 3 (完了)、でなければ 1 を返す。
    Public Function ausb_cntwrt(ByVal hndl As Integer, ByVal setup() As Byte, ByVal length As Integer, ByVal rdata() As Byte) As Integer
        Select Case setup(1)
            Case &HF0
                isEndMarked = False
                rdata(0) = 1
            Case &HF1
                rdata(0) = If(isEndMarked, 3, 1)
            Case Else
                Return 1
        End Select
        Return 0
    End Function

End Module
