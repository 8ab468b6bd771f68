' Talks to the shift unit over a serial port and fills the form's settings controls from it. Every
' exchange is six bytes: a command byte, four data bytes, and a checksum that is the low 8 bits of
' the sum of the first five. AutoOpeningComPort tries each existing port with a probe and keeps
' the first one whose reply passes the echo and checksum check. It stores the firmware number,
' which later decides which settings are read and which options are offered.
' ReadAllParametersFromDevice opens the port this way, runs a series of TransmitAndReceiveComPort
' exchanges and decodes each reply into controls while change tracking is off, and closes the port
' on every path once a unit was found. The output-order combo handlers refuse the third order
' option on firmware 1 to 13.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "定数"
    Dim gbInternalVersion As Integer = 1 '内部バージョン No(外部非公開用)

#End Region

#Region "グローバル変数"
    Dim giNowReceivedFlag As Integer = 0    '設定読込・書込中は 1
    Dim giNowFormLoadingFlag As Integer = 1    'フォームを開いてすぐは 1

    ''' <summary>
    ''' Set from bytes 3 and 4 of the probe reply and stays 0 until a unit answers. A value of 0
    ''' passes the "&gt; 0 And &lt;= 13" checks as the extended layout, but the analog output group
    ''' stays disabled for it.
    ''' </summary>
    Friend gHWFirmwareNo As Integer = 0 'Flatshifter の内部ファームウェアNumber

    ''' <summary>
    ''' ReadAllParametersFromDevice sets this to False while it writes device values into controls,
    ''' and sets it back to True on each of its return paths.
    ''' </summary>
    Dim gNeedCheckChangingValueFlag As Boolean = True  '値の変更チェックを行うか。通常は True、装置から読込中は False

    ''' <summary>
    ''' ReadAllParametersFromDevice clears this after a finished load and after a blank or corrupt
    ''' read, so the values just shown count as unchanged.
    ''' </summary>
    Dim gChangedValueFlag As Boolean = False    '設定ファイル読込・新規作成時を基準として
    '変更があれば True

    Dim gChangedValueLastFlag As Boolean = False   '上記の一つ前の状態

    ''' <summary>
    ''' gFirmwareStr gets the firmware number as text after a successful probe. gComPort gets the
    ''' matched port name, or an empty string when the scan finds no unit.
    ''' </summary>
    Dim gFirmwareStr As String = "NA"   '32796.2.9
    Dim gComPort As String = "NA" '32796.2.9
    ''' <summary>
    ''' Last accepted index of each output-order combo, used to roll back a choice that the firmware
    ''' does not allow.
    ''' </summary>
    Dim gLastcmbOnOutputOrderMinus As Integer = 0  '古い選択値を記録
    Dim gLastcmbOnOutputOrderPlus As Integer = 0

    Friend gOSVersion As Integer = 0       '33275.3.5
    ''' <summary>
    ''' Sent as byte 1 of the probe and added into the probe's checksum byte.
    ''' </summary>
    Friend gUSBResetMode As Byte = 0    '32929.2.27 0 ならソフト初期化 1 なら USB RESET
#End Region

#Region "初期化"

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub


#End Region

