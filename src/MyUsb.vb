''' <summary>
''' Wraps a USB driver in two modes chosen by isDLAPI: the ausb_dl* calls or the plain ausb_* calls.
''' USBopen starts the driver and opens the device with the shared hUSB. USBsend, USBread and
''' sendRequest then use that handle. USBclose must get the same isDLAPI value used for opening so
''' the matching close and end pair runs. sendRequest builds an 8-byte control setup packet for two
''' vendor requests and returns the first reply byte, and the helpers convert strings and byte
''' arrays and show bytes as hex.
''' </summary>
Module MyUsb

    Public Const REQ_START_DOWNLOAD As Short = 1 ' ダウンロード要求コード
    Public Const REQ_CHECK_DOWNLOAD As Short = 2 ' ダウンロード確認コード

    ''' <summary>
    ''' Returns 0 on success and 1 on any failure; every failure shows a message and runs USBclose
    ''' first, so the caller must not close again after a 1.
    ''' </summary>
    Public Function USBopen(ByVal isDLAPI As Boolean, ByRef targadr As Integer, ByRef hndl As Integer) As Short
        Dim errCode As Integer
        If isDLAPI Then
            errCode = ausb_dlstart(3)
            If errCode = 0 Then
                ' Runs only when the driver started; its status falls through to the shared check
                ' below.
                errCode = ausb_dlopen(hUSB, targadr)
            Else
                MsgBox("ドライバを初期化できません", MsgBoxStyle.Exclamation)
                GoTo Err_
            End If
        Else
            errCode = ausb_start(3)
            If errCode <> 0 Then
                MsgBox("ドライバを初期化できません", MsgBoxStyle.Exclamation)
                GoTo Err_
            End If
            errCode = ausb_open(hUSB, targadr)
        End If

        If errCode <> 0 Then
            MsgBox("ＵＳＢ機器が見つかりません", MsgBoxStyle.Exclamation)
            GoTo Err_
        End If
        USBopen = 0
        Exit Function
