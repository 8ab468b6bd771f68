' Enables or disables the output-setting controls from the user's choices and the device firmware
' number, and packs every setting into 5-byte command frames that go out over SerialPort1.
' SendAllParametersToDevice opens the port through AutoOpeningComPort and rejects settings that
' firmware 13 or below cannot take. It then sends the frames in a fixed order with a pause after
' each and ends with a flash-write frame; on any failure it closes the port and returns a negative
' code. gHWFirmwareNo decides both which controls can be enabled and which frames are sent, and a
' successful write clears gChangedValueFlag. The remaining handlers keep the throttle minimum
' below the maximum, show the version dialog, close the port on exit, and save the configuration
' through gFileName.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "設定内容の表示"

    ''' <summary>
    ''' Each setting group is enabled only when every choice above it in the chain is active: output
    ''' port, then output order, then firmware, then extension. The code computes one Boolean per
    ''' group first and then applies it to that group's controls, so the result depends only on the
    ''' current selections and not on the order in which they were changed. For example, with port
    ''' index 1, order index 0 and throttle flag 1, groups 1, 6 and 7 are enabled and groups 2 to 5
    ''' are disabled.
    ''' </summary>
    Private Sub ShowOutputSettingsMinus()

        ' Indexes 1 to 7 each stand for one group of controls. They all start False, so choosing
        ' port index 0 disables every group below the port selector.
        Dim vView(21) As Boolean
        For i As Integer = 0 To 20
            vView(i) = False
        Next

        ' Port index 0 turns off everything below it, including the throttle groups.
        If cmbOutputPortMinus.SelectedIndex <> 0 Then
            vView(1) = True '圧力判定

            If cmbOnOutputOrderMinus.SelectedIndex <> 0 Then
                vView(2) = True 'ON出力時間

                ' A firmware number of 0 (trial) is treated like firmware 14 or later here. This
                ' only affects which controls are enabled.
                If gHWFirmwareNo = 0 Or gHWFirmwareNo >= 14 Then '体験版またはFW14以上
                    vView(3) = True 'スイッチング拡張

                    If cmbExSetMinus.SelectedIndex <> 0 Then
                        vView(4) = True '使用する
                        ' Extension index 1 enables only the first extension group. Index 2 or
                        ' higher enables both groups.
                        If cmbExSetMinus.SelectedIndex <> 1 Then vView(5) = True '使用する(排他制御)
                    End If

                End If

            End If

            ' Throttle use does not depend on the output order, so it becomes available as soon as
            ' a port is chosen.
            vView(6) = True 'スロットル利用

            If cmbUseThrottleFlagMinus.SelectedIndex <> 0 Then
                vView(7) = True 'スロットル閾値
            End If

        End If

        '圧力判定
        numOnPercentMinus.Enabled = vView(1)
        lm1.Enabled = vView(1)
        numOnRecognitionCountMinus.Enabled = vView(1)
        lm2.Enabled = vView(1)
        cmbOnOutputOrderMinus.Enabled = vView(1)
        lm3.Enabled = vView(1)

        'ON出力時間
        numOnTimeMinus.Enabled = vView(2)
        lm4.Enabled = vView(2)
        numIgnoreTimeMinus.Enabled = vView(2)
        lm5.Enabled = vView(2)

        'スイッチング拡張
        cmbExSetMinus.Enabled = vView(3)
        lm6.Enabled = vView(3)
        gbEx1Minus.Enabled = vView(4)
        gbEx2Minus.Enabled = vView(5)

        'スロットル利用
        cmbUseThrottleFlagMinus.Enabled = vView(6)
        lm7.Enabled = vView(6)

        'スロットル閾値
        numThrottlePercentMinus.Enabled = vView(7)
        lm8.Enabled = vView(7)
        cmbThrottleDirectionMinus.Enabled = vView(7)
        lm9.Enabled = vView(7)

    End Sub

    ''' <summary>
    ''' Mirrors ShowOutputSettingsMinus using the Plus controls. The same chain applies: port, then
    ''' output order, then firmware, then extension, with throttle depending only on the port.
    ''' </summary>
    Private Sub ShowOutputSettingsPlus()

        Dim vView(21) As Boolean
        For i As Integer = 0 To 20
            vView(i) = False
        Next

        ' Plus port index 0 disables every Plus group, in the same way as on the Minus side.
        If cmbOutputPortPlus.SelectedIndex <> 0 Then
            vView(1) = True '圧力判定

            If cmbOnOutputOrderPlus.SelectedIndex <> 0 Then
                vView(2) = True 'ON出力時間

                If gHWFirmwareNo = 0 Or gHWFirmwareNo >= 14 Then '体験版またはFW14以上
                    vView(3) = True 'スイッチング拡張

                    If cmbExSetPlus.SelectedIndex <> 0 Then
                        vView(4) = True '使用する
                        If cmbExSetPlus.SelectedIndex <> 1 Then vView(5) = True '使用する(排他制御)
                    End If

                End If

            End If

            vView(6) = True 'スロットル利用

            If cmbUseThrottleFlagPlus.SelectedIndex <> 0 Then
                vView(7) = True 'スロットル閾値
            End If

        End If

        '圧力判定
        numOnPercentPlus.Enabled = vView(1)
        lp1.Enabled = vView(1)
        numOnRecognitionCountPlus.Enabled = vView(1)
        lp2.Enabled = vView(1)
        cmbOnOutputOrderPlus.Enabled = vView(1)
        lp3.Enabled = vView(1)

        'ON出力時間
        numOnTimePlus.Enabled = vView(2)
        lp4.Enabled = vView(2)
        numIgnoreTimePlus.Enabled = vView(2)
        lp5.Enabled = vView(2)

        'スイッチング拡張
        cmbExSetPlus.Enabled = vView(3)
        lp6.Enabled = vView(3)
        gbEx1Plus.Enabled = vView(4)
        gbEx2Plus.Enabled = vView(5)

        'スロットル利用
        cmbUseThrottleFlagPlus.Enabled = vView(6)
        lp7.Enabled = vView(6)

        'スロットル閾値
        numThrottlePercentPlus.Enabled = vView(7)
        lp8.Enabled = vView(7)
        cmbThrottleDirectionPlus.Enabled = vView(7)
        lp9.Enabled = vView(7)

    End Sub