#Region "装置から現在設定を読み込む"

    '33442.4.11 フォームを利用可能にし、利用してよい項目を有効にする
    Private Sub EnableAllItems()
        'まず無効化していたコントロールを再度有効化
        gbPressureInitialization.Enabled = True
        gbThrottleInitialization.Enabled = True
        gbSwitchingMinus.Enabled = True
        gbSwitchingPlus.Enabled = True
        gbButtonFunction.Enabled = True
        gbLedBrightness.Enabled = True
        ShowOutputSettingsMinus()
        ShowOutputSettingsPlus()
        ShowThrottleSettings()
        上書き保存SToolStripMenuItem.Enabled = True
        名前をつけて保存AToolStripMenuItem.Enabled = True

        ' Firmware 14 and below, including 0, keep the analog output group disabled. Only 15 and
        ' up enable it, and only 15 and up also get the analog inversion read below.
        If gHWFirmwareNo <= 14 Then
            gbAnalogOutput.Enabled = False
        Else
            gbAnalogOutput.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' 装置から現在設定を読み込む
    ''' </summary>
    ''' <returns>正常完了: 1 設定なし・設定データ異常: 0
    ''' 負の値が戻ればエラー</returns>
    ''' <remarks></remarks>
    Public Function ReadAllParametersFromDevice() As Integer

        ' Bytes 1 to 4 stay zero in this method, and TransmitAndReceiveComPort writes the checksum
        ' into byte 5. So the checksum equals the command byte, for example 66 for command 66.
        Dim sendByteT(5) As Byte    '送信コマンド用
        ' Only bytes 0 to 5 are filled. After a failed exchange the buffer still holds the
        ' previous reply, because TransmitAndReceiveComPort copies data only on success.
        Dim sendByteR(100) As Byte    '返信コマンド用

        ' Set by any failed exchange. Decoding carries on regardless, and only the final success
        ' dialog depends on this flag.
        Dim iNowError As Boolean = False

        Dim wGetU16Value As UShort   '16bitは U で
        Dim wGetMaxU16Value As UShort

        ' Milliseconds slept between consecutive commands.
        Dim wIntervalWait As Integer = 10    '間隔待ち時間の取得
        ' Change tracking is off while controls are filled from the device. Every path sets it back
        ' to True before returning.
        gNeedCheckChangingValueFlag = False   '読込みデータセット中は行わない


        '起動時にアクセスを試みる
        '

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' (手間がかかるもの)
        If AutoOpeningComPort(True) < 0 Then
            ' LED が正常なら見つかるはず
            '
            gNeedCheckChangingValueFlag = True

            ' -1 means no unit answered the probe. The scan has already closed the port and shown
            ' its own message, because True was passed.
            Return -1

        End If
        ' A device load is treated like a new file, so the file name is cleared before any data
        ' arrives.
        gFileName = Nothing 'データ丸ごと読み込みだと新規相当 32796.3.4


        ' Command 66 returns the status reply that the branches below read. Byte 2 carries error
        ' bits, and a zero in byte 1 means the unit holds no settings.
        sendByteT(0) = 66  '全ての設定を返信せよ(固定5bytes)
        If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

            ' -2 means the port found by the scan gave no valid status reply within five tries.
            ' The port is closed here.
            MessageBox.Show("装置の初期化情報が読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            SerialPort1.Close()
            gNeedCheckChangingValueFlag = True   '読込終了
            Return -2
        End If

        ' Bit 0 of byte 2 reports a sensor fault. The load continues once the dialog is closed.
        If (sendByteR(2) And 1) <> 0 Then
            MessageBox.Show("圧力センサーの異常を検知しました。IGN OFF・ONによる本体電源の再投入でエラーをリセットするまでアナログ・デジタル出力は停止中です。コネクターや貼り付けセンサー(ひずみゲージ)近辺を確認してください。[圧力センサー]-[サポート]の値を見ながら各部を触っていく方法でも不具合箇所が探れるかもしれません", "センサー異常", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            'ダイアログを出したまましばらく load は止まります
        End If
        ' Bit 1 of byte 2 reports stored settings that could not be recovered. The form is opened
        ' for editing without reading any values, the port is closed and 0 is returned.
        If (sendByteR(2) And 2) <> 0 Then
            MessageBox.Show("この装置に保存されている設定データは壊れています。復旧も失敗しました。大変申し訳ありませんが再設定し書き込んでください", "設定データ異常", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            EnableAllItems()    '再設定するだろう
            gChangedValueFlag = True   '保存をめざす
            SerialPort1.Close()    '33442.4.11
            上書き保存SToolStripMenuItem.Enabled = True    '33442.4.11
            名前をつけて保存AToolStripMenuItem.Enabled = True  '33442.4.11

            書込WToolStripMenuItem.Enabled = True
            内部値確認ToolStripMenuItem.Enabled = True    '33442.4.11
            gNeedCheckChangingValueFlag = True  '書込有効化

            gChangedValueFlag = False    'EnableAllItems に True がある
            SetFormTitle()    '33442.4.12
            Return 0
        End If

        ' A zero in byte 1 marks a unit in its factory state and is handled the same way, also
        ' returning 0. The corrupt-data check runs first, so a reply with both conditions shows
        ' only the corrupt-data dialog.
        If sendByteR(1) = 0 Then
            MessageBox.Show("Flatshifterは出荷初期状態です。設定を行い、書き込んでください", "設定情報なし", MessageBoxButtons.OK, MessageBoxIcon.Information)
            EnableAllItems()    '再設定するだろう
            gChangedValueFlag = True   '保存をめざす
            SerialPort1.Close()    '33442.4.11
            上書き保存SToolStripMenuItem.Enabled = True    '33442.4.11
            名前をつけて保存AToolStripMenuItem.Enabled = True  '33442.4.11

            書込WToolStripMenuItem.Enabled = True
            内部値確認ToolStripMenuItem.Enabled = True    '33442.4.11
            gNeedCheckChangingValueFlag = True  '書込有効化

            gChangedValueFlag = False    'EnableAllItems に True がある
            SetFormTitle()    '33442.4.12
            Return 0
        End If


        ' Each block sends one command, reports a failed exchange, then decodes bytes 1 to 4 of
        ' the reply. Any exception, such as a value outside a NumericUpDown's Minimum and Maximum
        ' or an index past a combo's items, jumps to the Catch and ends the load with -3.
        Try
            ' Bytes 1 to 3 of the command 8 reply form a 24-bit big-endian value. For example,
            ' 0x01 0x02 0x03 gives 65536 + 512 + 3 = 66051.
            sendByteT(0) = 8
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("圧力センサー:ニュートラル 設定が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If
            'long はじまり
            numPressureNutoralAD.Value = (CLng(sendByteR(1)) << 16) + (CLng(sendByteR(2)) << 8) + CLng(sendByteR(3))
            'long 終わり 


            System.Threading.Thread.Sleep(wIntervalWait)


            ' Command 10 uses the same 24-bit layout for the width value.
            sendByteT(0) = 10
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("圧力センサー:認識幅 設定が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If
            'long はじまり
            numPressureWidthAD.Value = (CLng(sendByteR(1)) << 16) + (CLng(sendByteR(2)) << 8) + CLng(sendByteR(3))
            'long 終わり

            System.Threading.Thread.Sleep(wIntervalWait)


            ' Command 12 packs two flags into byte 1: bit 1 gives the learning combo index and bit
            ' 0 the power combo index. So 0x03 selects index 1 in both combos and 0x02 selects 1
            ' and 0.
            sendByteT(0) = 12
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("本体ボタン設定が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            '32527.3.17 ax.vb から移動 65号機から  Byte で
            cmbButtonFunctionLearning.SelectedIndex = (sendByteR(1) And 2) >> 1
            cmbButtonFunctionPower.SelectedIndex = (sendByteR(1) And 1)
            System.Threading.Thread.Sleep(wIntervalWait)

            ' offset 12, dim 2 LEDの明るさ

            sendByteT(0) = 14
            ' In the command 14 reply, bytes 1 and 2 are brightness indexes. A value past a
            ' combo's last item is clamped to that item, so 9 with five items picks index 4.
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("本体ボタン設定が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            '32527.3.17 ax.vb から移動
            If sendByteR(1) >= cmbLedBrightnessBlue.Items.Count Then
                cmbLedBrightnessBlue.SelectedIndex = cmbLedBrightnessBlue.Items.Count - 1
            Else
                cmbLedBrightnessBlue.SelectedIndex = sendByteR(1)
            End If
            If sendByteR(2) >= cmbLedBrightnessRed.Items.Count Then
                cmbLedBrightnessRed.SelectedIndex = cmbLedBrightnessRed.Items.Count - 1
            Else
                cmbLedBrightnessRed.SelectedIndex = sendByteR(2)
            End If
            System.Threading.Thread.Sleep(wIntervalWait)


            ' offset 14, dim 4 スロットル初期化

            sendByteT(0) = 50
            ' Command 50 gives two 16-bit big-endian throttle voltages: bytes 1-2 hold the minimum
            ' and bytes 3-4 the maximum. For example, 0x13 0x88 is 5000.
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("スロットル設定が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            '32527.3.17 ax.vb から移動
            numThrottleMinMV.Value = (CLng(sendByteR(1)) << 8) + CLng(sendByteR(2))
            numThrottleMaxMV.Value = (CLng(sendByteR(3)) << 8) + CLng(sendByteR(4))
            System.Threading.Thread.Sleep(wIntervalWait)

            'マイナス側 ow 18, dim 18 圧力スイッチング設定

            sendByteT(0) = 16
            ' In the command 16 reply for the minus side, byte 4 is a bit field. Bits 1-2 give the
            ' output port index (0 to 3) and bit 0 the output order. On the extended layout, bit 3
            ' turns order 1 into 2 and bits 4-5 give the extra-set index. For example, 0x0D gives
            ' port 2, order 2 and extra set 0.
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("マイナス側圧力スイッチング設定(1)が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            cmbOutputPortMinus.SelectedIndex = (sendByteR(4) And 6) >> 1    '010110 & 000110
            ' On firmware 1 to 13, bits 3 to 5 are not read. The order is just bit 0 (index 0 or
            ' 1) and the extra set is fixed at index 0.
            If gHWFirmwareNo > 0 And gHWFirmwareNo <= 13 Then
                cmbOnOutputOrderMinus.SelectedIndex = (sendByteR(4) And 1)
                cmbExSetMinus.SelectedIndex = 0
            Else
                '拡張用ファーム 32420.2.9 bit3 (&H8) が立っていれば 単発
                If (sendByteR(4) And 1) <> 0 Then
                    cmbOnOutputOrderMinus.SelectedIndex = 1 '行う
                    If (sendByteR(4) And 8) <> 0 Then
                        cmbOnOutputOrderMinus.SelectedIndex += 1    '行う (単発)
                    End If
                Else
                    cmbOnOutputOrderMinus.SelectedIndex = 0 '行わない (直後)
                End If
                '拡張用ファーム 32420.2.9 ここまで
                'ex set 2bit
                Dim wWork As UInteger = (sendByteR(4) And &H30) >> 4
                ' The 2-bit value (0 to 3) is clamped to the combo's last index when the combo has
                ' fewer items.
                If wWork > cmbExSetMinus.Items.Count - 1 Then
                    cmbExSetMinus.SelectedIndex = cmbExSetMinus.Items.Count - 1
                Else
                    cmbExSetMinus.SelectedIndex = wWork
                End If
            End If
            ' The percent in byte 1 is capped at 100 before it reaches the control. Byte 2 goes
            ' into the recognition count unchanged.
            If sendByteR(1) > 100 Then
                sendByteR(1) = 100  'それ以上は実質何をやっても動かない
            End If
            numOnPercentMinus.Value = sendByteR(1)

            numOnRecognitionCountMinus.Value = sendByteR(2)

            System.Threading.Thread.Sleep(wIntervalWait)

            'マイナス側 ow 22, dim 22 圧力スイッチング設定

            sendByteT(0) = 18
            ' Command 18 gives the on time in bytes 1-2 and the ignore time in bytes 3-4, both
            ' 16-bit big-endian. For example, 0x01 0xF4 is 500.
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("マイナス側圧力スイッチング設定(2)が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If
            'UInteger はじまり 2bytes
            numOnTimeMinus.Value = (CUInt(sendByteR(1)) << 8) + sendByteR(2)
            'UInteger 終わり 
            'UInteger はじまり 2bytes
            numIgnoreTimeMinus.Value = (CUInt(sendByteR(3)) << 8) + sendByteR(4)
            'UInteger 終わり 
            System.Threading.Thread.Sleep(wIntervalWait)


            'マイナス側 ow 38, dim 38 圧力スイッチング設定

            sendByteT(0) = 20
            ' In the command 20 reply, bit 1 of byte 1 gives the throttle-use index and bit 0 the
            ' direction index. Byte 2 is a percent capped at 100.
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("マイナス側圧力スイッチング設定(3)が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            cmbUseThrottleFlagMinus.SelectedIndex = (sendByteR(1) >> 1) And 1
            cmbThrottleDirectionMinus.SelectedIndex = (sendByteR(1)) And 1
            If sendByteR(2) > 100 Then
                sendByteR(2) = 100 '　それ以上は上記のように実質何をやっても動かない
            End If
            numThrottlePercentMinus.Value = sendByteR(2)
            System.Threading.Thread.Sleep(wIntervalWait)

            'プラス側 ow 42, dim 20 圧力スイッチング設定
            sendByteT(0) = 32
            ' Commands 32, 34 and 36 repeat the layouts of 16, 18 and 20 for the plus side,
            ' including the same firmware split for byte 4.
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("プラス側圧力スイッチングの設定(1)が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            cmbOutputPortPlus.SelectedIndex = (sendByteR(4) And 6) >> 1    '010110 & 000110
            If gHWFirmwareNo > 0 And gHWFirmwareNo <= 13 Then
                cmbOnOutputOrderPlus.SelectedIndex = (sendByteR(4) And 1)
                cmbExSetPlus.SelectedIndex = 0
            Else
                '拡張用ファーム 32420.2.9 bit3 (&H8) が立っていれば 単発
                If (sendByteR(4) And 1) <> 0 Then
                    cmbOnOutputOrderPlus.SelectedIndex = 1 '行う
                    If (sendByteR(4) And 8) <> 0 Then
                        cmbOnOutputOrderPlus.SelectedIndex += 1    '行う (単発)
                    End If
                Else
                    cmbOnOutputOrderPlus.SelectedIndex = 0 '行わない (直後)
                End If
                '拡張用ファーム 32420.2.9 ここまで
                'ex set 2bit
                Dim wWork As UInteger = (sendByteR(4) And &H30) >> 4
                If wWork > cmbExSetPlus.Items.Count - 1 Then
                    cmbExSetPlus.SelectedIndex = cmbExSetPlus.Items.Count - 1
                Else
                    cmbExSetPlus.SelectedIndex = wWork
                End If
            End If
            If sendByteR(1) > 100 Then
                sendByteR(1) = 100
            End If
            numOnPercentPlus.Value = sendByteR(1)
            numOnRecognitionCountPlus.Value = sendByteR(2)
            System.Threading.Thread.Sleep(wIntervalWait)

            'プラス側 ow 46, dim 20 圧力スイッチング設定

            sendByteT(0) = 34
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("プラス側圧力スイッチングの設定(2)が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            'UInteger はじまり 2 bytes
            numOnTimePlus.Value = (CUInt(sendByteR(1)) << 8) + sendByteR(2)
            'UInteger 終わり 2bytes
            numIgnoreTimePlus.Value = (CUInt(sendByteR(3)) << 8) + sendByteR(4)
            'UInteger 終わり 2bytes
            System.Threading.Thread.Sleep(wIntervalWait)

            'プラス側 ow 58, dim 58 圧力スイッチングの設定(3)

            sendByteT(0) = 36
            If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                MessageBox.Show("プラス側圧力スイッチングの設定(3)が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                iNowError = True
            End If

            cmbUseThrottleFlagPlus.SelectedIndex = (sendByteR(1) >> 1) And 1
            cmbThrottleDirectionPlus.SelectedIndex = (sendByteR(1)) And 1
            If sendByteR(2) > 100 Then
                sendByteR(2) = 100
            End If
            numThrottlePercentPlus.Value = sendByteR(2)
            System.Threading.Thread.Sleep(wIntervalWait)


            '拡張用ファームのみ
            If gHWFirmwareNo >= 14 Then
                'マイナス側 ow 26, dim 26 拡張ON時間

                sendByteT(0) = 22
                ' Only for firmware 14 and up: commands 22 and 38 return the two extended on times
                ' for each side as pairs of 16-bit big-endian values.
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("マイナス側拡張1または2のON時間が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If

                numOnTimeEx1Minus.Value = (CLng(sendByteR(1)) << 8) + CLng(sendByteR(2))

                numOnTimeEx2Minus.Value = (CLng(sendByteR(3)) << 8) + CLng(sendByteR(4))

                System.Threading.Thread.Sleep(wIntervalWait)

                'プラス側 ow 61, dim 61 拡張ON時間

                sendByteT(0) = 38
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("プラス側拡張1または2のON時間が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If

                numOnTimeEx1Plus.Value = (CLng(sendByteR(1)) << 8) + CLng(sendByteR(2))
                numOnTimeEx2Plus.Value = (CLng(sendByteR(3)) << 8) + CLng(sendByteR(4))

                System.Threading.Thread.Sleep(wIntervalWait)

                'マイナス側1 ow 41, dim 41 拡張作動電圧
                'マイナス側2 ow 43, dim 43 拡張作動電圧
                'プラス側1 ow 45, dim 45 拡張作動電圧
                'プラス側2 ow 47, dim 47 拡張作動電圧

                sendByteT(0) = 80
                ' Commands 80, 82, 96 and 98 each return a lower and upper voltage for one
                ' extended output. The lower value is capped at 4999 and the upper at 5000, and
                ' the upper is raised to lower + 1 when it is not above the lower. So lower 4000
                ' with upper 3000 becomes 4000 and 4001, and the pair always ends with max above
                ' min.
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("マイナス側拡張1作動電圧下限または上限が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If
                wGetU16Value = CUShort((CLng(sendByteR(1)) << 8) + CLng(sendByteR(2)))
                If wGetU16Value >= 5000 Then
                    wGetU16Value = 4999
                End If
                numOnVoltMinEx1Minus.Value = wGetU16Value
                wGetMaxU16Value = CUShort((CLng(sendByteR(3)) << 8) + CLng(sendByteR(4)))
                If wGetMaxU16Value >= 5000 Then
                    wGetMaxU16Value = 5000
                End If
                If wGetMaxU16Value <= wGetU16Value Then
                    wGetMaxU16Value = wGetU16Value + 1
                End If
                numOnVoltMaxEx1Minus.Value = wGetMaxU16Value

                System.Threading.Thread.Sleep(wIntervalWait)

                sendByteT(0) = 82
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("マイナス側拡張2作動電圧下限または上限が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If
                wGetU16Value = CUShort((CLng(sendByteR(1)) << 8) + CLng(sendByteR(2)))
                If wGetU16Value >= 5000 Then
                    wGetU16Value = 4999
                End If
                numOnVoltMinEx2Minus.Value = wGetU16Value
                wGetMaxU16Value = CUShort((CLng(sendByteR(3)) << 8) + CLng(sendByteR(4)))
                If wGetMaxU16Value >= 5000 Then
                    wGetMaxU16Value = 5000
                End If
                If wGetMaxU16Value <= wGetU16Value Then
                    wGetMaxU16Value = wGetU16Value + 1
                End If
                numOnVoltMaxEx2Minus.Value = wGetMaxU16Value
                System.Threading.Thread.Sleep(wIntervalWait)

                sendByteT(0) = 96
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("プラス側拡張1作動電圧下限または上限が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If
                wGetU16Value = CUShort((CLng(sendByteR(1)) << 8) + CLng(sendByteR(2)))
                If wGetU16Value >= 5000 Then
                    wGetU16Value = 4999
                End If
                numOnVoltMinEx1Plus.Value = wGetU16Value
                wGetMaxU16Value = CUShort((CLng(sendByteR(3)) << 8) + CLng(sendByteR(4)))
                If wGetMaxU16Value >= 5000 Then
                    wGetMaxU16Value = 5000
                End If
                If wGetMaxU16Value <= wGetU16Value Then
                    wGetMaxU16Value = wGetU16Value + 1
                End If
                numOnVoltMaxEx1Plus.Value = wGetMaxU16Value
                System.Threading.Thread.Sleep(wIntervalWait)

                sendByteT(0) = 98
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("プラス側拡張2作動電圧下限または上限が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If
                wGetU16Value = CUShort((CLng(sendByteR(1)) << 8) + CLng(sendByteR(2)))
                If wGetU16Value >= 5000 Then
                    wGetU16Value = 4999
                End If
                numOnVoltMinEx2Plus.Value = wGetU16Value
                wGetMaxU16Value = CUShort((CLng(sendByteR(3)) << 8) + CLng(sendByteR(4)))
                If wGetMaxU16Value >= 5000 Then
                    wGetMaxU16Value = 5000
                End If
                If wGetMaxU16Value <= wGetU16Value Then
                    wGetMaxU16Value = wGetU16Value + 1
                End If
                numOnVoltMaxEx2Plus.Value = wGetMaxU16Value

                System.Threading.Thread.Sleep(wIntervalWait)

            End If

            '' 61651.3.23 ここから 3.25 移動

            '
            If gHWFirmwareNo >= 15 Then
                ' Only for firmware 15 and up: a zero in byte 1 of the command 54 reply selects
                ' index 0, and any other value selects index 1.
                sendByteT(0) = 54
                If TransmitAndReceiveComPort(sendByteT, sendByteR, 5) < 0 Then

                    MessageBox.Show("アナログ出力反転が正しく読み込めませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    iNowError = True
                End If

                If sendByteR(1) = 0 Then
                    cmbAnalogOutputInverted.SelectedIndex = 0
                Else
                    cmbAnalogOutputInverted.SelectedIndex = 1
                End If
                System.Threading.Thread.Sleep(wIntervalWait)
            End If

            '' ここまで

        Catch ex As Exception    '33225.3.13
            ' Shows byte 0 of whatever reply is in the buffer, in hex, then opens the form for
            ' editing and closes the port. This path does not change the save menus, the form
            ' title or gChangedValueFlag.
            MessageBox.Show("異常な値が検出されました(0x" & sendByteR(0).ToString("X") & ")。再書き込みしてください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            iNowError = True    'エラーとする

            EnableAllItems()    '最後に再設定するだろう 33442.4.11
            書込WToolStripMenuItem.Enabled = True    '33442.4.11

            SerialPort1.Close()    '33442.4.11
            gNeedCheckChangingValueFlag = True   '読込終了
            Return -3
        End Try

        ' The success dialog appears only when every exchange succeeded, since each failure
        ' already showed its own dialog.
        If iNowError = False Then
            MessageBox.Show("設定値を読み込みました", "読込", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


        '33442.4.11 Form タイトルに設定ファイル名表示
        EnableAllItems()    'まず無効化していたコントロールを再度有効化
        ' The port is left closed after a load.
        SerialPort1.Close()   'データ更新だけ

        上書き保存SToolStripMenuItem.Enabled = True    '33442.4.11
        名前をつけて保存AToolStripMenuItem.Enabled = True  '33442.4.11

        書込WToolStripMenuItem.Enabled = True
        内部値確認ToolStripMenuItem.Enabled = True    '33442.4.11

        gNeedCheckChangingValueFlag = True   '読込終了
        gChangedValueFlag = False    'EnableAllItems に True がある
        SetFormTitle()    '33442.4.12
        ' 1 means every read was attempted and decoded without an exception, even if some
        ' exchanges failed and were reported.
        Return 1


    End Function

#End Region

#Region "COMポート自動判定"

    ''' <summary>
    ''' FlatsifterからのCOMポートを自動検出する
    ''' </summary>
    ''' <param name="isMessageNeed">Trueならエラーメッセージダイアログを出す</param>
    ''' <returns>1 なら成功、負の値ならエラー。見つかったポートは 32796.2.9 から gComPort に保存</returns>
    ''' <remarks></remarks>
    Public Function AutoOpeningComPort(ByVal isMessageNeed As Boolean) As Integer

        ' Probe packet: byte 0 is 2, byte 1 becomes gUSBResetMode and byte 5 their sum. That sum
        ' is the checksum because bytes 2-4 are zero; for example, mode 1 sends 2 1 0 0 0 3.
        Dim sendByteT() As Byte = {2, 0, 0, 0, 0, 2}    '送信コマンド用 6byte
        Dim iWork As Integer = 0    '合計用
        Dim sendByteR(100) As Byte    '返信コマンド用
        Dim wComPortNames() As String
        ' Holds the port under test. After Exit For it still names the matched port, which becomes
        ' gComPort.
        Dim comPort As String = ""  ' 32522.2.18
        ' Becomes True once a reply passes the echo and checksum check.
        Dim isHWFirmwareNo As Boolean = False

        '起動時にアクセスを試みる
        '

        'すでに開いているとの Exception 対策

        If SerialPort1.IsConnected Then
            ' Closed first so that Open below is not attempted on a port that is already open.
            SerialPort1.Close()
        End If

        wComPortNames = ZylSoft.Serial.SerialPort.GetExistingCommPortNames   'ポート名一覧

        ' A missing port list returns -1. An empty list skips the loop and returns -2.
        If wComPortNames Is Nothing Then
            If isMessageNeed Then
                MessageBox.Show("通信ポートが見つかりません。FlatshifterのLEDが点灯/点滅していることを確認し、USBケーブルを接続(または抜き差し)してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            SerialPort1.Close()
            Return -1
        End If

        'アクセス試行開始
        For Each comPort In wComPortNames

            If comPort Is Nothing Then
                Continue For
            End If
            ' A port tried before that held no unit is closed, so this one is opened in its place.
            SerialPort1.Close()
            SerialPort1.Port = ZylSoft.Serial.SerialPort.StringToSerialCommPort(comPort)

            Try
                'COM オープン中 例外時に閉じる
                System.Threading.Thread.Sleep(10)
                ' Open can throw for a busy or missing port. The Catch then moves on to the next
                ' name.
                SerialPort1.Open()

                ' Stale bytes are discarded so ReadBuffer sees only this probe's reply. The 40 ms
                ' sleeps give the unit time before the send and before the read.
                SerialPort1.ClearInputBuffer()
                SerialPort1.ClearOutputBuffer()
                System.Threading.Thread.Sleep(40)

                sendByteT(1) = gUSBResetMode    '32929.2.26
                sendByteT(5) = gUSBResetMode + sendByteT(0) 'USBオープンしてからでないとダメ
                SerialPort1.SendByteArray(sendByteT)

                System.Threading.Thread.Sleep(40)
                ' ReadBuffer takes whatever has arrived. Anything other than exactly six bytes
                ' moves the scan to the next port.
                sendByteR = SerialPort1.ReadBuffer

                If sendByteR Is Nothing OrElse sendByteR.Length <> 6 Then
                    Continue For
                End If


                iWork = 0
                Dim curByteNo As Integer
                For curByteNo = 0 To 5 - 1
                    iWork += sendByteR(curByteNo)
                Next
                ' A unit answers with the command plus 128 in byte 0 (130 for this probe), and
                ' byte 5 must equal the low 8 bits of the sum of bytes 0-4. Bytes 3-4 hold the
                ' big-endian firmware number, so 0 and 15 give 15. The matched port stays open for
                ' the caller.
                If sendByteR(0) = sendByteT(0) + 128 AndAlso (iWork And 255) = sendByteR(5) Then
                    '送ったコマンドIDが先頭 1 byte に +128 されて返信される
                    '先頭 5 byte の合計が終端の 1 byte に入っている

                    isHWFirmwareNo = True
                    gHWFirmwareNo = (CUInt(sendByteR(3)) << 8) + sendByteR(4)
                    gFirmwareStr = gHWFirmwareNo.ToString   '32796.2.9
                    Exit For    '発見
                End If


            Catch ex As Exception   '32529.4.1
                'COMオープン失敗時
                'COM の他にリセットの揺り返しが来る可能性あり
                Continue For
            End Try

        Next

        ' On failure the port is closed and gComPort is emptied. On success gComPort takes the
        ' matched name and the port is left open.
        If isHWFirmwareNo = False Then
            SerialPort1.Close()
            If isMessageNeed Then
                MessageBox.Show("通信できません。FlatshifterのLEDが点灯/点滅していることを確認し、USBケーブルを接続(または抜き差し)してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            gComPort = ""   '32796.2.9
            Return -2
        Else
            gComPort = comPort
        End If

        Return 1

    End Function

    ''' <summary>
    ''' フォームからフォーカスが離れたら USB ポートを閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Leave

        ' Any open connection is closed when focus leaves the form.
        SerialPort1.Close()

    End Sub

#End Region

#Region "COMポート通信共通部分"

    ''' <summary>
    ''' 送信→受信をTryCount回繰り返す
    ''' </summary>
    ''' <param name="bTransmitCommand">bytes []</param>
    ''' <param name="bReceiveCommand">bytes []</param>
    ''' <param name="tryCount">繰り返し回数 0なら1</param>
    ''' <returns>成功なら試行回数(1以上)、通信エラーなら負の値</returns>
    ''' <remarks>tryCount が 0 なら 1</remarks>
    Public Function TransmitAndReceiveComPort(ByVal bTransmitCommand() As Byte, ByRef bReceiveCommand() As Byte, ByVal tryCount As Integer) As Integer

        Dim CheckSum As Integer = 0
        Dim bRevCommand(100) As Byte
        Dim iLoopI As Integer
        Dim iLoopJ As Integer
        Dim retCode As Integer
        Dim retTryCount As Integer = 0  '成功したループNo

        ' The checksum is the low 8 bits of the sum of bytes 0-4 and is written into byte 5 of the
        ' caller's own array. Both arrays therefore need at least six elements.
        For iLoopI = 0 To 4
            CheckSum += bTransmitCommand(iLoopI)
        Next

        bTransmitCommand(5) = CByte(CheckSum And 255)

        ' A zero or negative tryCount still makes one attempt.
        If tryCount < 1 Then
            tryCount = 1
        End If
        For iLoopI = 1 To tryCount
            ' retCode starts at 0, so only a retry after a failed attempt waits 40 ms first.
            If retCode < 0 Then

                ' 受信なし等なら状態確認のため少し遅延し再トライ (31999.2.18)

                System.Threading.Thread.Sleep(40)
            End If
            retCode = 0
            Try
                ' Both buffers are cleared before each send, so bytes left over from an earlier
                ' attempt are not read as this reply.
                SerialPort1.ClearInputBuffer()  '読んだつもりでも残
                SerialPort1.ClearOutputBuffer()

                SerialPort1.SendByteArray(bTransmitCommand, 6)
                ' Asks for exactly six bytes, with 500 as the second argument. A throw from either
                ' the send or the read is recorded as -2.
                bRevCommand = SerialPort1.ReadBytes(6, 500)
            Catch ex As Exception
                retCode = -2
                Continue For
            End Try
            If bRevCommand Is Nothing Then
                retCode = -1
                Continue For
            End If
            If bRevCommand.Length <> 6 Then

                retCode = -3
                Continue For
            End If

            ' チェックサムを確認

            CheckSum = 0
            For iLoopJ = 0 To 5 - 1
                CheckSum += bRevCommand(iLoopJ)
            Next
            ' The reply checksum follows the same rule as the send side.
            If (CheckSum And 255) <> bRevCommand(5) Then
                retCode = -4
                Continue For
            End If


            ' Only a verified reply is copied into bReceiveCommand, so after a failure it keeps
            ' its earlier contents.
            For iLoopJ = 0 To 5
                bReceiveCommand(iLoopJ) = bRevCommand(iLoopJ)
            Next

            retTryCount = iLoopI
            Exit For

        Next

        ' Returns the attempt number that got a 6-byte reply with a good checksum. Otherwise it
        ' returns the last error: -1 for no data, -2 for an exception, -3 for the wrong length, -4
        ' for a bad checksum.
        If retTryCount > 0 Then
            Return retTryCount
        Else
            Return retCode
        End If

    End Function

#End Region

#Region "スロットル初期化支援表示"

    ' スロットル初期化支援(33380.4.5 ~ 33383.4.16 ~ 33386.4.19)
    Private Sub btnThrottleSettingSupport_Click(ByVal sender As Object, _
  ByVal e As System.EventArgs) Handles btnThrottleSettingSupport.Click
        ' The dialog object is created first, so both exit paths dispose it.
        Dim objThrottleSettingSupport As New InitThrottle

        ' The dialog is shown only after a unit answers the probe. The found port stays open while
        ' the dialog runs and is closed afterwards.
        If AutoOpeningComPort(True) < 0 Then
            ' LED が正常なら見つかるはず
            ' 接続できるか
            objThrottleSettingSupport.Dispose()
            Exit Sub

        End If

        objThrottleSettingSupport.ShowDialog()  'モーダル表示

        ' Results are applied only on OK. The labels' text must convert with CLng, or the handler
        ' throws.
        If objThrottleSettingSupport.DialogResult = DialogResult.OK Then

            ' minmv から順に numThrottleMinMV の有効範囲外だと起動時に自動設定されたりして収拾がつかない
            ' 結果を使用
            numThrottleMinMV.Value = 0
            ' Both controls are set to 0 and 5000 before the results are written. This means the
            ' new minimum is written while the maximum is still 5000, and the new maximum is
            ' written after it.
            numThrottleMaxMV.Value = 5000

            numThrottleMinMV.Value = CLng(objThrottleSettingSupport.lblThrottleMinMV.Text)
            numThrottleMaxMV.Value = CLng(objThrottleSettingSupport.lblThrottleMaxMV.Text)


        End If

        SerialPort1.Close()

        objThrottleSettingSupport.Dispose() '33383.4.16 追加

    End Sub


#End Region

#Region "On時に出力する設定"


    ''' <summary>
    ''' On firmware 1 to 13, index 2 is refused and the combo is put back to the last accepted
    ''' index. That assignment raises this event again, and the second pass takes the Else branch
    ''' unless the stored index was itself 2. Firmware 0 allows index 2.
    ''' </summary>
    Private Sub cmbOnOutputOrderMinus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOnOutputOrderMinus.SelectedIndexChanged

        ' 32420.2.9 Firmware 14以降で利用可能以外はロールバック
        If gHWFirmwareNo > 0 And gHWFirmwareNo <= 13 And cmbOnOutputOrderMinus.SelectedIndex = 2 Then
            MessageBox.Show("[行う (単発)] は Firmware 14 以降で設定できます(現在 " & gHWFirmwareNo.ToString & ")。必要な方は発売元にバージョンアップを依頼してください", "選択不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbOnOutputOrderMinus.SelectedIndex = gLastcmbOnOutputOrderMinus
        Else
            gLastcmbOnOutputOrderMinus = cmbOnOutputOrderMinus.SelectedIndex    '32479.2.26
        End If
        ShowOutputSettingsMinus()

    End Sub

    ''' <summary>
    ''' Same rule as the minus side, applied to the plus side with its own remembered index.
    ''' </summary>
    Private Sub cmbOnOutputOrderPlus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOnOutputOrderPlus.SelectedIndexChanged

        ' 32420.2.9 Firmware 14以降で利用可能以外はロールバック
        If gHWFirmwareNo > 0 And gHWFirmwareNo <= 13 And cmbOnOutputOrderPlus.SelectedIndex = 2 Then
            MessageBox.Show("[行う (単発)] は Firmware 14 以降で設定できます(現在 " & gHWFirmwareNo.ToString & ")。必要な方は発売元にバージョンアップを依頼してください", "選択不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbOnOutputOrderPlus.SelectedIndex = gLastcmbOnOutputOrderPlus
        Else
            gLastcmbOnOutputOrderPlus = cmbOnOutputOrderPlus.SelectedIndex
        End If
        ShowOutputSettingsPlus()

    End Sub

#End Region

End Class
