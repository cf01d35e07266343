''' <summary>
''' Holds the single USB handle shared by the USB module, plus constants for building the first
''' (bmRequestType) byte of a USB control request, descriptor type codes and sizes, and the kernel32
''' Sleep import.
''' </summary>
Module MyGlobal
    ''' <summary>
    ''' Module-level, so one handle is shared by every open, read, write, control and close call;
    ''' only one device can be held at a time.
    ''' </summary>
    Public hUSB As Integer

    ''' <summary>
    ''' The nonzero masks are distinct bits (1, 2, 4, 8, 16), so any set can be combined with Or; 0
    ''' selects none.
    ''' </summary>
    Public Const UU_MASK_NO As Short = 0
    Public Const UU_MASK_CLASS As Short = 1
    Public Const UU_MASK_SUBCLASS As Short = 2
    Public Const UU_MASK_VENDOR As Short = 4
    Public Const UU_MASK_PRODUCT As Short = 8
    Public Const UU_MASK_BCDDEVICE As Short = 16

    'UWTO4Xでは-1
    Public Const INVALID_HANDLE_VALUE As Short = -1

    ''' <summary>
    ''' The direction sits in bit 7, the request type in bits 5 and 6, and the recipient in the low
    ''' bits, so one of each is Or'ed together; IN, VENDOR and INTERFACE give &amp;H80 Or &amp;H40
    ''' Or 1 = &amp;HC1.
    ''' </summary>
    Public Const MYUSB_TRANS_DIR_IN As Short = &H80S ' デバイス --> Ｐ Ｃ
    Public Const MYUSB_TRANS_DIR_OUT As Short = &H0S ' Ｐ Ｃ --> デバイス

    Public Const MYUSB_TYPEOF_REQTYPE_STANDARD As Short = &H0S ' 標準要求
    Public Const MYUSB_TYPEOF_REQTYPE_CLASS As Short = &H20S ' クラス要求
    Public Const MYUSB_TYPEOF_REQTYPE_VENDOR As Short = &H40S ' ベンダー要求

    Public Const MYUSB_RECIPIENT_DEVICE As Short = 0 ' デバイス宛要求
    Public Const MYUSB_RECIPIENT_INTERFACE As Short = 1 ' インタフェース宛要求
    Public Const MYUSB_RECIPIENT_ENDPOINT As Short = 2 ' エンドポイント宛要求
    Public Const MYUSB_RECIPIENT_OTHER As Short = 3 ' 他の宛要求

    Public Const DESCRIPTOR_TYPE_DEVICE As Short = 1 ' デバイスディスクリプタタイプ
    Public Const DESCRIPTOR_TYPE_CONFIGURATION As Short = 2 ' コンフィグレーションディスクリプタタイプ
    Public Const DESCRIPTOR_TYPE_STRING As Short = 3 ' 文字列ディスクリプタタイプ
    Public Const DESCRIPTOR_TYPE_INTERFACE As Short = 4 ' インタフェースディスクリプタタイプ
    Public Const DESCRIPTOR_TYPE_ENDPOINT As Short = 5 ' エンドポイントディスクリプタタイプ

    Public Const SIZE_OF_DEVDESCRIPTOR As Short = 18 ' デバイスディスクリプタの基本サイズ (Byte単位)
    Public Const SIZE_OF_CONFIGDESCRIPTOR As Short = 9 ' コンフィグレーションディスクリプタの基本サイズ (Byte単位)

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Module
