' Reads and writes a fixed 200-byte settings file and maps its bytes onto the form's controls,
' with menu handlers for opening a file, talking to the device and closing. LoadConfig checks the
' header and unpacks big-endian multi-byte fields into controls. SaveConfig packs the same
' controls back into the same offsets, adds the header bytes and a checksum byte, and writes the
' result to gFileName. gFileName is shared by open, load, save and the title. gChangedValueFlag
' tracks unsaved edits: load and save clear it, SetFormTitle shows it and the Closing handler asks
' about it.
Imports System.Management


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Public Function LoadConfig() As Integer

        ' Held False while controls are filled from the file; each return path below sets it back
        ' to True.
        gNeedCheckChangingValueFlag = False

        Dim maBinaryArray As Byte()
        Try
            ' A missing or unreadable file shows the exception text and returns -1 without
            ' touching any control.
            maBinaryArray = System.IO.File.ReadAllBytes(gFileName)  ' Use IO.File
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            gNeedCheckChangingValueFlag = True
            Return -1
        End Try

        ' Only the length and bytes 0, 1 and 3 are compared; byte 2, byte 4 and the sum byte 199
        ' are not consulted when loading.
        If maBinaryArray.Length = 200 AndAlso maBinaryArray(0) = Asc("C") AndAlso maBinaryArray(1) = Asc("S") AndAlso maBinaryArray(3) = PRODUCT Then
            ' ヘッダー一致
            ' メモリ・アドレスは"設定書"と一致

            Try
                '======================================================================

                '圧力センサー
                numPressureNutoralAD.Value = (CLng(maBinaryArray(5)) << 16) + (CLng(maBinaryArray(6)) << 8) + CLng(maBinaryArray(7))
                ' 24-bit fields are big-endian; bytes 0x01,0x02,0x03 give 65536+512+3 = 66051. A
                ' value outside a control's Minimum..Maximum throws and lands in the Catch below,
                ' and controls set before it keep their new values.
                numPressureWidthAD.Value = (CLng(maBinaryArray(8)) << 16) + (CLng(maBinaryArray(9)) << 8) + CLng(maBinaryArray(10))
                ' 16-bit big-endian, bytes 11-12: 0x01,0xF4 gives 256+244 = 500.
                numThrottleMinMV.Value = (CLng(maBinaryArray(11)) << 8) + CLng(maBinaryArray(12))
                numThrottleMaxMV.Value = (CLng(maBinaryArray(13)) << 8) + CLng(maBinaryArray(14))

                'その他スイッチ設定
                cmbButtonFunctionLearning.SelectedIndex = (maBinaryArray(15) And &H2) >> 1
                ' Only bit 0 of byte 16 is used, so the upper bits are ignored.
                cmbAnalogOutputInverted.SelectedIndex = maBinaryArray(16) And &H1  'Add rev1.1
                ' Byte 15 holds two flags: bit 1 is the learning index read above and bit 0 is the
                ' power index, so a byte of 2 gives learning 1 and power 0.
                cmbButtonFunctionPower.SelectedIndex = (maBinaryArray(15) And &H1)

                ' Load Minus settings
                cmbOutputPortMinus.SelectedIndex = maBinaryArray(30)
                ' The Minus block is bytes 30-45. Single-byte fields are copied as they are, and a
                ' combo index at or beyond the item count throws and aborts the load.
                numOnPercentMinus.Value = maBinaryArray(31)
                numOnRecognitionCountMinus.Value = maBinaryArray(32)
                cmbOnOutputOrderMinus.SelectedIndex = maBinaryArray(33)
                ' Times are 16-bit big-endian counts in 0.1 s units; 0x00,0x0F gives 15, which is
                ' 1.5 s.
                numOnTimeMinus.Value = (CLng(maBinaryArray(34)) << 8) + CLng(maBinaryArray(35))  '0.1s
                numIgnoreTimeMinus.Value = (CLng(maBinaryArray(36)) << 8) + CLng(maBinaryArray(37))  '0.1s
                cmbUseThrottleFlagMinus.SelectedIndex = maBinaryArray(38)
                numThrottlePercentMinus.Value = maBinaryArray(39)
                cmbThrottleDirectionMinus.SelectedIndex = maBinaryArray(40)
                cmbExSetMinus.SelectedIndex = maBinaryArray(41)
                numOnTimeEx1Minus.Value = (CLng(maBinaryArray(42)) << 8) + CLng(maBinaryArray(43))  '0.1s
                numOnTimeEx2Minus.Value = (CLng(maBinaryArray(44)) << 8) + CLng(maBinaryArray(45))  '0.1s

                ' Load Plus settings
                Const offsetPlus As Integer = 30  '= +30

                ' The Plus block repeats the Minus layout 30 bytes higher, in bytes 60-75.
                cmbOutputPortPlus.SelectedIndex = maBinaryArray(offsetPlus + 30) '60
                numOnPercentPlus.Value = maBinaryArray(offsetPlus + 31)  '61
                numOnRecognitionCountPlus.Value = maBinaryArray(offsetPlus + 32) '62
                cmbOnOutputOrderPlus.SelectedIndex = maBinaryArray(offsetPlus + 33) '63
                numOnTimePlus.Value = (CLng(maBinaryArray(offsetPlus + 34)) << 8) + CLng(maBinaryArray(offsetPlus + 35))  '64-65  '0.1s
                numIgnoreTimePlus.Value = (CLng(maBinaryArray(offsetPlus + 36)) << 8) + CLng(maBinaryArray(offsetPlus + 37))  '66-67 '0.1s
                cmbUseThrottleFlagPlus.SelectedIndex = maBinaryArray(offsetPlus + 38) '68
                numThrottlePercentPlus.Value = maBinaryArray(offsetPlus + 39)  '69
                cmbThrottleDirectionPlus.SelectedIndex = maBinaryArray(offsetPlus + 40) '70
                cmbExSetPlus.SelectedIndex = maBinaryArray(offsetPlus + 41) '71
                numOnTimeEx1Plus.Value = (CLng(maBinaryArray(offsetPlus + 42)) << 8) + CLng(maBinaryArray(offsetPlus + 43))  '0.1s '72-73
                numOnTimeEx2Plus.Value = (CLng(maBinaryArray(offsetPlus + 44)) << 8) + CLng(maBinaryArray(offsetPlus + 45))  '0.1s '74-75


                ' Load 8bit mode extension settings
                numOnVoltMinEx1Minus.Value = (CLng(maBinaryArray(90)) << 8) + CLng(maBinaryArray(91))
                ' Minus voltage pairs are in bytes 90-97. Setting Min first makes the handlers
                ' below raise Max.Minimum to Min+1, so a stored Max of 100 with Min 100 throws
                ' here.
                numOnVoltMaxEx1Minus.Value = (CLng(maBinaryArray(92)) << 8) + CLng(maBinaryArray(93))
                numOnVoltMinEx2Minus.Value = (CLng(maBinaryArray(94)) << 8) + CLng(maBinaryArray(95))
                numOnVoltMaxEx2Minus.Value = (CLng(maBinaryArray(96)) << 8) + CLng(maBinaryArray(97))
                ' Plus voltage pairs use the same layout 20 bytes higher, in bytes 110-117.
                numOnVoltMinEx1Plus.Value = (CLng(maBinaryArray(90 + 20)) << 8) + CLng(maBinaryArray(91 + 20))
                numOnVoltMaxEx1Plus.Value = (CLng(maBinaryArray(92 + 20)) << 8) + CLng(maBinaryArray(93 + 20))
                numOnVoltMinEx2Plus.Value = (CLng(maBinaryArray(94 + 20)) << 8) + CLng(maBinaryArray(95 + 20))
                numOnVoltMaxEx2Plus.Value = (CLng(maBinaryArray(96 + 20)) << 8) + CLng(maBinaryArray(97 + 20))

            Catch ex As Exception
                ' Any exception while unpacking, usually a value out of a control's range, stops
                ' the load with -1.
                MessageBox.Show("設定ファイル異常のため読み込みを中断しました", _
                                "ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                gNeedCheckChangingValueFlag = True
                Return -1
            End Try


        Else
            ' ヘッダー異常なのでデータ不明
            MessageBox.Show("本製品用の設定ファイルではありません", _
                            "ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' A header mismatch returns -2, so callers can tell it apart from read or range
            ' failures (-1).
            gNeedCheckChangingValueFlag = True
            Return -2

        End If

        '正常読込
        EnableAllItems()

        上書き保存SToolStripMenuItem.Enabled = True
        名前をつけて保存AToolStripMenuItem.Enabled = True
        書込WToolStripMenuItem.Enabled = True
        ' Restored only after all controls are filled. Clearing the changed flag next means the
        ' freshly loaded file counts as unmodified.
        gNeedCheckChangingValueFlag = True
        gChangedValueFlag = False
        gbAnalogOutput.Enabled = True
        ' Shows the new file name without the [更新] mark, because gChangedValueFlag was just
        ' cleared.
        SetFormTitle()

        ' Success is 1. The open handler only tests for a negative result.
        Return 1  '正常読込
    End Function

    Private Sub 設定を開くOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定を開くOToolStripMenuItem.Click
        ' The result is kept in the shared gFileDialogResult; only OK goes on to load.
        gFileDialogResult = OpenFileDialog1.ShowDialog()
        If gFileDialogResult = Windows.Forms.DialogResult.OK Then
            Dim lastFileName As String = gFileName
            gFileName = OpenFileDialog1.FileName
            ' Items are enabled before loading, so they stay enabled even if LoadConfig refuses
            ' the file.
            EnableAllItems()
            ' LoadConfig shows its own message on failure. A refused file does not become the file
            ' that 上書き保存 writes to.
            If LoadConfig() < 0 Then gFileName = lastFileName
        End If
    End Sub

    Private Sub 接続RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 接続RToolStripMenuItem.Click
        ReadAllParametersFromDevice()
    End Sub

    Private Sub 書込WToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書込WToolStripMenuItem.Click
        SendAllParametersToDevice()
    End Sub

    ''' <summary>
    ''' Unassigned bytes (17-29, 46-59, 76-89, 98-109, 118-198) stay zero. Returns 0 on success and
    ''' -1 on a write error, unlike LoadConfig's 1 for success.
    ''' </summary>
    Public Function SaveConfig() As Integer
        Dim i As Integer
        Dim aSum As Integer

        Dim aValue As Integer
        ' VB array bounds are inclusive, so this is 200 bytes, indices 0-199.
        Dim outputData(199) As Byte

        outputData(0) = Asc("C")
        outputData(1) = Asc("S")
        outputData(2) = 0         'Model
        outputData(3) = PRODUCT   'Product
        ' Byte 2 is always written as 0 and byte 4 as INTERNALVERSION; LoadConfig reads neither.
        outputData(4) = INTERNALVERSION   'Version

        '圧力センサー
        Dim aValueL As Long
        aValueL = numPressureNutoralAD.Value
        ' Splits into three big-endian bytes, so 66051 becomes 1, 2, 3; bits above 24 are masked
        ' off.
        outputData(5) = CByte(aValueL >> 16 And &HFF)
        outputData(6) = CByte(aValueL >> 8 And &HFF)
        outputData(7) = CByte(aValueL And &HFF)

        aValueL = numPressureWidthAD.Value
        outputData(8) = CByte(aValueL >> 16 And &HFF)
        outputData(9) = CByte(aValueL >> 8 And &HFF)
        outputData(10) = CByte(aValueL And &HFF)

        ' The And &HFF masks keep each CByte in range for any Integer value.
        aValue = CInt(numThrottleMinMV.Value)
        outputData(11) = CByte(aValue >> 8 And &HFF)
        outputData(12) = CByte(aValue And &HFF)
        aValue = CInt(numThrottleMaxMV.Value)
        outputData(13) = CByte(aValue >> 8 And &HFF)
        outputData(14) = CByte(aValue And &HFF)

        'その他スイッチ設定
        outputData(15) = CByte(((cmbButtonFunctionLearning.SelectedIndex And &H1) << 1) + (cmbButtonFunctionPower.SelectedIndex And &H1))
        ' Byte 15 packs learning into bit 1 and power into bit 0, so learning 1 and power 0 give
        ' 2. A SelectedIndex of -1 cannot convert to Byte and throws OverflowException before
        ' anything is written.
        outputData(16) = cmbAnalogOutputInverted.SelectedIndex

        ' Save Minus
        outputData(30) = CByte(cmbOutputPortMinus.SelectedIndex)
        ' CByte rounds the Decimal value and throws OverflowException above 255.
        outputData(31) = CByte(numOnPercentMinus.Value)
        outputData(32) = CByte(numOnRecognitionCountMinus.Value)
        outputData(33) = CByte(cmbOnOutputOrderMinus.SelectedIndex)
        aValue = CInt(numOnTimeMinus.Value)
        outputData(34) = CByte(aValue >> 8 And &HFF)
        outputData(35) = CByte(aValue And &HFF)
        aValue = CInt(numIgnoreTimeMinus.Value)
        outputData(36) = CByte(aValue >> 8 And &HFF)
        outputData(37) = CByte(aValue And &HFF)
        outputData(38) = CByte(cmbUseThrottleFlagMinus.SelectedIndex)
        outputData(39) = CByte(numThrottlePercentMinus.Value)
        outputData(40) = CByte(cmbThrottleDirectionMinus.SelectedIndex)
        outputData(41) = CByte(cmbExSetMinus.SelectedIndex)
        aValue = CInt(numOnTimeEx1Minus.Value)
        outputData(42) = CByte(aValue >> 8 And &HFF)
        outputData(43) = CByte(aValue And &HFF)
        aValue = CInt(numOnTimeEx2Minus.Value)
        outputData(44) = CByte(aValue >> 8 And &HFF)
        outputData(45) = CByte(aValue And &HFF)


        ' Save Plus
        Const offsetPlus As Integer = 30  '= +30

        ' Mirrors the Minus writes 30 bytes higher, matching LoadConfig's offsetPlus.
        outputData(30 + offsetPlus) = CByte(cmbOutputPortPlus.SelectedIndex)
        outputData(31 + offsetPlus) = CByte(numOnPercentPlus.Value)
        outputData(32 + offsetPlus) = CByte(numOnRecognitionCountPlus.Value)
        outputData(33 + offsetPlus) = CByte(cmbOnOutputOrderPlus.SelectedIndex)
        aValue = CInt(numOnTimePlus.Value)
        outputData(34 + offsetPlus) = CByte(aValue >> 8 And &HFF)
        outputData(35 + offsetPlus) = CByte(aValue And &HFF)
        aValue = CInt(numIgnoreTimePlus.Value)
        outputData(36 + offsetPlus) = CByte(aValue >> 8 And &HFF)
        outputData(37 + offsetPlus) = CByte(aValue And &HFF)
        outputData(38 + offsetPlus) = CByte(cmbUseThrottleFlagPlus.SelectedIndex)
        outputData(39 + offsetPlus) = CByte(numThrottlePercentPlus.Value)
        outputData(40 + offsetPlus) = CByte(cmbThrottleDirectionPlus.SelectedIndex)
        outputData(41 + offsetPlus) = CByte(cmbExSetPlus.SelectedIndex)
        aValue = CInt(numOnTimeEx1Plus.Value)
        outputData(42 + offsetPlus) = CByte(aValue >> 8 And &HFF)
        outputData(43 + offsetPlus) = CByte(aValue And &HFF)
        aValue = CInt(numOnTimeEx2Plus.Value)
        outputData(44 + offsetPlus) = CByte(aValue >> 8 And &HFF)
        outputData(45 + offsetPlus) = CByte(aValue And &HFF)


        '==8bit mode data==============================
        aValue = CInt(numOnVoltMinEx1Minus.Value)
        ' Minus voltage pairs go to bytes 90-97, high byte first.
        outputData(90) = CByte(aValue >> 8 And &HFF)
        outputData(91) = CByte(aValue And &HFF)
        aValue = CInt(numOnVoltMaxEx1Minus.Value)
        outputData(92) = CByte(aValue >> 8 And &HFF)
        outputData(93) = CByte(aValue And &HFF)
        aValue = CInt(numOnVoltMinEx2Minus.Value)
        outputData(94) = CByte(aValue >> 8 And &HFF)
        outputData(95) = CByte(aValue And &HFF)
        aValue = CInt(numOnVoltMaxEx2Minus.Value)
        outputData(96) = CByte(aValue >> 8 And &HFF)
        outputData(97) = CByte(aValue And &HFF)

        '20bytesオフセット
        aValue = CInt(numOnVoltMinEx1Plus.Value)
        ' Plus voltage pairs go to bytes 110-117.
        outputData(90 + 20) = CByte(aValue >> 8 And &HFF)
        outputData(91 + 20) = CByte(aValue And &HFF)
        aValue = CInt(numOnVoltMaxEx1Plus.Value)
        outputData(92 + 20) = CByte(aValue >> 8 And &HFF)
        outputData(93 + 20) = CByte(aValue And &HFF)
        aValue = CInt(numOnVoltMinEx2Plus.Value)
        outputData(94 + 20) = CByte(aValue >> 8 And &HFF)
        outputData(95 + 20) = CByte(aValue And &HFF)
        aValue = CInt(numOnVoltMaxEx2Plus.Value)
        outputData(96 + 20) = CByte(aValue >> 8 And &HFF)
        outputData(97 + 20) = CByte(aValue And &HFF)
        '====8bit mode data end=================================

        aSum = 0
        ' Sums bytes 0-198 in an Integer (at most 199*255 = 50745) and keeps the low 8 bits, so a
        ' sum of 0x1234 stores 0x34.
        For i = 0 To 198  '0からSumの１つ前までを合計する
            aSum += outputData(i)
        Next
        'checksum
        outputData(199) = CByte(aSum And &HFF)

        Try
            ' Replaces the whole file. Only on success are the changed flag and the title reset;
            ' after a failure the flag stays set.
            System.IO.File.WriteAllBytes(gFileName, outputData)  ' IO.File.Write----がTryの中に必要・・ファイルパス、内容の順です。    
            gChangedValueFlag = False
            SetFormTitle()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1  'エラーの時は最終動作前にエラーリターン
        End Try

        Return 0
    End Function

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' gChangedValueFlag is cleared by LoadConfig and SaveConfig in this file. When it is set,
        ' choosing Cancel keeps the form open.
        If gChangedValueFlag Then
            Dim response As DialogResult
            response = MessageBox.Show("変更が装置に書き込まれていません。このまま終了しますか?", "未書込", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            If response = DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub


    Private Sub 内部値確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内部値確認ToolStripMenuItem.Click
        Dim aDlgChk As New CheckRunning
        Dim aOpenResult As Integer

        ' A negative result means the port did not open, so no dialog is shown.
        aOpenResult = AutoOpeningComPort(True)
        If aOpenResult < 0 Then Exit Sub
        ' The dialog is modal; the port is closed only after it returns and is disposed.
        Call aDlgChk.ShowDialog()
        Call aDlgChk.Dispose()
        Call SerialPort1.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Bounds are inclusive: six send bytes (0-5) with 0-4 filled, and 101 receive bytes.
        Dim vcom_send(5) As Byte
        Dim vcom_recv(100) As Byte

        If AutoOpeningComPort(True) < 0 Then Return

        '送信データ組立
        vcom_send(0) = &H99  'reserved
        vcom_send(1) = &H0
        vcom_send(2) = &H0
        vcom_send(3) = &H0  'sum(計算省略)
        vcom_send(4) = &H0

        ' A negative result is reported; the port stays as AutoOpeningComPort left it.
        If TransmitAndReceiveComPort(vcom_send, vcom_recv, 5) < 0 Then
            MessageBox.Show("テストデータ送信できませんでした", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    ''' <summary>
    ''' The title is built from scratch each time: file settings.bin with unsaved edits gives
    ''' "Flatshifter Connector - settings.bin [更新]".
    ''' </summary>
    Private Sub SetFormTitle()
        Dim aFormTitle As String
        aFormTitle = "Flatshifter Connector"

        If Not gFileName Is Nothing Then
            aFormTitle += " - " + System.IO.Path.GetFileName(gFileName)
        End If
        If gChangedValueFlag Then
            aFormTitle += " [更新]"
        End If

        Text = aFormTitle

    End Sub

    ''' <summary>
    ''' The check applies only for firmware 1-13; 0 skips it. Resetting the index to 0 raises this
    ''' handler again, so ShowOutputSettingsMinus runs twice. It also fires while LoadConfig fills
    ''' the combo.
    ''' </summary>
    Private Sub cmbExSetMinus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExSetMinus.SelectedIndexChanged
        'Firmware14以上、拡張アリ
        If gHWFirmwareNo > 0 And gHWFirmwareNo <= 13 And cmbExSetMinus.SelectedIndex <> 0 Then
            MessageBox.Show("外部入力拡張は Firmware 14 以降で設定できます(現在 " & gHWFirmwareNo.ToString & ")。必要な方は発売元にバージョンアップを依頼してください", _
                "選択不可", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbExSetMinus.SelectedIndex = 0
        End If

        ShowOutputSettingsMinus()
    End Sub

    ''' <summary>
    ''' Same firmware gate as the Minus side, for the Plus combo.
    ''' </summary>
    Private Sub cmbExSetPlus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExSetPlus.SelectedIndexChanged
        'Firmware14以上、拡張アリ
        If gHWFirmwareNo > 0 And gHWFirmwareNo <= 13 And cmbExSetPlus.SelectedIndex <> 0 Then
            MessageBox.Show("外部入力拡張は Firmware 14 以降で設定できます(現在 " & gHWFirmwareNo.ToString & ")。必要な方は発売元にバージョンアップを依頼してください", _
                "選択不可", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbExSetPlus.SelectedIndex = 0
        End If

        ShowOutputSettingsPlus()

    End Sub

    ''' <summary>
    ''' Keeps Max above Min. If Max's Value is below the new Minimum, the control raises it, which
    ''' fires the Max handler in turn.
    ''' </summary>
    Private Sub numOnVoltMinEx1Minus_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOnVoltMinEx1Minus.ValueChanged
        numOnVoltMaxEx1Minus.Minimum = numOnVoltMinEx1Minus.Value + 1
    End Sub

    ''' <summary>
    ''' The counterpart check: Min stays at least 1 below Max.
    ''' </summary>
    Private Sub numOnVoltMaxEx1Minus_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOnVoltMaxEx1Minus.ValueChanged
        numOnVoltMinEx1Minus.Maximum = numOnVoltMaxEx1Minus.Value - 1
    End Sub

    ''' <summary>
    ''' Same Min/Max coupling for the Ex2 pair.
    ''' </summary>
    Private Sub numOnVoltMinEx2Minus_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOnVoltMinEx2Minus.ValueChanged
        numOnVoltMaxEx2Minus.Minimum = numOnVoltMinEx2Minus.Value + 1
    End Sub

    ''' <summary>
    ''' Counterpart for Ex2: Min stays at least 1 below Max.
    ''' </summary>
    Private Sub numOnVoltMaxEx2Minus_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOnVoltMaxEx2Minus.ValueChanged
        numOnVoltMinEx2Minus.Maximum = numOnVoltMaxEx2Minus.Value - 1
    End Sub

    ''' <summary>
    ''' Refreshes the Plus output display when its port changes, as the ExSet handler does.
    ''' </summary>
    Private Sub cmbOutputPortPlus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutputPortPlus.SelectedIndexChanged
        ShowOutputSettingsPlus()
    End Sub

    ''' <summary>
    ''' Refreshes the Minus output display when its port changes.
    ''' </summary>
    Private Sub cmbOutputPortMinus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutputPortMinus.SelectedIndexChanged
        ShowOutputSettingsMinus()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally, so it runs even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