' Reached after either a failed start or a failed open, so the close and end calls run even when
' no device was opened.
Err_:
        Call USBclose(isDLAPI)
        USBopen = 1
    End Function


    Public Function USBsend(ByVal cmd As String) As Short
        USBsend = ausb_write(hUSB, cmd)
    End Function


    ''' <summary>
    ''' The status of ausb_read is returned unchanged; returnflg and Length are locals, so whatever
    ''' ausb_read reports in them is dropped.
    ''' </summary>
    Public Function USBread(ByVal cmd As String, ByVal RepeatCnt As Long, ByRef Buffer As String) As Short
        Dim Length As Integer
        Dim returnflg As Integer
        USBread = ausb_read(hUSB, Buffer, returnflg, Length)
    End Function


    ''' <summary>
    ''' The close and end calls must pair with the start and open calls chosen in USBopen.
    ''' </summary>
    Public Sub USBclose(ByVal isDLAPI As Boolean)
        If isDLAPI Then
            Call ausb_dlclose(hUSB)
            Call ausb_dlend()
        Else
            Call ausb_close(hUSB)
            Call ausb_end()
        End If
    End Sub


    '***************************************************************************************
    ' 関数名　： sendRequest
    ' 機能概要：制御転送の送信を行う。
    ' 引数1 ：(in)ushort x -> 要求コード
    ' 引数2 ：(out)[]byte rdata -> 受信データ
    ' 戻り値 ：  0:正常終了
    '            1:異常終了
    ' 備考 ：
    '***************************************************************************************
    Public Function sendRequest(ByRef x As Short, ByRef rdata As Byte) As Short


        Dim requestType_w As Byte
        Dim request_w As Byte
        Dim index_w As Integer
        Dim value_w As Integer
        Dim length_w As Integer
        Dim transdata(8) As Byte
        Dim rcvdata(64) As Byte
        Dim ret1 As Short
        Dim ret2 As Short


        ' Preset so the caller sees &H63 whenever the code is unknown or the transfer fails.
        rdata = &H63S


        ' ret2 stays 1 for any code other than the two handled, so nothing is sent and 1 is
        ' returned.
        ret1 = 1
        ret2 = 1
        '*****-----<1リクエスト分の制御転送>-----*****
        Select Case x
            Case REQ_START_DOWNLOAD

                ' Device-to-host, vendor type, interface recipient, with a 1-byte reply.
                requestType_w = MYUSB_TRANS_DIR_IN Or MYUSB_TYPEOF_REQTYPE_VENDOR Or MYUSB_RECIPIENT_INTERFACE
                request_w = &HF0S
                value_w = 0
                index_w = 0
                length_w = 1
                ret2 = 0
            Case REQ_CHECK_DOWNLOAD

                requestType_w = MYUSB_TRANS_DIR_IN Or MYUSB_TYPEOF_REQTYPE_VENDOR Or MYUSB_RECIPIENT_INTERFACE
                request_w = &HF1S
                value_w = 0
                index_w = 0
                length_w = 1
                ret2 = 0
        End Select

        ' Setup packet layout: request type, request code, then value, index and length, each low
        ' byte first; only the first eight of the nine array elements are filled.
        If ret2 = 0 Then
            transdata(0) = requestType_w
            transdata(1) = request_w
            transdata(2) = value_w Mod 256
            ' The / is floating-point division, rounded on conversion to Byte; for length 1, 1 Mod
            ' 256 = 1 and 1 / 256 ≈ 0.004 rounds to 0, giving bytes 01 00.
            transdata(3) = value_w / 256
            transdata(4) = index_w Mod 256
            transdata(5) = index_w / 256
            transdata(6) = length_w Mod 256
            transdata(7) = length_w / 256

            ' length_w gives the expected reply size; rcvdata holds up to 65 bytes.
            ret1 = ausb_cntwrt(hUSB, transdata, length_w, rcvdata)

            If ret1 = 0 Then
                ' Only the first reply byte is passed back, matching the 1-byte length requested.
                rdata = rcvdata(0)
            Else
                ' On failure, the first length_w bytes of rcvdata are shown in hex before
                ' returning 1.
                Call DispBinaryString(rcvdata, length_w)

                ret2 = 1
            End If
        End If

        sendRequest = ret2

    End Function

    '***************************************************************************************
    ' 関数名　： String2Byte
    ' 機能概要：文字列を Byte 列に変換する
    ' 引数1 ：(in)string charStr -> 文字列
    ' 引数2 ：(out)[]byte byteStr -> Byte 列
    ' 戻り値 ：なし
    ' 備考 ：
    '***************************************************************************************
    Public Sub String2Byte(ByRef charStr As String, ByRef byteStr() As Byte)

        Dim i As Short
        Dim Length As Short

        ' byteStr is not resized, so it must already hold at least Len(charStr) elements; "AB"
        ' fills 65 and 66.
        Length = Len(charStr)

        For i = 0 To Length - 1
            byteStr(i) = Asc(Mid(charStr, i + 1, 1))
        Next i

    End Sub

    '***************************************************************************************
    ' 関数名　： ByteToString
    ' 機能概要：Byte 列を文字列に変換する。
    ' 引数1 ：(in)[]byte bstr -> Byteデータ
    ' 引数2 ：(in)int n -> Byteデータの要素数
    ' 引数3 ：(out)string charStr -> 文字列
    ' 戻り値 ：なし
    ' 備考 ：
    '***************************************************************************************
    Private Sub ByteToString(ByRef bstr() As Byte, ByRef n As Integer, ByRef charStr As String)

        Dim i As Integer


        ' The output is rebuilt from empty on each call.
        charStr = ""
        For i = 0 To n - 1
            ' Bytes &HA and &H13 are dropped and all others go through Chr; {&H41, &HA, &H42} with
            ' n = 3 gives "AB".
            If (bstr(i) <> &HAS) And (bstr(i) <> &H13S) Then
                charStr = charStr & Chr(bstr(i))
            End If
        Next i

    End Sub

    '***************************************************************************************
    ' 関数名　： DispBinaryString
    ' 機能概要：２進数表示をする。
    ' 引数1 ：(in)[]byte bstr -> ２進数データ
    ' 戻り値 ：なし
    ' 備考 ：
    '***************************************************************************************
    Public Sub DispBinaryString(ByRef bstr() As Byte, ByRef n As Integer)

        Dim dstr As String
        Dim i As Integer
        Dim k As Integer

        dstr = ""
        k = 0
        For i = 0 To n - 1
            ' Each byte becomes two hex digits, padded with a leading zero; 5 gives "05" and &HAB
            ' gives "AB".
            dstr = dstr & " " & Right("0" & Hex(bstr(i)), 2)
            k = k + 1
            ' A line break follows every fourth byte, so 6 bytes show as one line of 4 and one of
            ' 2.
            If (k = 4) Then
                dstr += vbCrLf
                k = 0
            End If
        Next i

        MsgBox(dstr)

    End Sub

End Module
