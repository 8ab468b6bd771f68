' This is a Windows Forms settings window for a serial device. On load it enlarges itself on OS
' major version 5, builds the title and fills in default selections. It then attaches one shared
' change handler to every NumericUpDown and ComboBox on the form, so any edit marks the settings
' as changed. Last, it reads the OS version through WMI to choose a USB reset mode. The pressure
' button opens the COM port, runs a calibration dialog, and copies the accepted results into two
' numeric fields.
Imports Microsoft.VisualBasic
Imports ZylSoft.Serial
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.ComponentModel

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Const PRODUCT As Integer = 20
    Private Const INTERNALVERSION As Integer = 2
    ''USBのリセットワーク値
    Public Const FIRST_WAIT_USB_RESET_FAST_MS As Integer = 500
    Public Const FIRST_WAIT_USB_RESET_SLOW_MS As Integer = 1000
    Public Const LOOP_WAIT_USB_RESET_MS As Integer = 100
    Public Const LOOP_WAIT_USB_RESET_COUNT As Integer = 10

    Private gPortList() As String
    Private gFileName As String
    Private gFileDialogResult As DialogResult

    ''１つ前の値

    ''OSのバージョン
    ''USBリセットの方法

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' 感圧の基準値設定のサポート
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPressureSettingSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPressureSettingSupport.Click
        ' The dialog is created before the port check, which is why both branches must dispose it.
        Dim hInitPressure As New InitPressure

        ' The calibration dialog and closing the port run only when this returns zero or more. The
        ' dialog is disposed either way.
        If AutoOpeningComPort(True) >= 0 Then
            'キャリブレーション画面呼び出し
            hInitPressure.ShowDialog()

            ' Only OK copies values back. CLng parses the dialog's label text and raises an
            ' exception if that text is not numeric.
            If hInitPressure.DialogResult = Windows.Forms.DialogResult.OK Then
                'キャリブレーション情報を更新
                numPressureNutoralAD.Value = CLng(hInitPressure.lblPressureNutoralAD.Text)
                numPressureWidthAD.Value = CLng(hInitPressure.lblPressureWidthAD.Text)
            End If

            '通信を切る
            SerialPort1.Close()
            ' The port is closed whatever the dialog result was.
            hInitPressure.Dispose()
        Else
            hInitPressure.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' 値の変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ChangedValue(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' With checking off, an edit clears gChangedValueFlag instead of leaving it alone, so an
        ' earlier changed state is lost.
        If Me.gNeedCheckChangingValueFlag = True Then
            gChangedValueFlag = True

            ' Test for " [更新]" first, so repeated edits call SetFormTitle only while the title does
            ' not yet carry the marker.
            If Me.Text.IndexOf(" [更新]") < 0 Then
                ''すでに「＊」が付加されているかのチェック
                SetFormTitle()
            End If
        Else
            gChangedValueFlag = False
        End If

        ' The previous-value flag always ends equal to the current flag.
        gChangedValueLastFlag = gChangedValueFlag

    End Sub

    ''' <summary>
    ''' 変更を監視するコントロールをコレクション
    ''' </summary>
    ''' <param name="hParent"></param>
    ''' <remarks></remarks>
    Private Sub CollectWatchingContol(ByVal hParent As Control)
        ' Recursion is depth-first, so controls nested at any depth inside panels or tabs are
        ' reached. AddHandler stacks, so calling this twice on the same parent would run
        ' ChangedValue twice per edit.
        For Each hControl As Control In hParent.Controls
            If hControl.HasChildren = True Then
                ''子コントロールを持っていたらそのコントロールもチェック
                CollectWatchingContol(hControl)
            End If

            ' Controls of other types are not watched.
            If TypeOf hControl Is NumericUpDown Then
                ''値を入力する場合、valueChangedを監視
                AddHandler CType(hControl, NumericUpDown).ValueChanged, AddressOf ChangedValue
            End If

            If TypeOf hControl Is ComboBox Then
                ''選択する場合、SelectedIndexChangedを監視
                AddHandler CType(hControl, ComboBox).SelectedIndexChanged, AddressOf ChangedValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objInstance As ManagementClass
        Dim classCol As ManagementObjectCollection
        Dim objClass As ManagementObject
        Dim strName As String
        Dim strVer As String
        Dim TargetOSVer As String

        ' Major version 5 covers Windows 2000/XP/Server 2003.
        If System.Environment.OSVersion.Version.Major = 5 Then
            '' OS がXPの場合はサイズ不足分を追加する
            Me.Width = Me.Width + 10
            Me.Height = Me.Height + 20
        End If

        '' フォームタイトル作成
        SetFormTitle()


        '■基本設定
        '' ライセンスキーの設定
        SerialPort.UnlockKey = "YOUR-ZYLSERIALPORT-UNLOCK-KEY"

        '' フォームのロード中は設定変更の通知をしない
        giNowFormLoadingFlag = 0

        '初期値の設定
        cmbOutputPortMinus.SelectedIndex = 0
        ' These defaults are assigned before CollectWatchingContol attaches handlers, so setting
        ' them does not raise ChangedValue.
        cmbOnOutputOrderMinus.SelectedIndex = 0
        cmbUseThrottleFlagMinus.SelectedIndex = 0
        cmbThrottleDirectionMinus.SelectedIndex = 0
        cmbExSetMinus.SelectedIndex = 0


        cmbOutputPortPlus.SelectedIndex = 0
        cmbOnOutputOrderPlus.SelectedIndex = 0
        cmbExSetPlus.SelectedIndex = 0
        cmbUseThrottleFlagPlus.SelectedIndex = 0
        cmbThrottleDirectionPlus.SelectedIndex = 0

        cmbButtonFunctionLearning.SelectedIndex = 1
        cmbButtonFunctionPower.SelectedIndex = 1
        cmbLedBrightnessBlue.SelectedIndex = 2
        cmbLedBrightnessRed.SelectedIndex = 2
        cmbAnalogOutputInverted.SelectedIndex = 0


        ''特定のCtrlが変わったことを検知する
        CollectWatchingContol(Me)

        ' ManagementClassクラスを取得します
        objInstance = New ManagementClass("Win32_OperatingSystem")
        ' ManagementObjectCollectionコレクションを取得します
        classCol = objInstance.GetInstances()

        'キャプション・バージョン
        strName = ""
        ' If several instances are returned, the loop keeps the last one's values.
        strVer = ""

        ' 名前空間内の各オブジェクトを列挙します
        For Each objClass In classCol
            ' オブジェクトのキャプションを取得します
            strName = objClass.Item("Caption").ToString()
            ' OSのバージョンを取得します
            strVer = objClass.Item("Version").ToString()
        Next

        ' "."以前を取り出し、整数にする
        TargetOSVer = Strings.Left(strVer, InStr(strVer, ".") - 1)

        ' For example, "10.0.19045" gives 10, "6.1.7601" gives 6 and "5.1.2600" gives 5. If strVer
        ' has no dot or is empty, InStr returns 0, so Left receives -1 and throws. A non-numeric
        ' prefix makes Integer.Parse throw.
        gOSVersion = Integer.Parse(TargetOSVer)
        ' Worked through: 10 or above selects mode 0, exactly 5 selects mode 2, and everything
        ' else, such as 6, selects mode 1.
        If gOSVersion >= 10 Then

            gUSBResetMode = 0
        ElseIf gOSVersion = 5 Then
            '' XPのみ再接続に時間がかかるため特殊なリセットを行う
            gUSBResetMode = 2
        Else

            gUSBResetMode = 1
        End If

    End Sub

End Class
