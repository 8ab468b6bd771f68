''' <summary>
''' Calibrates a pressure sensor by polling it over Form1's serial port: a timer shows the current
''' A/D value, and a button averages ten readings into a neutral value. After that, each reading
''' records the largest deviation below and above neutral. GetPressureNowAD does one request/reply
''' exchange and returns a non-negative value or a negative error code, and both the timer and the
''' neutral button rely on it. The neutral button must run first, because it clears min and max and
''' enables width tracking; the width button then takes the larger deviation and enables OK. On read
''' failures the timer makes one automatic reconnect attempt (firmware 15 and later) or asks the
''' user to retry or cancel.
''' </summary>
Public Class InitPressure

    Const USB_STOLE_MESSAGE As String = "停止しました。USBケーブルをPCから抜き差しし1秒以上後に[再試行]をクリックしてください" & vbCrLf & vbCrLf & "※ Windows 10以外をお使いの場合、OS標準ドライバー(usbser.sys)が内包する不具合のため現状では対策できません。申し訳ありません"

    Dim gPressureNowAD As Integer
    Dim gPressureNutoralAD As Integer
    ''' <summary>
    ''' These hold magnitudes of the largest drop below neutral (Min) and rise above it (Max); both
    ''' zero means nothing has been recorded since the last neutral measurement.
    ''' </summary>
    Dim gPressureWidthMinAD As Integer
    Dim gPressureWidthMaxAD As Integer

    Dim gSuccessFirstCommunicationFlag As Boolean = False   '一度でも通信に成功すればTrue
    ''' <summary>
    ''' A value of 0 allows one automatic reconnect in Timer1_Tick. A value of 1 means that attempt
    ''' was made, so later failures go straight to the retry dialog until a good reading resets it
    ''' to 0.
    ''' </summary>
    Dim gSerialPortRecoonectCount As Integer = 0

    Private Sub InitPressure_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call OpenSerialport()

        '旧世代Windowsの場合はポーリング間隔を拡張
        If (Form1.gOSVersion < 10) Then
            Timer1.Interval = Timer1.Interval * 2
        End If

        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Discards stale input after opening. Returns 0 on success; on failure it shows the error,
    ''' closes the port and returns -1.
    ''' </summary>
    Function OpenSerialport() As Integer

        Try
            Form1.SerialPort1.Open()
            Form1.SerialPort1.ClearInputBuffer()
            Return 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "通信異常")
            Form1.SerialPort1.Close()
            Return -1
        End Try


    End Function

    ''' <summary>
    ''' Returns the 24-bit reading, or -1 for a send or read exception, -2 for a checksum mismatch,
    ''' or -3 when fewer than six bytes arrive.
    ''' </summary>
    Function GetPressureNowAD() As Integer
        Dim strArray(5) As Byte
        Dim returnByte(100) As Byte
        Dim returnArray(10) As Byte
        Dim returnCheckSum As Integer = 0

        strArray(0) = 6             'Data length
        strArray(1) = 0             'Address/4096
        strArray(2) = 0             'Address/256
        strArray(3) = 0             'Address
        strArray(4) = 0             '0～15
        strArray(5) = 6             'checksumは何を送っても良い

        Try
            If (Form1.SerialPort1.SendByteArray(strArray, 6) <> 6) Then
                '送信バイト数が異常
                Return -1
            End If

            returnByte = Form1.SerialPort1.ReadBytes(6, 100)

        Catch ex As Exception
            '通信異常
            Return -1
        End Try

        ' This runs whenever send and read raised no exception, so it is set even if the reply
        ' then fails the length or checksum test. Timer1_Tick uses it to choose its error message.
        gSuccessFirstCommunicationFlag = True   'もし失敗するなら最初の一回

        If returnByte.Length = 6 Then
            '受信バイト数が適性
            returnCheckSum = 0
            ' The checksum is the low byte of the sum of bytes 0 to 4. For example, 6+0+1+2+0=9,
            ' so byte 5 must be 9.
            For i = 0 To 4 Step 1
                returnCheckSum += returnByte(i)
            Next

            If (CByte(returnCheckSum And (&HFF)) <> returnByte(5)) Then
                'checksum異常
                Return -2
            End If


            For i = 0 To 5 Step 1
                returnArray(i) = returnByte(i)
            Next

            ' Bytes 1 to 3 form a big-endian value, so bytes 0x00, 0x01, 0x02 give 0+256+2=258.
            Return CInt(CUInt(returnArray(1)) << 16) + (CUInt(returnArray(2)) << 8) + returnArray(3)

        Else
            'データ不足
            Return -3
        End If

    End Function

    Private Sub btnSetPressureWidth_Click(sender As Object, e As EventArgs) Handles btnSetPressureWidth.Click

        ' Zero for both means the knob never moved away from neutral since the last neutral
        ' measurement.
        If (gPressureWidthMinAD = 0) And (gPressureWidthMaxAD = 0) Then
            'One time も取れてない
            MessageBox.Show("センサー認識幅設定異常。ノブの前後に強く力を掛けてから設定してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnOK.Enabled = False
            Return
        End If

        ' The larger magnitude wins, so Min 60 and Max 45 shows 60.
        If gPressureWidthMinAD >= gPressureWidthMaxAD Then
            lblPressureWidthAD.Text = gPressureWidthMinAD.ToString
        Else
            lblPressureWidthAD.Text = gPressureWidthMaxAD.ToString
        End If

        btnOK.Enabled = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' Hiding instead of closing keeps the instance and its measured fields alive.
        Me.Hide()

    End Sub

    Private Sub btnSetNutoral_Click(sender As Object, e As EventArgs) Handles btnSetNutoral.Click
        Dim _gPressureSum As Integer = 0
        Dim _gPressureNow As Integer = 0
        Dim _gPressureNutoral As Integer

        Dim messageWait As New MessageWait()

        Cursor.Current = Cursors.WaitCursor

        Timer1.Enabled = False
        System.Threading.Thread.Sleep(Timer1.Interval)  '処理中にタイマーが割り込みしないように
        messageWait.Show(Me)
        ' This lets the wait form paint before the blocking measurement loop starts.
        Application.DoEvents()

        '10回分測定
        For i = 1 To 10 Step 1
            '5回も落ちる＝何かが不具合（通常は成功）
            For j As Integer = 1 To 5
                ' Up to five attempts with 60 pauses between them; a positive reading ends the
                ' attempts early.
                _gPressureNow = GetPressureNowAD()
                System.Threading.Thread.Sleep(60)
                If (_gPressureNow > 0) Then
                    Exit For
                End If
            Next

            ' Only negative error codes are treated as failure here, and the last of the five
            ' results is the one used.
            If (_gPressureNow < 0) Then
                '通信異常
                Form1.SerialPort1.Close()
                Form1.SerialPort1.Dispose()

                If (MessageBox.Show(USB_STOLE_MESSAGE, "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Cancel) Then
                    messageWait.Close()
                    Me.Close()
                    Return
                End If

                Call OpenSerialport()
                ' The reading that failed is taken again, so the sum stays ten good readings.
                i -= 1
                Continue For
            End If

            _gPressureSum += _gPressureNow
        Next
        messageWait.Close()

        ' The division gives a Double, and CInt rounds halves to even, so a sum of 10005 gives
        ' 1000.
        _gPressureNutoral = CInt(_gPressureSum / 10)
        gPressureNutoralAD = _gPressureNutoral

        ' A new neutral invalidates earlier deviations, so they are cleared and OK stays disabled
        ' until the width is set again.
        gPressureWidthMinAD = 0
        gPressureWidthMaxAD = 0

        lblPressureNutoralAD.Text = gPressureNutoralAD.ToString
        btnSetPressureWidth.Enabled = True

        lblPressureWidthMinAD.Text = gPressureWidthMinAD.ToString
        lblPressureWidthMaxAD.Text = gPressureWidthMaxAD.ToString
        lblPressureWidthAD.Text = 0

        btnOK.Enabled = False

        Cursor.Current = Cursors.Default

        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim _gPressureNow As Integer
        Dim _gPressureDiff As Integer

        'タイマーを停止
        Timer1.Enabled = False

        ' Only a short reply (-3) is retried; any other result, good or bad, ends the loop at
        ' once.
        For i = 0 To 4 Step 1
            _gPressureNow = GetPressureNowAD()
            If (_gPressureNow <> -3) Then
                Exit For
            End If
        Next

        If _gPressureNow > 0 Then
            gPressureNowAD = _gPressureNow
            lblPressureNowAD.Text = gPressureNowAD.ToString

            ' The width button is enabled only after a neutral measurement, so deviations are
            ' tracked only against a real neutral.
            If (btnSetPressureWidth.Enabled = True) Then

                _gPressureDiff = gPressureNowAD - gPressureNutoralAD

                ' With neutral 1000 and reading 940, diff is -60, so Min becomes 60 if it was
                ' smaller.
                If (_gPressureDiff < 0) And ((_gPressureDiff * (-1)) > gPressureWidthMinAD) Then
                    gPressureWidthMinAD = (_gPressureDiff * (-1))
                    lblPressureWidthMinAD.Text = gPressureWidthMinAD.ToString
                ElseIf (_gPressureDiff > 0) And (_gPressureDiff > gPressureWidthMaxAD) Then
                    gPressureWidthMaxAD = _gPressureDiff
                    lblPressureWidthMaxAD.Text = gPressureWidthMaxAD.ToString
                End If

            End If

            ' The timer restarts only on success; the failure branches below restart it
            ' themselves.
            Timer1.Enabled = True

            gSerialPortRecoonectCount = 0

        ElseIf (gSerialPortRecoonectCount = 0) And (Form1.gHWFirmwareNo >= 15) Then

            ' Firmware 15 and later gets one automatic reconnect: close the port, wait according
            ' to the reset mode, then repeatedly try AutoOpeningComPort.
            Form1.SerialPort1.Close()
            '再接続処理用インターバル
            If Form1.gUSBResetMode = 1 Then
                System.Threading.Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_FAST_MS)
            ElseIf Form1.gUSBResetMode = 2 Then
                System.Threading.Thread.Sleep(Form1.FIRST_WAIT_USB_RESET_SLOW_MS)
            End If
            Me.Refresh()

            ' This stays 1 if every open attempt fails, which leads into the dialog below.
            gSerialPortRecoonectCount = 1

            For i As Integer = 1 To Form1.LOOP_WAIT_USB_RESET_COUNT Step 1
                If (Form1.AutoOpeningComPort(False) > 0) Then
                    gSerialPortRecoonectCount = 0
                    Timer1.Enabled = True
                    Exit For
                End If
                System.Threading.Thread.Sleep(Form1.LOOP_WAIT_USB_RESET_MS)
                Form1.SerialPort1.Close()
            Next

        End If

        ' This is reached when the automatic reconnect failed or was skipped, or right away for
        ' firmware 14 and earlier after any error code.
        If (gSerialPortRecoonectCount = 1) Or ((_gPressureNow < 0) And (Form1.gHWFirmwareNo <= 14)) Then
            Form1.SerialPort1.Close()
            Dim result As DialogResult

            ' If no exchange has ever succeeded, the device was probably never connected, so a
            ' connection prompt is shown instead of the unplug-and-replug message.
            If Not gSuccessFirstCommunicationFlag Then
                result = MessageBox.Show("FlatshifterのLEDが点灯/点滅していることを確認し、USBケーブルを接続してください", "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            Else
                result = MessageBox.Show(USB_STOLE_MESSAGE, "通信異常", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            End If

            If result = Windows.Forms.DialogResult.Cancel Then
                Me.Close()
                Return
            End If

            ' The counter is left at 1, so another failure before a good reading skips the
            ' automatic reconnect and shows this dialog again.
            Form1.AutoOpeningComPort(False)
            Timer1.Enabled = True
        End If

    End Sub

End Class
