''' <summary>
''' Captures a live voltage reading from the serial device for the neutral position and each of
''' gears 1 to 7. On load, the labels are filled from Form1's numeric controls, Form1's shared
''' serial port is opened and a timer starts. Each tick polls the device and shows the reading, and
''' each gear button copies that shown reading into its own label. On a failed read, firmware 15 or
''' later first tries to reopen the port, and a Retry/Cancel dialog follows if that fails. The timer
''' is switched off during each tick and switched back on only after a good read, a successful
''' reconnect or Retry.
''' </summary>
Public Class InitGearPosition
    ''' <summary>USB通信が切断されLED点滅時に表示するメッセージ</summary>
    Private Const USB_STOLE_MESSAGE As String = "停止しました。USBケーブルをPCから抜き差しし1秒以上後に[再試行]をクリックしてください"
    ''' <summary>読込んだ値がゴミかチェックする為のフラグ</summary>
    Dim gReadFirstThrottleMVFlag As Boolean = True
    ''' <summary>一度でもシリアル通信が成功したかを示すフラグ</summary>
    Dim gSuccessFirstCommunicationFlag As Boolean = False
    ''' <summary>
    ''' 0 means no reconnect is pending. The tick sets it to 1 while reopening the port and leaves
    ''' it at 1 if every attempt fails, which makes the error dialog show. A good read resets it to
    ''' 0.
    ''' </summary>
    Dim gSerialPortRecoonectCount As Integer = 0
    Private Sub InitThrottle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblGearPosNMV.Text = Form1.numGearPosNMV.Value.ToString
        lblGearPos1MV.Text = Form1.numGearPos1MV.Value.ToString
        lblGearPos2MV.Text = Form1.numGearPos2MV.Value.ToString
        lblGearPos3MV.Text = Form1.numGearPos3MV.Value.ToString
        lblGearPos4MV.Text = Form1.numGearPos4MV.Value.ToString
        lblGearPos5MV.Text = Form1.numGearPos5MV.Value.ToString
        lblGearPos6MV.Text = Form1.numGearPos6MV.Value.ToString
        lblGearPos7MV.Text = Form1.numGearPos7MV.Value.ToString
        OpenSerialport()
        ' When gOSVersion is below 10, the polling interval is doubled.
        If (Form1.gOSVersion < 10) Then
            Timer1.Interval *= 2
        End If
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns 0 on success. On failure it shows the error, closes the port and returns -1. The
    ''' load handler ignores this result, so a failed open shows up later as a failed tick.
    ''' </summary>
    Public Function OpenSerialport() As Integer
        Try
            Form1.SerialPort1.Open()
            Form1.SerialPort1.ClearInputBuffer()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "通信異常")
            Form1.SerialPort1.Close()
            Return -1
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns the 16-bit reading, or an error code: -1 if the send or read fails or sends fewer
    ''' than 6 bytes, -2 on a checksum mismatch, -3 if the reply is not 6 bytes long.
    ''' </summary>
    Public Function GetExVoltNowMV() As Integer
        Dim gTempB1(100) As Byte
        Dim gTempB2(10) As Byte
        Dim gChecksum As Integer = 0
        Dim gDuration As Integer
        Dim i As Integer
        Dim gReceivedData(100) As Byte

        Dim sendB(5) As Byte

        sendB(0) = &H34
        sendB(1) = 0
        sendB(2) = 0
        sendB(3) = 0
        sendB(4) = 0
        ' The last byte is the low 8 bits of the sum of bytes 0 to 4. Here that is 0x34 + 0 + 0 +
        ' 0 + 0 = 0x34, the same rule used to check the reply.
        sendB(5) = &H34

        Try
            Form1.SerialPort1.ClearInputBuffer()
            Form1.SerialPort1.ClearOutputBuffer()
            If (Form1.SerialPort1.SendByteArray(sendB, sendB.Length) <> 6) Then
                Return -1
            End If
            gReceivedData = Form1.SerialPort1.ReadBytes(6, 100)
        Catch ex As Exception
            Return -1
        End Try
        ' This is set after any reply is read without an exception, even one rejected below. It
        ' decides which error message the tick shows.
        gSuccessFirstCommunicationFlag = True
        If (gReceivedData.Length = 6) Then
            gChecksum = 0
            For i = 0 To 4
                gChecksum += gReceivedData(i)
            Next i
            ' Example: the reply bytes 0x34, 0x01, 0x2C, 0x00, 0x00 sum to 0x61, so byte 5 must be
            ' 0x61.
            If (CByte(gChecksum And 255) <> gReceivedData(5)) Then
                Return -2
            End If
            For i = 0 To 5
                gTempB2(i) = gReceivedData(i)
            Next i

            ' Byte 1 is the high byte and byte 2 the low byte, so 0x01, 0x2C gives 300. The result
            ' is at most 65535 and never negative, so it cannot clash with the error codes.
            gDuration = CInt((CUInt(gTempB2(1)) << 8) + gTempB2(2))

            Return gDuration
        Else
            Return -3
        End If

    End Function


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Hides rather than disposes, so the labels keep the chosen values. The timer stops, so
        ' nothing polls the port from the hidden form.
        Timer1.Enabled = False
        Me.Hide()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim gExVoltNowMV As Integer
        Dim i As Integer = 0
        Timer1.Enabled = False

        ' Only a wrong-length reply (-3) is retried, up to 5 reads in all. Any other result ends
        ' the loop at once.
        Do While True
            gExVoltNowMV = GetExVoltNowMV()
            If gExVoltNowMV = -3 Then
                i = i + 1
                If i >= 5 Then
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        If (gExVoltNowMV >= 0) Then
            Me.lblExVoltNowMV.Text = gExVoltNowMV.ToString
            Timer1.Enabled = True
            gSerialPortRecoonectCount = 0
        ElseIf ((gSerialPortRecoonectCount = 0) And (Form1.gHWFirmwareNo >= 15)) Then
            Dim c As Integer
            Form1.SerialPort1.Close()
            If (Form1.gUSBResetMode = 1) Then
                System.Threading.Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_FAST_MS)
            ElseIf (Form1.gUSBResetMode = 2) Then
                System.Threading.Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_SLOW_MS)
            End If
            Me.Refresh()
            gSerialPortRecoonectCount = 1
            For c = 1 To Form1.LOOP_WAIT_USB_RESET_COUNT
                ' A positive result counts as reconnected. The pending flag is cleared so no
                ' dialog appears.
                If (Form1.AutoOpeningComPort(False)) > 0 Then
                    gSerialPortRecoonectCount = 0
                    Timer1.Enabled = True
                    Exit For
                End If
                System.Threading.Thread.Sleep(Form1.LOOP_WAIT_USB_RESET_MS)
                Form1.SerialPort1.Close()
            Next
        End If
        ' The dialog shows when the reconnect failed, or when any read failed on firmware 14 or
        ' older.
        If ((gSerialPortRecoonectCount = 1) Or ((gExVoltNowMV < 0) And (Form1.gHWFirmwareNo <= 14))) Then
            Form1.SerialPort1.Close()

            Dim result = MessageBox.Show(If(gSuccessFirstCommunicationFlag = False, "FlatshifterのLEDが点灯/点滅していることを確認し、USBケーブルを接続してください", USB_STOLE_MESSAGE), "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            If (result = DialogResult.Cancel) Then
                ' Cancel disposes the form with the timer still off. Retry reopens the port
                ' without checking the result.
                Me.Dispose()
            Else
                Form1.AutoOpeningComPort(False)
                Timer1.Enabled = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Copies the last shown reading, not a fresh one.
    ''' </summary>
    Private Sub btn1stGear_Click(sender As Object, e As EventArgs) Handles btnGearPos1.Click
        lblGearPos1MV.Text = lblExVoltNowMV.Text
    End Sub

    Private Sub btn2ndGear_Click(sender As Object, e As EventArgs) Handles btnGearPos2.Click
        lblGearPos2MV.Text = lblExVoltNowMV.Text
    End Sub
    Private Sub btn3rdGear_Click(sender As Object, e As EventArgs) Handles btnGearPos3.Click
        lblGearPos3MV.Text = lblExVoltNowMV.Text
    End Sub
    Private Sub btn4thGear_Click(sender As Object, e As EventArgs) Handles btnGearPos4.Click
        lblGearPos4MV.Text = lblExVoltNowMV.Text
    End Sub
    Private Sub btn5thGear_Click(sender As Object, e As EventArgs) Handles btnGearPos5.Click
        lblGearPos5MV.Text = lblExVoltNowMV.Text
    End Sub
    Private Sub btn6thGear_Click(sender As Object, e As EventArgs) Handles btnGearPos6.Click
        lblGearPos6MV.Text = lblExVoltNowMV.Text
    End Sub

    Private Sub btn7thGear_Click(sender As Object, e As EventArgs) Handles btnGearPos7.Click
        lblGearPos7MV.Text = lblExVoltNowMV.Text
    End Sub

    Private Sub btnGearPosN_Click(sender As Object, e As EventArgs) Handles btnGearPosN.Click
        lblGearPosNMV.Text = lblExVoltNowMV.Text
    End Sub
End Class
