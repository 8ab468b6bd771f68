' Polls a device over Form1's serial port on a timer, shows the latest reading, and tracks the
' lowest and highest values seen. OK becomes enabled once the maximum exceeds the minimum. Load
' opens the port and starts Timer1, doubling its interval when the OS version is below 10. Each
' tick stops the timer, reads the device, and restarts the timer on success. On failure with
' firmware 15 or later, it first closes the port and retries reopening it. If that fails, or the
' firmware is 14 or lower, a Retry/Cancel dialog either reopens the port or closes the form.
Imports System.Threading
Public Class InitThrottle
  ''' <summary>
  ''' Shown instead of the cable-check prompt once at least one exchange has completed.
  ''' </summary>
  Const USB_STOLE_MESSAGE As String = "停止しました。USBケーブルをPCから抜き差しし1秒以上後に[再試行]をクリックしてください" & vbCrLf & vbCrLf & "※ Windows 10以外をお使いの場合、OS標準ドライバー(usbser.sys)が内包する不具合のため現状では対策できません。申し訳ありません"
  Private gReadFirstThrottleMVFlag As Boolean = True
  ''' <summary>
  ''' Set once a send and read finish without an exception, even if the reply is then rejected.
  ''' </summary>
  Private gSuccessFirstCommunicationFlag As Boolean = False
  ''' <summary>
  ''' 1 while automatic reopening is in progress or has failed, which routes the tick to the dialog;
  ''' 0 otherwise.
  ''' </summary>
  Private gSerialPortRecoonectCount As Integer = 0

  Private Sub InitThrottle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    OpenSerialport()
    If Form1.gOSVersion < 10 Then
      Timer1.Interval = Timer1.Interval * 2
    End If
    Timer1.Enabled = True
  End Sub
  ''' <summary>
  ''' Returns 0 when the port is open, or -1 after reporting the error and closing the port.
  ''' </summary>
  Public Function OpenSerialport() As Integer
    Try
      Form1.SerialPort1.Open()
      Form1.SerialPort1.ClearInputBuffer()
    Catch ex As Exception
      MsgBox(ex.Message, vbCritical + MsgBoxStyle.OkOnly, "通信異常")
      Form1.SerialPort1.Close()
      Return (-1)
    End Try
    Return (0)
  End Function
  ''' <summary>
  ''' Sends a 6-byte request and expects a 6-byte reply whose last byte is the low byte of the sum
  ''' of bytes 0–4. Returns bytes 1–2 as a big-endian value, e.g. &amp;H01,&amp;H2C gives 300.
  ''' Errors: -1 send/read, -3 short reply, -2 checksum.
  ''' </summary>
  Function GetThrttleNowMV() As Integer
    Dim bytSend() As Byte = New Byte(5) {&H30, 0, 0, 0, 0, &H30}
    Dim bytRecieve() As Byte = New Byte(10) {}
    Dim CRC_Data As Integer = 0
    Dim buffRecData() As Byte = New Byte(100) {}
    Dim i As Integer
    Try
      Form1.SerialPort1.ClearInputBuffer()
      Form1.SerialPort1.ClearOutputBuffer()
      If Form1.SerialPort1.SendByteArray(bytSend, 6) <> 6 Then
        Return (-1)
      End If

      buffRecData = Form1.SerialPort1.ReadBytes(6, 100)
    Catch ex As Exception
      Return (-1)
    End Try
    gSuccessFirstCommunicationFlag = True
    If buffRecData.Length <> 6 Then
      Return (-3)
    End If
    CRC_Data = 0
    For i = 0 To 4
      CRC_Data = CRC_Data + buffRecData(i)
    Next
    If CByte(CRC_Data And &HFF) <> buffRecData(5) Then
      Return (-2)
    End If
    For i = 0 To 5
      bytRecieve(i) = buffRecData(i)
    Next
    Return (bytRecieve(1) * 256 + bytRecieve(2))
  End Function

  Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
    Me.Hide()
  End Sub

  Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    Dim RetInt As Integer = 0
    ' Labels hold the previous extremes and are read before this tick can change them.
    Dim lastMin As Integer = CInt(lblThrottleMinMV.Text)
    Dim lastMax As Integer = CInt(lblThrottleMaxMV.Text)
    Dim iRet As Integer
    Timer1.Enabled = False
    ' Only a short reply (-3) is retried, at most five reads; other results end the loop at once.
    For i As Integer = 0 To 4
      RetInt = GetThrttleNowMV()
      If RetInt <> -3 Then
        Exit For
      End If
    Next
    If RetInt >= 0 Then
      lblThrottleNowMV.Text = RetInt.ToString
      If gReadFirstThrottleMVFlag = True Then
        lblThrottleMinMV.Text = RetInt.ToString
        lblThrottleMaxMV.Text = RetInt.ToString
        gReadFirstThrottleMVFlag = False
      Else
        If lastMin > RetInt Then
          lblThrottleMinMV.Text = RetInt.ToString
        ElseIf lastMax < RetInt Then
          lblThrottleMaxMV.Text = RetInt.ToString
        End If
      End If
      If CInt(lblThrottleMaxMV.Text) > CInt(lblThrottleMinMV.Text) Then
        btnOK.Enabled = True
      End If
      Timer1.Enabled = True
      gSerialPortRecoonectCount = 0
    Else
      ' Only the first failure tries automatic recovery; the timer stays off unless a reopen
      ' succeeds.
      If gSerialPortRecoonectCount = 0 And (Form1.gHWFirmwareNo >= 15) Then
        Form1.SerialPort1.Close()
        If Form1.gUSBResetMode = 1 Then
          Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_FAST_MS)
        ElseIf Form1.gUSBResetMode = 2 Then
          Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_SLOW_MS)
        End If
        ' Repaints the form after the blocking wait.
        Refresh()
        gSerialPortRecoonectCount = 1
        For i As Integer = 1 To Form1.LOOP_WAIT_USB_RESET_COUNT
          iRet = Form1.AutoOpeningComPort(False)
          If iRet > 0 Then
            gSerialPortRecoonectCount = 0
            Timer1.Enabled = True
            Exit For
          Else
            System.Threading.Thread.Sleep(Form1.LOOP_WAIT_USB_RESET_MS)
            Form1.SerialPort1.Close()
          End If
        Next
      End If
    End If
    ' Count is still 1 here only when every reopen attempt failed.
    If gSerialPortRecoonectCount = 1 Or (RetInt < 0 And Form1.gHWFirmwareNo <= 14) Then
      Form1.SerialPort1.Close()
      Dim result As DialogResult
      If gSuccessFirstCommunicationFlag = False Then
        result = MessageBox.Show("FlatshifterのLEDが点灯/点滅していることを確認し、USBケーブルを接続してください", "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
      Else
        result = MessageBox.Show(USB_STOLE_MESSAGE, "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
      End If
      If result = DialogResult.Cancel Then
        Me.Close()
        Return
      Else
        ' Restarts the timer whatever the reopen returns, so a further failure brings the dialog
        ' back.
        iRet = Form1.AutoOpeningComPort(False)
        Timer1.Enabled = True
      End If
    End If
  End Sub
End Class
