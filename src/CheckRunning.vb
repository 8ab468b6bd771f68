''' <summary>
''' Shows live readings from a device over Form1's serial port and tracks the minimum and maximum of
''' each. On load the port is opened and Timer1 starts polling. Each tick stops the timer and calls
''' GetAndShowParameters, which sends a pressure/throttle/switch request and, when Form1's firmware
''' number and extra-input selections allow, a second request for an extra voltage; it checks each
''' reply and updates the labels. ClearValue resets the min/max to the current readings, and the
''' tick handler recovers from failures by reopening the port or asking the user to retry.
''' </summary>
Public Class CheckRunning

    Private Const USB_STOLE_MESSAGE As String = "停止しました。USBケーブルをPCから抜き差しし1秒以上後に[再試行]をクリックしてください" & vbCrLf & vbCrLf & "※ Windows 10以外をお使いの場合、OS標準ドライバー(usbser.sys)が内包する不具合のため現状では対策できません。申し訳ありません"

    Private gPressureNow As Integer
    Private gPressureMin As Integer
    Private gPressureMax As Integer
    Private gThrottleMin As Integer
    Private gThrottleMax As Integer
    Private gThrottleNow As Integer
    Private gExVoltMin As Integer
    Private gExVoltMax As Integer
    Private gExVoltNow As Integer

    Private gFirstClearedFlag As Boolean = False
    Private gErrorFlag As Boolean = False

    Private gSuccessFirstCommunicationFlag As Boolean = False
    Private gReadParametersTiming As Boolean = True
    Private gSerialPortRecoonectCount As Integer = 0

    Private Sub ClearValue()

        ' Seeds min and max with the current reading so that the next readings widen the range
        ' from there. Setting gPressureMin first makes the test below equal to testing
        ' gPressureNow for zero, so zero gets a leading space in place of a sign.
        gPressureMin = gPressureNow
        gPressureMax = gPressureNow

        If gPressureNow > 0 Then
            lblPressureMin.Text = "+" & gPressureNow.ToString
            lblPressureMax.Text = "+" & gPressureNow.ToString
        ElseIf gPressureMin = 0 Then
            lblPressureMin.Text = " " & gPressureNow.ToString
            lblPressureMax.Text = " " & gPressureNow.ToString
        Else
            lblPressureMin.Text = gPressureNow.ToString
            lblPressureMax.Text = gPressureNow.ToString
        End If

        gThrottleMin = gThrottleNow
        gThrottleMax = gThrottleNow
        lblThrottleMin.Text = gThrottleNow.ToString
        lblThrottleMax.Text = gThrottleNow.ToString

        ' This is the same condition GetAndShowParameters uses for its second request, so the
        ' extra-voltage group is enabled exactly when that value is polled.
        If (Form1.gHWFirmwareNo >= 14) And (Form1.cmbExSetMinus.SelectedIndex > 0 Or Form1.cmbExSetPlus.SelectedIndex > 0) Then
            gbExVolt.Enabled = True
            gExVoltMin = gExVoltNow
            gExVoltMax = gExVoltNow
            lblExVoltMin.Text = gExVoltNow.ToString
            lblExVoltMax.Text = gExVoltNow.ToString
        Else
            gbExVolt.Enabled = False
        End If

        lblSwitchStatusMinus.Text = "OFF"
        lblSwitchStatusPlus.Text = "OFF"
        lblOutput1.Text = "OFF"
        lblOutput2.Text = "OFF"
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ClearValue()
    End Sub

    Private Sub CheckRunning_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        OpenSerialport()

        If Form1.gOSVersion < 10 Then
            ' The poll interval doubles when Form1 reports an OS version below 10; Timer1 is
            ' started whether or not the port opened.
            Timer1.Interval *= 2
        End If
        Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Returns 0 when the port opens, or -1 after showing the error text and closing the port
    ''' again.
    ''' </summary>
    Public Function OpenSerialport() As Integer
        Try
            Form1.SerialPort1.Open()
            Form1.SerialPort1.ClearInputBuffer()
            Return (0)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "通信異常")
            Form1.SerialPort1.Close()
            Return (-1)
        End Try
    End Function

    ''' <summary>
    ''' Polls the device and updates the labels. Returns 0 on success, -1 if a send fails or the
    ''' port throws, -2 on a checksum mismatch, and -3 when a reply is missing or not 6 bytes long.
    ''' </summary>
    Public Function GetAndShowParameters() As Integer

        ' Each 6-byte frame ends in the low byte of the sum of its first five bytes, the same rule
        ' the replies are checked against (4+0+0+0+0 = 4).
        Dim dataOutputReadCommnd_Pressure() As Byte = {&H4, &H0, &H0, &H0, &H0, &H4}
        Dim dataOutputReadCommnd_ExVolt() As Byte = {&H34, &H0, &H0, &H0, &H0, &H34}
        Dim dataReadBuf(10) As Byte
        Dim dataReadSum As Integer
        Dim i As Integer
        Dim readData(100) As Byte

        Dim switchStatus As Byte

        Try
            Form1.SerialPort1.ClearInputBuffer()
            Form1.SerialPort1.ClearOutputBuffer()


            If Form1.SerialPort1.SendByteArray(dataOutputReadCommnd_Pressure, 6) <> 6 Then
                Return (-1)
            End If

            'reply
            readData = Form1.SerialPort1.ReadBytes(6, 100)

        Catch ex As Exception
            Return (-1)
        End Try

        ' Set once a request has been sent and a read has been attempted without an exception,
        ' even if no reply arrived; Timer1_Tick uses it to choose which error message to show.
        gSuccessFirstCommunicationFlag = True
        If (readData IsNot Nothing) AndAlso (readData.Length = 6) Then
            'reply
            dataReadSum = 0
            For i = 0 To (6 - 2)
                dataReadSum += readData(i)
            Next i

            ' Sums reply bytes 0 to 4 and compares the low 8 bits with byte 5, so sums of 255 and
            ' below and their values modulo 256 pass alike.
            If CType((dataReadSum And &HFF), Byte) <> readData(6 - 1) Then
                Return (-2)
            End If

            For i = 0 To (6 - 1)
                dataReadBuf(i) = readData(i)
            Next i

            ' The pressure byte is offset by 128, so a raw 100 shows as -28 and a raw 200 as +72.
            gPressureNow = readData(1) - 128
            gThrottleNow = readData(2)
            switchStatus = readData(3)

            If gPressureNow > 0 Then
                lblPressureNow.Text = "+" & gPressureNow.ToString
            ElseIf gPressureNow = 0 Then
                lblPressureNow.Text = " " & gPressureNow.ToString
            Else
                lblPressureNow.Text = gPressureNow.ToString
            End If
            ' Min and max are tested with ElseIf, since after ClearValue min is at most max and a
            ' reading cannot fall below min and rise above max at once.
            If gPressureMin > gPressureNow Then
                gPressureMin = gPressureNow
                If gPressureMin > 0 Then
                    lblPressureMin.Text = "+" & gPressureMin.ToString
                ElseIf gPressureMin = 0 Then
                    lblPressureMin.Text = " " & gPressureMin.ToString
                Else
                    lblPressureMin.Text = gPressureMin.ToString
                End If
            ElseIf gPressureMax < gPressureNow Then
                gPressureMax = gPressureNow
                If gPressureMax > 0 Then
                    lblPressureMax.Text = "+" & gPressureMax.ToString
                ElseIf gPressureMax = 0 Then
                    lblPressureMax.Text = " " & gPressureMax.ToString
                Else
                    lblPressureMax.Text = gPressureMax.ToString
                End If
            End If
            lblThrottleNow.Text = gThrottleNow.ToString
            If gThrottleMin > gThrottleNow Then
                gThrottleMin = gThrottleNow
                lblThrottleMin.Text = gThrottleMin.ToString
            ElseIf gThrottleMax < gThrottleNow Then
                gThrottleMax = gThrottleNow
                lblThrottleMax.Text = gThrottleMax.ToString
            End If
            ' In the switch byte, &H80 and &H10 each override the ON bit of their side (&H40 and
            ' &H08), and bits &H02 and &H01 drive the two output labels.
            If (switchStatus And &H80) <> 0 Then
                lblSwitchStatusPlus.Text = "無視"
            ElseIf ((switchStatus And &H40) <> 0) Then
                lblSwitchStatusPlus.Text = "ON"
            Else
                lblSwitchStatusPlus.Text = "OFF"
            End If
            If (switchStatus And &H10) <> 0 Then
                lblSwitchStatusMinus.Text = "無視"
            ElseIf ((switchStatus And &H8) <> 0) Then
                lblSwitchStatusMinus.Text = "ON"
            Else
                lblSwitchStatusMinus.Text = "OFF"
            End If

            If ((switchStatus And &H2) <> 0) Then
                lblOutput2.Text = "ON"
            Else
                lblOutput2.Text = "OFF"
            End If
            If ((switchStatus And &H1) <> 0) Then
                lblOutput1.Text = "ON"
            Else
                lblOutput1.Text = "OFF"
            End If

        Else
            Return (-3)
        End If

        If (Form1.gHWFirmwareNo >= 14) And (Form1.cmbExSetMinus.SelectedIndex > 0 Or Form1.cmbExSetPlus.SelectedIndex > 0) Then
            ' A short pause between the first reply and the second request.
            System.Threading.Thread.Sleep(1)

            Try
                Form1.SerialPort1.ClearInputBuffer()
                Form1.SerialPort1.ClearOutputBuffer()

                If Form1.SerialPort1.SendByteArray(dataOutputReadCommnd_ExVolt, 6) <> 6 Then
                    Return (-1)
                End If

                'reply
                readData = Form1.SerialPort1.ReadBytes(6, 100)

            Catch ex As Exception
                Return (-1)
            End Try

            gSuccessFirstCommunicationFlag = True
            If (readData IsNot Nothing) AndAlso (readData.Length = 6) Then
                dataReadSum = 0
                For i = 0 To (6 - 2)
                    dataReadSum += readData(i)
                Next i

                If CType((dataReadSum And &HFF), Byte) <> readData(6 - 1) Then
                    Return (-2)
                End If

                For i = 0 To (6 - 1)
                    dataReadBuf(i) = readData(i)
                Next i

                ' Bytes 1 and 2 form a big-endian 16-bit value, so &H01 and &H2C give 256 + 44 =
                ' 300.
                gExVoltNow = (CInt(readData(1)) << 8) + readData(2)

                lblExVoltNow.Text = gExVoltNow.ToString

                If gExVoltMin > gExVoltNow Then
                    gExVoltMin = gExVoltNow
                    lblExVoltMin.Text = gExVoltMin.ToString
                ElseIf gExVoltMax < gExVoltNow Then
                    gExVoltMax = gExVoltNow
                    lblExVoltMax.Text = gExVoltMax.ToString
                End If
                ' The fields start at zero, so without this clearing on the first good reading the
                ' min or max would stay pinned at zero.
                If gFirstClearedFlag = False Then
                    gFirstClearedFlag = True
                    ClearValue()
                End If
                Return (0)
            Else
                Return (-3)
            End If
        Else
            If gFirstClearedFlag = False Then
                gFirstClearedFlag = True
                ClearValue()
            End If
        End If

        Return (0)
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim result As DialogResult
        Dim ret As Integer
        Dim i As Integer

        ' The timer is stopped while the serial work runs and is restarted only on a success or
        ' after Retry, so ticks never overlap.
        Timer1.Enabled = False

        i = 0
        Do
            ret = GetAndShowParameters()

            ' Only a missing or short reply (-3) is retried, up to five attempts in all; checksum
            ' and send failures leave the loop at once.
            If ret = -3 Then
                i += 1
                If i >= 5 Then
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        If ret >= 0 Then
            gSerialPortRecoonectCount = 0
            Timer1.Enabled = True
            Exit Sub
        ElseIf ((gSerialPortRecoonectCount = 0) And (Form1.gHWFirmwareNo >= 15)) Then
            Form1.SerialPort1.Close()

            If Form1.gUSBResetMode = 1 Then
                System.Threading.Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_FAST_MS)
            ElseIf Form1.gUSBResetMode = 2 Then
                System.Threading.Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_SLOW_MS)
            End If

            Me.Refresh()

            ' Marked before the reopen attempts, so if every attempt fails the count stays 1 and
            ' the dialog below is shown in the same tick.
            gSerialPortRecoonectCount = 1

            For i = 1 To Form1.LOOP_WAIT_USB_RESET_COUNT
                If Form1.AutoOpeningComPort(False) > 0 Then
                    gSerialPortRecoonectCount = 0
                    Timer1.Enabled = True
                    Exit Sub
                End If
                System.Threading.Thread.Sleep(Form1.LOOP_WAIT_USB_RESET_MS)

                Form1.SerialPort1.Close()

            Next i
        End If
        ' The count stays 1 after Retry until a poll succeeds, so a further failure skips the
        ' automatic reopen and shows this dialog directly.
        If gSerialPortRecoonectCount = 1 Or (ret < 0 And (Form1.gHWFirmwareNo <= 14)) Then

            Form1.SerialPort1.Close()

            ' Chooses the connection-check message when no request has gone out without an
            ' exception yet, and the replug message otherwise.
            If gSuccessFirstCommunicationFlag = False Then
                result = MessageBox.Show("FlatshifterのLEDが点灯/点滅していることを確認し、USBケーブルを接続してください", "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            Else
                result = MessageBox.Show(USB_STOLE_MESSAGE, "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            End If

            If result = System.Windows.Forms.DialogResult.Cancel Then
                ' "CANCELボタンが押されたとき
                Me.Close()
                Exit Sub
            Else
                ' "something different "押された
                Form1.AutoOpeningComPort(False)
                Timer1.Enabled = True
            End If
        End If
    End Sub

    Private Sub CheckRunning_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Either Ctrl+X or Alt+X clears the min/max, the same as the Clear button.
        If ((e.KeyCode = Keys.X) And (e.Control Or e.Alt)) Then
            ClearValue()
        End If
    End Sub
End Class