#End Region

#Region "Send"

    ''' <summary>
    ''' This handler also runs when either button-function combo changes. In every case it only
    ''' refreshes the enabled state of the throttle threshold controls.
    ''' </summary>
    Private Sub cmbUseThrottleFlagMinus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbUseThrottleFlagMinus.SelectedIndexChanged, cmbButtonFunctionLearning.SelectedIndexChanged, cmbButtonFunctionPower.SelectedIndexChanged
        ShowThrottleSettings()
    End Sub

    ''' <summary>
    ''' Both throttle-flag combos lead to the same refresh, which re-evaluates the Minus and Plus
    ''' sides together.
    ''' </summary>
    Private Sub cmbUseThrottleFlagPlus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbUseThrottleFlagPlus.SelectedIndexChanged
        ShowThrottleSettings()
    End Sub

    ''' <summary>
    ''' 設定値をデバイスに送信します
    ''' </summary>
    ''' <returns>1:成功 負数:失敗</returns>
    Public Function SendAllParametersToDevice() As Integer

        ' The array holds six bytes, but every call passes a count of 5, so only indexes 0 to 4
        ' make up a frame. Index 0 is the command number and indexes 1 to 4 are the payload.
        Dim arSend(5) As Byte '送信用 5byteコマンド
        ' Receives the device reply for each frame. The reply contents are never read here; only
        ' the return code is checked.
        Dim arRecv(100) As Byte '受信ダミー呼び出し用
        ' A 10 ms pause after each frame. A full firmware-15 send makes up to 18 pauses, about
        ' 180 ms in total.
        Dim loopWaitms As Integer = 10 '内部通信確認(local)

        ' The whole send runs synchronously, pauses included, so the wait cursor signals that the
        ' form is busy.
        Cursor.Current = Cursors.WaitCursor

        'COMポートオープン処理
        If AutoOpeningComPort(True) < 0 Then
            ' Returns -1 when the port cannot be opened. In that case no frame has been sent.
            Return -1
        End If

        ' A firmware number of 0 also falls into this branch, so the single-shot order and the
        ' extension are refused for it as well.
        If gHWFirmwareNo <= 13 Then

            If cmbOnOutputOrderMinus.SelectedIndex = 2 Or cmbOnOutputOrderPlus.SelectedIndex = 2 Then
                MessageBox.Show("出力時間指定 [行う (単発)] を使用するには Flatshifter 本体の更新が必要です(現在のファームウェア " & gHWFirmwareNo.ToString & ")。スイッチング設定の該当箇所を修正し、再度書き込みを行ってください", "書き込み不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The port opened above is closed before the early return. Returning -1 here means
                ' nothing was sent to the device.
                SerialPort1.Close()
                Return -1

            End If

            If cmbExSetMinus.SelectedIndex <> 0 Or cmbExSetPlus.SelectedIndex <> 0 Then
                MessageBox.Show("外部入力拡張 を使用するには Flatshifter 本体の更新が必要です(現在のファームウェア " & gHWFirmwareNo.ToString & ")。[行わない]に変更し、再度書き込みを行ってください", "書き込み不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -1

            End If

        End If

        '圧力センサー ニュートラル設定 (センサー種類ごとの感度補正機能追加)
        arSend(0) = 9
        ' The value is split into three bytes, most significant first. For example, 70000
        ' (0x011170) becomes bytes 0x01, 0x11, 0x70; bits above 24 are dropped by the mask.
        arSend(1) = numPressureNutoralAD.Value >> 16 And &HFF
        arSend(2) = numPressureNutoralAD.Value >> 8 And &HFF
        arSend(3) = numPressureNutoralAD.Value And &HFF
        arSend(4) = 0 'デバイス不使用
        ' The same pattern repeats for every frame: a negative result shows a message, closes the
        ' port and returns -2. Frames already sent before the failure have still reached the
        ' device.
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("圧力センサー:ニュートラル 設定が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        '圧力センサー 計測幅設定 (センサー種類ごとの感度補正機能追加)
        arSend(0) = 11
        arSend(1) = numPressureWidthAD.Value >> 16 And &HFF
        arSend(2) = numPressureWidthAD.Value >> 8 And &HFF
        arSend(3) = numPressureWidthAD.Value And &HFF
        arSend(4) = 0 'デバイス不使用
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("圧力センサー:認識幅 設定が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        '本体ボタン設定
        arSend(0) = 13
        ' Bit 1 carries the lowest bit of the learning-button index and bit 0 carries that of the
        ' power-button index. For example, learning index 1 and power index 0 give 2.
        arSend(1) = ((cmbButtonFunctionLearning.SelectedIndex And &H1) << 1) + (cmbButtonFunctionPower.SelectedIndex And &H1)
        arSend(2) = numPressureWidthAD.Value >> 8 And &HFF
        arSend(3) = numPressureWidthAD.Value And &HFF 'ボタン非常
        arSend(4) = 0 'デバイス不使用
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("本体ボタン設定が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        '本体LED設定
        arSend(0) = 15
        ' The brightness selections are sent as raw combo indexes, one byte each.
        arSend(1) = cmbLedBrightnessBlue.SelectedIndex
        arSend(2) = cmbLedBrightnessRed.SelectedIndex
        arSend(3) = 0
        arSend(4) = 0 'デバイス不使用
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("本体ボタン設定が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スロットル関連
        arSend(0) = 51
        ' Minimum and maximum are each sent as 16-bit values, most significant byte first. For
        ' example, 1500 (0x05DC) becomes 0x05, 0xDC. The ValueChanged handlers further down keep
        ' the minimum below the maximum.
        arSend(1) = numThrottleMinMV.Value >> 8 And &HFF
        arSend(2) = numThrottleMinMV.Value And &HFF
        arSend(3) = numThrottleMaxMV.Value >> 8 And &HFF
        arSend(4) = numThrottleMaxMV.Value And &HFF
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("スロットル設定が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(1)
        arSend(0) = 17
        ' CByte rounds a fractional value and throws if the result lies outside 0 to 255. The
        ' masked fields, by contrast, are simply truncated.
        arSend(1) = CByte(numOnPercentMinus.Value)
        arSend(2) = numOnRecognitionCountMinus.Value And &HFF
        arSend(3) = 0
        ' Byte 4 is a bit field. Bits 1 and 2 hold the port index, bit 0 is set for any output
        ' order of 1 or more, bit 3 (value 8) is set for single-shot order 2, and bits 4 and 5
        ' hold the extension index. Example with firmware 14: port 2, order 2 and extension 1 give
        ' 4 + 1 + 8 + 16 = 29.
        arSend(4) = (cmbOutputPortMinus.SelectedIndex And &H3) << 1
        If cmbOnOutputOrderMinus.SelectedIndex >= 1 Then
            arSend(4) += 1
            If cmbOnOutputOrderMinus.SelectedIndex = 2 Then arSend(4) += 8 '単発出力
        End If
        ' For firmware 13 or below the extension bits stay clear. A nonzero extension index was
        ' already refused for that firmware in the earlier check.
        If gHWFirmwareNo >= 14 Then
            arSend(4) += (cmbExSetMinus.SelectedIndex And &H3) << 4 '拡張 1ビット目ON/OFF 2ビット目排他制御
        End If
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("マイナス側圧力スイッチング設定(1)が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(2)
        arSend(0) = 19
        ' ON time and ignore time are each sent as 16-bit values, most significant byte first.
        arSend(1) = numOnTimeMinus.Value >> 8 And &HFF
        arSend(2) = numOnTimeMinus.Value And &HFF
        arSend(3) = numIgnoreTimeMinus.Value >> 8 And &HFF
        arSend(4) = numIgnoreTimeMinus.Value And &HFF
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("マイナス側圧力スイッチング設定(2)が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(3)
        arSend(0) = 21
        ' Bit 1 is the throttle-use flag and bit 0 is the throttle direction. For example, flag 1
        ' and direction 1 give 3.
        arSend(1) = ((cmbUseThrottleFlagMinus.SelectedIndex And &H1) << 1)
        arSend(1) += (cmbThrottleDirectionMinus.SelectedIndex And &H1)
        arSend(2) = CByte(numThrottlePercentMinus.Value)
        arSend(3) = 0
        arSend(4) = 0 'デバイス不使用
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("マイナス側圧力スイッチング設定(3)が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        '---------------------------

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(1)
        arSend(0) = 33
        ' The Plus frames use the Minus command numbers plus 16 (17 becomes 33, 19 becomes 35, 21
        ' becomes 37), with the same byte layout.
        arSend(1) = CByte(numOnPercentPlus.Value)
        arSend(2) = numOnRecognitionCountPlus.Value And &HFF
        arSend(3) = 0
        ' Packed the same way as the Minus byte 4. Example: port 1, order 1 and no extension give
        ' 2 + 1 = 3.
        arSend(4) = (cmbOutputPortPlus.SelectedIndex And &H3) << 1
        If cmbOnOutputOrderPlus.SelectedIndex >= 1 Then
            arSend(4) += 1
            If cmbOnOutputOrderPlus.SelectedIndex = 2 Then arSend(4) += 8 '単発出力
        End If
        If gHWFirmwareNo >= 14 Then
            arSend(4) += (cmbExSetPlus.SelectedIndex And &H3) << 4 '外部入力拡張
        End If
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("プラス側圧力スイッチング設定(1)が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(2)
        arSend(0) = 35
        arSend(1) = numOnTimePlus.Value >> 8 And &HFF
        arSend(2) = numOnTimePlus.Value And &HFF
        arSend(3) = numIgnoreTimePlus.Value >> 8 And &HFF
        arSend(4) = numIgnoreTimePlus.Value And &HFF
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("プラス側圧力スイッチング設定(2)が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(3)
        arSend(0) = 37
        ' Bit 1 is the Plus throttle flag and bit 0 is the Plus throttle direction.
        arSend(1) = ((cmbUseThrottleFlagPlus.SelectedIndex And &H1) << 1)
        arSend(1) += (cmbThrottleDirectionPlus.SelectedIndex And &H1)
        arSend(2) = CByte(numThrottlePercentPlus.Value)
        arSend(3) = 0
        arSend(4) = 0 'デバイス不使用
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("プラス側圧力スイッチング設定(3)が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        System.Threading.Thread.Sleep(loopWaitms)

        'スイッチング設定(ON期間 2/2) FW14以上
        If gHWFirmwareNo >= 14 Then

            'マイナス 拡張1 拡張2
            arSend(0) = 23
            ' This block runs only for firmware 14 or later. It sends the extension ON times and
            ' voltage windows for both sides as 16-bit pairs, 23 for Minus and 39 for Plus, which
            ' is again Minus plus 16.
            arSend(1) = numOnTimeEx1Minus.Value >> 8 And &HFF
            arSend(2) = numOnTimeEx1Minus.Value And &HFF
            arSend(3) = numOnTimeEx2Minus.Value >> 8 And &HFF
            arSend(4) = numOnTimeEx2Minus.Value And &HFF
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("マイナス側拡張1または2のON時間が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)

            'プラス 拡張1 拡張2
            arSend(0) = 39
            arSend(1) = numOnTimeEx1Plus.Value >> 8 And &HFF
            arSend(2) = numOnTimeEx1Plus.Value And &HFF
            arSend(3) = numOnTimeEx2Plus.Value >> 8 And &HFF
            arSend(4) = numOnTimeEx2Plus.Value And &HFF
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("プラス側拡張1または2のON時間が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)

            '拡張1 作動電圧下限上限(外部入力1) FW14から
            arSend(0) = 81 '0x51
            '拡張1 (マイナス)
            arSend(1) = numOnVoltMinEx1Minus.Value >> 8 And &HFF
            arSend(2) = numOnVoltMinEx1Minus.Value And &HFF
            arSend(3) = numOnVoltMaxEx1Minus.Value >> 8 And &HFF
            arSend(4) = numOnVoltMaxEx1Minus.Value And &HFF
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("マイナス側拡張1作動電圧下限または上限が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)
            '拡張2 (マイナス)
            arSend(0) = 83 '0x53
            ' The voltage-window commands follow the same offsets: Ex2 is Ex1 plus 2 (81 to 83)
            ' and Plus is Minus plus 16 (81 to 97, 83 to 99).
            arSend(1) = numOnVoltMinEx2Minus.Value >> 8 And &HFF
            arSend(2) = numOnVoltMinEx2Minus.Value And &HFF
            arSend(3) = numOnVoltMaxEx2Minus.Value >> 8 And &HFF
            arSend(4) = numOnVoltMaxEx2Minus.Value And &HFF
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("マイナス側拡張2作動電圧下限または上限が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)
            '拡張1 (プラス)
            arSend(0) = 97 '0x61
            arSend(1) = numOnVoltMinEx1Plus.Value >> 8 And &HFF
            arSend(2) = numOnVoltMinEx1Plus.Value And &HFF
            arSend(3) = numOnVoltMaxEx1Plus.Value >> 8 And &HFF
            arSend(4) = numOnVoltMaxEx1Plus.Value And &HFF
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("プラス側拡張1作動電圧 下限または上限が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)
            '拡張2 (プラス)
            arSend(0) = 99 '0x63
            arSend(1) = numOnVoltMinEx2Plus.Value >> 8 And &HFF
            arSend(2) = numOnVoltMinEx2Plus.Value And &HFF
            arSend(3) = numOnVoltMaxEx2Plus.Value >> 8 And &HFF
            arSend(4) = numOnVoltMaxEx2Plus.Value And &HFF
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("プラス側拡張2作動電圧下限または上限が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)

        End If

        'アナログ出力の反転設定 FW15以上
        If gHWFirmwareNo >= 15 Then

            ' This frame is sent only for firmware 15 or later. It carries the analog-output
            ' inversion index in byte 1 and zeros in the other bytes.
            arSend(0) = 55
            arSend(1) = cmbAnalogOutputInverted.SelectedIndex
            arSend(2) = 0
            arSend(3) = 0
            arSend(4) = 0
            If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

                MessageBox.Show("アナログ出力反転が送信できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SerialPort1.Close()
                Return -2

            End If
            System.Threading.Thread.Sleep(loopWaitms)

        End If

        'FlashIO 書込
        arSend(0) = 113
        ' The flash-write frame is sent last so that it follows every value frame. Any earlier
        ' failure returns before this point, so this frame is never sent after a partial transfer.
        arSend(1) = 0
        arSend(2) = 0
        arSend(3) = 0
        arSend(4) = 0
        If TransmitAndReceiveComPort(arSend, arRecv, 5) < 0 Then

            MessageBox.Show("設定が書込できませんでした。中断します", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SerialPort1.Close()
            Return -2

        End If

        '正常処理
        MessageBox.Show("設定を書き込みました", "書込", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The port is closed on success as well, so every call leaves it closed however it ends.
        ' The next send reopens it through AutoOpeningComPort.
        SerialPort1.Close()

        内部値確認ToolStripMenuItem.Enabled = True '内部値の状態を確認できる

        ' Marks the form's values as matching what was written to the device. The flag is cleared
        ' before SetFormTitle runs.
        gChangedValueFlag = False
        SetFormTitle()

        ' The only success path returns 1. A caller can tell an open or firmware refusal (-1) from
        ' a transfer failure (-2).
        Return 1

    End Function

    'スロットル関連
    Private Sub ShowThrottleSettings()

        'マイナス側
        If cmbUseThrottleFlagMinus.SelectedIndex = 0 Then
            ' Unlike ShowOutputSettingsMinus, this only checks the throttle flag and does not look
            ' at the output port selection.
            numThrottlePercentMinus.Enabled = False
            cmbThrottleDirectionMinus.Enabled = False
        Else
            numThrottlePercentMinus.Enabled = True
            cmbThrottleDirectionMinus.Enabled = True
        End If

        'プラス側
        If cmbUseThrottleFlagPlus.SelectedIndex = 0 Then
            numThrottlePercentPlus.Enabled = False
            cmbThrottleDirectionPlus.Enabled = False
        Else
            numThrottlePercentPlus.Enabled = True
            cmbThrottleDirectionPlus.Enabled = True
        End If

    End Sub

    Private Sub numThrottleMinMV_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numThrottleMinMV.ValueChanged

        ' Keeps the minimum strictly below the maximum. For example, with a maximum of 4500,
        ' entering 4500 as the minimum resets it to 4499. Setting Value raises this event again,
        ' but the condition is then false, so there is no loop.
        If numThrottleMinMV.Value >= numThrottleMaxMV.Value Then
            numThrottleMinMV.Value = numThrottleMaxMV.Value - 1
        End If

    End Sub

    Private Sub numThrottleMaxMV_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numThrottleMaxMV.ValueChanged

        ' Mirrors the minimum check from the other side. With a minimum of 1000, entering 1000 as
        ' the maximum sets it to 1001.
        If numThrottleMinMV.Value >= numThrottleMaxMV.Value Then
            numThrottleMaxMV.Value = numThrottleMinMV.Value + 1
        End If

    End Sub

#End Region

#Region "バージョン情報"

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' ShowDialog returns only when the dialog is closed, and a form shown modally is not
        ' disposed on close. That is why the form is disposed explicitly after the call.
        Dim frm As New frmVersionInfo

        frm.lblFirmwareNo.Text = gFirmwareStr
        frm.lblComPort.Text = gComPort '使用したCOMポート名表示

        frm.ShowDialog()

        frm.Dispose()

    End Sub

#End Region

#Region "終了"

    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了XToolStripMenuItem.Click

        ' The Closed handler closes the port again. Close on a port that is already closed does
        ' nothing, so the repeated call is harmless.
        SerialPort1.Close()
        Me.Close()

    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed

        ' Runs however the form is closed, not only from the menu, so the port is always released
        ' together with the form.
        SerialPort1.Close()
        SerialPort1.Dispose()

    End Sub

#End Region

#Region "ファイルメニュー"

    '上書き保存
    Private Sub 上書き保存SToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 上書き保存SToolStripMenuItem.Click

        ' A Nothing file name means no file has been chosen yet, so the dialog is shown first.
        ' Cancelling leaves gFileName as Nothing and saves nothing.
        If gFileName Is Nothing Then '未設定の時
            gFileDialogResult = SaveFileDialog1.ShowDialog()
            If gFileDialogResult = DialogResult.OK Then
                gFileName = SaveFileDialog1.FileName
                SaveConfig()
            End If
        Else
            SaveConfig()
        End If

    End Sub

    '名前を付けて保存
    Private Sub 名前をつけて保存AToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 名前をつけて保存AToolStripMenuItem.Click

        ' Always asks for a name. If the user cancels, the previous gFileName is kept and nothing
        ' is saved.
        gFileDialogResult = SaveFileDialog1.ShowDialog()

        If gFileDialogResult = DialogResult.OK Then
            gFileName = SaveFileDialog1.FileName
            SaveConfig()
        End If

    End Sub

#End Region

End Class
