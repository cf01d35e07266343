' A progress dialog: the caller runs SetMaxMin to set the bar range and start timing, then calls
' ProgressInc per step, while the button raises CanselClicked. The time left is estimated from
' elapsed performance-counter ticks scaled by the fraction still to go.
Partial Class frmCansel

    ''' <summary>
    ''' StartTime is the counter reading taken in SetMaxMin, and myFreq is counter ticks per second.
    ''' </summary>
    Private StartTime As Decimal
    Private myFreq As Long
    Private isEnableTimeDisp As Boolean

    Public Event CanselClicked(ByRef typestr As String)

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Pending window messages run before handlers see the event.
        System.Windows.Forms.Application.DoEvents()
        RaiseEvent CanselClicked("キャンセル")
    End Sub

    Private Sub frmCansel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ProgressBar1.Value = ProgressBar1.Minimum
        costTime_Label.Text = ""
    End Sub

    Public Sub ProgressInc(ByRef inc As Integer)
        On Error Resume Next
        Dim nowTime As Decimal
        Dim percent As Double
        Dim elapsedTime As Decimal
        Dim restTime As Decimal

        ' Setting Value above Maximum throws, and On Error Resume Next skips it, so an
        ' overshooting increment leaves the bar unchanged.
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Value + inc
        End If
        ' Dividing by range + 1 keeps the result below 100; with range 0–100 and value 50, 50 /
        ' 101 × 100 ≈ 49.5.
        percent = (ProgressBar1.Value - ProgressBar1.Minimum) / (ProgressBar1.Maximum - ProgressBar1.Minimum + 1) * 100
        Percentage.Text = Str(CShort(percent))
        ' The estimate is refreshed only when Value is a multiple of 30; at 25% after 10 s, (100 −
        ' 25) / 25 × 10 = 30 s remain.
        If isEnableTimeDisp And ProgressBar1.Value Mod 30 = 0 Then
            Call QueryPerformanceCounter(nowTime)
            ' Tick difference divided by ticks per second gives elapsed seconds.
            elapsedTime = CSng((nowTime - StartTime) / myFreq)
            restTime = (100 - percent) / percent * elapsedTime
            costTime_Label.Text = formatSecToTime(restTime)
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Public Function formatSecToTime(ByVal restTime As Decimal) As String
        Dim iHour As Integer
        Dim iMin As Integer
        Dim iSec As Integer
        Dim timeStr As String

        ' Fix drops the fraction of a second; e.g. 3725.7 gives 5 s, 2 min, 1 h. Hours wrap at 24.
        iSec = CInt(Fix(restTime) Mod 60)
        restTime = (restTime - iSec) / 60
        iMin = CInt(restTime Mod 60)
        restTime = (restTime - iMin) / 60
        iHour = CInt(restTime Mod 24)

        ' Six spaces replace a zero hour and four replace a zero minute; Str adds a leading space
        ' to positive numbers, so Str(5) is " 5".
        If 0 < iHour Then
            timeStr = Str(iHour) & "時間 "
        Else
            timeStr = "      "
        End If
        If iMin <> 0 Then
            timeStr = timeStr & Str(iMin) & "分 "
        Else
            timeStr &= "    "
        End If
        timeStr = timeStr & Str(iSec) & "秒 "
        formatSecToTime = timeStr
    End Function

    ''' <summary>
    ''' Must run before ProgressInc, because it resets Value and records the start time.
    ''' </summary>
    Public Sub SetMaxMin(ByRef min As Integer, ByRef max As Integer)
        ProgressBar1.Maximum = max
        ProgressBar1.Minimum = min
        ProgressBar1.Value = ProgressBar1.Minimum
        ' A nonzero result means the counter frequency is unavailable, so no time estimate is
        ' shown.
        If checkPerformanceCounter(myFreq) <> 0 Then
            MsgBox("QueryPerformanceCounter()が使用できないため、" & vbCrLf & "残り所要時間を表示できません", MsgBoxStyle.Exclamation)
            isEnableTimeDisp = False
        Else
            Call QueryPerformanceCounter(StartTime)
            isEnableTimeDisp = True
        End If
    End Sub
End Class
