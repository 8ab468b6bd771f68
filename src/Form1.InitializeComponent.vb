Option Explicit On
Option Strict On

Imports System.Threading
Imports ZylSoft.Serial
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "コントロール作成用"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SerialPort1 = New ZylSoft.Serial.SerialPort(Me.components)
        Me.btnPressureSettingSupport = New System.Windows.Forms.Button()
        Me.gbPressureInitialization = New System.Windows.Forms.GroupBox()
        Me.numPressureWidthAD = New System.Windows.Forms.NumericUpDown()
        Me.numPressureNutoralAD = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numOnPercentMinus = New System.Windows.Forms.NumericUpDown()
        Me.cmbOutputPortMinus = New System.Windows.Forms.ComboBox()
        Me.gbSwitchingMinus = New System.Windows.Forms.GroupBox()
        Me.gbEx2Minus = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.numOnVoltMaxEx2Minus = New System.Windows.Forms.NumericUpDown()
        Me.numOnVoltMinEx2Minus = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.numOnTimeEx2Minus = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.gbEx1Minus = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.numOnVoltMaxEx1Minus = New System.Windows.Forms.NumericUpDown()
        Me.numOnVoltMinEx1Minus = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.numOnTimeEx1Minus = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lm6 = New System.Windows.Forms.Label()
        Me.cmbThrottleDirectionMinus = New System.Windows.Forms.ComboBox()
        Me.cmbUseThrottleFlagMinus = New System.Windows.Forms.ComboBox()
        Me.cmbExSetMinus = New System.Windows.Forms.ComboBox()
        Me.cmbOnOutputOrderMinus = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numOnTimeMinus = New System.Windows.Forms.NumericUpDown()
        Me.lm3 = New System.Windows.Forms.Label()
        Me.numThrottlePercentMinus = New System.Windows.Forms.NumericUpDown()
        Me.numOnRecognitionCountMinus = New System.Windows.Forms.NumericUpDown()
        Me.lm8 = New System.Windows.Forms.Label()
        Me.lm7 = New System.Windows.Forms.Label()
        Me.lm5 = New System.Windows.Forms.Label()
        Me.lm9 = New System.Windows.Forms.Label()
        Me.lm4 = New System.Windows.Forms.Label()
        Me.lm1 = New System.Windows.Forms.Label()
        Me.lm2 = New System.Windows.Forms.Label()
        Me.numIgnoreTimeMinus = New System.Windows.Forms.NumericUpDown()
        Me.gbSwitchingPlus = New System.Windows.Forms.GroupBox()
        Me.lp6 = New System.Windows.Forms.Label()
        Me.gbEx2Plus = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.numOnVoltMaxEx2Plus = New System.Windows.Forms.NumericUpDown()
        Me.numOnVoltMinEx2Plus = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.numOnTimeEx2Plus = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbExSetPlus = New System.Windows.Forms.ComboBox()
        Me.cmbThrottleDirectionPlus = New System.Windows.Forms.ComboBox()
        Me.gbEx1Plus = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.numOnVoltMaxEx1Plus = New System.Windows.Forms.NumericUpDown()
        Me.numOnVoltMinEx1Plus = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.numOnTimeEx1Plus = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbOutputPortPlus = New System.Windows.Forms.ComboBox()
        Me.cmbUseThrottleFlagPlus = New System.Windows.Forms.ComboBox()
        Me.numOnPercentPlus = New System.Windows.Forms.NumericUpDown()
        Me.cmbOnOutputOrderPlus = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.numOnTimePlus = New System.Windows.Forms.NumericUpDown()
        Me.lp3 = New System.Windows.Forms.Label()
        Me.numThrottlePercentPlus = New System.Windows.Forms.NumericUpDown()
        Me.numOnRecognitionCountPlus = New System.Windows.Forms.NumericUpDown()
        Me.lp8 = New System.Windows.Forms.Label()
        Me.lp7 = New System.Windows.Forms.Label()
        Me.lp5 = New System.Windows.Forms.Label()
        Me.lp9 = New System.Windows.Forms.Label()
        Me.lp4 = New System.Windows.Forms.Label()
        Me.lp1 = New System.Windows.Forms.Label()
        Me.lp2 = New System.Windows.Forms.Label()
        Me.numIgnoreTimePlus = New System.Windows.Forms.NumericUpDown()
        Me.gbThrottleInitialization = New System.Windows.Forms.GroupBox()
        Me.numThrottleMaxMV = New System.Windows.Forms.NumericUpDown()
        Me.numThrottleMinMV = New System.Windows.Forms.NumericUpDown()
        Me.btnThrottleSettingSupport = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定を開くOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前をつけて保存AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コピーCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼り付けPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.通信CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.接続RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.書込WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.内部値確認ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.gbButtonFunction = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbButtonFunctionLearning = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbButtonFunctionPower = New System.Windows.Forms.ComboBox()
        Me.gbLedBrightness = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbLedBrightnessRed = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbLedBrightnessBlue = New System.Windows.Forms.ComboBox()
        Me.gbAnalogOutput = New System.Windows.Forms.GroupBox()
        Me.cmbAnalogOutputInverted = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.gbPressureInitialization.SuspendLayout()
        CType(Me.numPressureWidthAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPressureNutoralAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnPercentMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSwitchingMinus.SuspendLayout()
        Me.gbEx2Minus.SuspendLayout()
        CType(Me.numOnVoltMaxEx2Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnVoltMinEx2Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnTimeEx2Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEx1Minus.SuspendLayout()
        CType(Me.numOnVoltMaxEx1Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnVoltMinEx1Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnTimeEx1Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnTimeMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThrottlePercentMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnRecognitionCountMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIgnoreTimeMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSwitchingPlus.SuspendLayout()
        Me.gbEx2Plus.SuspendLayout()
        CType(Me.numOnVoltMaxEx2Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnVoltMinEx2Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnTimeEx2Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEx1Plus.SuspendLayout()
        CType(Me.numOnVoltMaxEx1Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnVoltMinEx1Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnTimeEx1Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnPercentPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnTimePlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThrottlePercentPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOnRecognitionCountPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIgnoreTimePlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbThrottleInitialization.SuspendLayout()
        CType(Me.numThrottleMaxMV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numThrottleMinMV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.gbButtonFunction.SuspendLayout()
        Me.gbLedBrightness.SuspendLayout()
        Me.gbAnalogOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "設定ファイル|*.qcf"
        Me.SaveFileDialog1.Title = "名前をつけて保存"
        '
        'SerialPort1
        '
        Me.SerialPort1.AutoReceive = False
        Me.SerialPort1.AutoReconnect = False
        Me.SerialPort1.AutoReconnectCheckInterval = 500
        Me.SerialPort1.BaudRate = ZylSoft.Serial.SerialBaudRate.br115200
        Me.SerialPort1.CloseWhenLineStatusIsZero = False
        Me.SerialPort1.CustomBaudRate = CType(0, UInteger)
        Me.SerialPort1.CustomPortName = "port1"
        Me.SerialPort1.DataWidth = ZylSoft.Serial.SerialDataWidth.dw8Bits
        Me.SerialPort1.Delay = 100
        Me.SerialPort1.DiscardNulls = False
        Me.SerialPort1.DsrSensitivity = False
        Me.SerialPort1.EnableDtrOnOpen = False
        Me.SerialPort1.EnableRtsOnOpen = False
        Me.SerialPort1.EofChar = CType(26, UInteger)
        Me.SerialPort1.ErrorChar = CType(0, UInteger)
        Me.SerialPort1.EvtChar = CType(26, UInteger)
        Me.SerialPort1.HardwareFlowControl = ZylSoft.Serial.SerialHardwareFlowControl.hfcNone
        Me.SerialPort1.IdleInterval = 0
        Me.SerialPort1.InputBuffer = 1000
        Me.SerialPort1.Interval = 100
        Me.SerialPort1.LogDateTime = False
        Me.SerialPort1.LogFile = ""
        Me.SerialPort1.LogInput = False
        Me.SerialPort1.MaxLineLength = 0
        Me.SerialPort1.MinCheckDisconnectedInterval = 100
        Me.SerialPort1.NeedSynchronization = False
        Me.SerialPort1.NewLine = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.SerialPort1.OutputBuffer = 1000
        Me.SerialPort1.PacketSize = CType(0, UInteger)
        Me.SerialPort1.ParityBits = ZylSoft.Serial.SerialParityBits.pbNone
        Me.SerialPort1.ParityCheck = False
        Me.SerialPort1.Port = ZylSoft.Serial.SerialCommPort.None
        Me.SerialPort1.Priority = System.Threading.ThreadPriority.Normal
        Me.SerialPort1.ReadIntervalTimeout = CType(0, UInteger)
        Me.SerialPort1.ReadTotalTimeoutConstant = CType(0, UInteger)
        Me.SerialPort1.ReadTotalTimeoutMultiplier = CType(0, UInteger)
        Me.SerialPort1.ReplaceParityErrors = False
        Me.SerialPort1.SkipSetupFailed = True
        Me.SerialPort1.SoftwareFlowControl = ZylSoft.Serial.SerialSoftwareFlowControl.sfcNone
        Me.SerialPort1.StopBits = ZylSoft.Serial.SerialStopBits.sb1Bit
        Me.SerialPort1.TxContinueOnXoff = True
        Me.SerialPort1.WriteTotalTimeoutConstant = 1000
        Me.SerialPort1.WriteTotalTimeoutMultiplier = 100
        Me.SerialPort1.XoffChar = CType(19, UInteger)
        Me.SerialPort1.XoffLim = CType(1, UShort)
        Me.SerialPort1.XonChar = CType(17, UInteger)
        Me.SerialPort1.XonLim = CType(0, UShort)
        '
        'btnPressureSettingSupport
        '
        Me.btnPressureSettingSupport.Location = New System.Drawing.Point(17, 111)
        Me.btnPressureSettingSupport.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnPressureSettingSupport.Name = "btnPressureSettingSupport"
        Me.btnPressureSettingSupport.Size = New System.Drawing.Size(150, 34)
        Me.btnPressureSettingSupport.TabIndex = 3
        Me.btnPressureSettingSupport.Text = "サポート..."
        Me.btnPressureSettingSupport.UseVisualStyleBackColor = True
        '
        'gbPressureInitialization
        '
        Me.gbPressureInitialization.Controls.Add(Me.numPressureWidthAD)
        Me.gbPressureInitialization.Controls.Add(Me.numPressureNutoralAD)
        Me.gbPressureInitialization.Controls.Add(Me.btnPressureSettingSupport)
        Me.gbPressureInitialization.Controls.Add(Me.Label2)
        Me.gbPressureInitialization.Controls.Add(Me.Label1)
        Me.gbPressureInitialization.Enabled = False
        Me.gbPressureInitialization.Location = New System.Drawing.Point(20, 56)
        Me.gbPressureInitialization.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbPressureInitialization.Name = "gbPressureInitialization"
        Me.gbPressureInitialization.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbPressureInitialization.Size = New System.Drawing.Size(338, 160)
        Me.gbPressureInitialization.TabIndex = 10
        Me.gbPressureInitialization.TabStop = False
        Me.gbPressureInitialization.Text = "圧力センサー"
        '
        'numPressureWidthAD
        '
        Me.numPressureWidthAD.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numPressureWidthAD.Location = New System.Drawing.Point(185, 70)
        Me.numPressureWidthAD.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numPressureWidthAD.Maximum = New Decimal(New Integer() {8388600, 0, 0, 0})
        Me.numPressureWidthAD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPressureWidthAD.Name = "numPressureWidthAD"
        Me.numPressureWidthAD.Size = New System.Drawing.Size(135, 25)
        Me.numPressureWidthAD.TabIndex = 2
        Me.numPressureWidthAD.Value = New Decimal(New Integer() {200000, 0, 0, 0})
        '
        'numPressureNutoralAD
        '
        Me.numPressureNutoralAD.Increment = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numPressureNutoralAD.Location = New System.Drawing.Point(185, 32)
        Me.numPressureNutoralAD.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numPressureNutoralAD.Maximum = New Decimal(New Integer() {16777215, 0, 0, 0})
        Me.numPressureNutoralAD.Name = "numPressureNutoralAD"
        Me.numPressureNutoralAD.Size = New System.Drawing.Size(135, 25)
        Me.numPressureNutoralAD.TabIndex = 1
        Me.numPressureNutoralAD.Value = New Decimal(New Integer() {8300000, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 74)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "認識幅"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ニュートラル位置"
        '
        'numOnPercentMinus
        '
        Me.numOnPercentMinus.Location = New System.Drawing.Point(220, 70)
        Me.numOnPercentMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnPercentMinus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnPercentMinus.Name = "numOnPercentMinus"
        Me.numOnPercentMinus.Size = New System.Drawing.Size(92, 25)
        Me.numOnPercentMinus.TabIndex = 2
        Me.numOnPercentMinus.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'cmbOutputPortMinus
        '
        Me.cmbOutputPortMinus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputPortMinus.FormattingEnabled = True
        Me.cmbOutputPortMinus.Items.AddRange(New Object() {"出力しない", "デジタル1に出力", "デジタル2に出力", "デジタル1と2に出力"})
        Me.cmbOutputPortMinus.Location = New System.Drawing.Point(115, 32)
        Me.cmbOutputPortMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbOutputPortMinus.Name = "cmbOutputPortMinus"
        Me.cmbOutputPortMinus.Size = New System.Drawing.Size(194, 26)
        Me.cmbOutputPortMinus.TabIndex = 1
        '
        'gbSwitchingMinus
        '
        Me.gbSwitchingMinus.Controls.Add(Me.gbEx2Minus)
        Me.gbSwitchingMinus.Controls.Add(Me.gbEx1Minus)
        Me.gbSwitchingMinus.Controls.Add(Me.lm6)
        Me.gbSwitchingMinus.Controls.Add(Me.cmbThrottleDirectionMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.cmbOutputPortMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.cmbUseThrottleFlagMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.numOnPercentMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.cmbExSetMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.cmbOnOutputOrderMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.Label3)
        Me.gbSwitchingMinus.Controls.Add(Me.numOnTimeMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.lm3)
        Me.gbSwitchingMinus.Controls.Add(Me.numThrottlePercentMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.numOnRecognitionCountMinus)
        Me.gbSwitchingMinus.Controls.Add(Me.lm8)
        Me.gbSwitchingMinus.Controls.Add(Me.lm7)
        Me.gbSwitchingMinus.Controls.Add(Me.lm5)
        Me.gbSwitchingMinus.Controls.Add(Me.lm9)
        Me.gbSwitchingMinus.Controls.Add(Me.lm4)
        Me.gbSwitchingMinus.Controls.Add(Me.lm1)
        Me.gbSwitchingMinus.Controls.Add(Me.lm2)
        Me.gbSwitchingMinus.Controls.Add(Me.numIgnoreTimeMinus)
        Me.gbSwitchingMinus.Enabled = False
        Me.gbSwitchingMinus.Location = New System.Drawing.Point(368, 56)
        Me.gbSwitchingMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbSwitchingMinus.Name = "gbSwitchingMinus"
        Me.gbSwitchingMinus.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbSwitchingMinus.Size = New System.Drawing.Size(327, 794)
        Me.gbSwitchingMinus.TabIndex = 60
        Me.gbSwitchingMinus.TabStop = False
        Me.gbSwitchingMinus.Text = "マイナス側圧力スイッチング"
        '
        'gbEx2Minus
        '
        Me.gbEx2Minus.Controls.Add(Me.Label31)
        Me.gbEx2Minus.Controls.Add(Me.numOnVoltMaxEx2Minus)
        Me.gbEx2Minus.Controls.Add(Me.numOnVoltMinEx2Minus)
        Me.gbEx2Minus.Controls.Add(Me.Label32)
        Me.gbEx2Minus.Controls.Add(Me.numOnTimeEx2Minus)
        Me.gbEx2Minus.Controls.Add(Me.Label33)
        Me.gbEx2Minus.Enabled = False
        Me.gbEx2Minus.Location = New System.Drawing.Point(8, 502)
        Me.gbEx2Minus.Name = "gbEx2Minus"
        Me.gbEx2Minus.Size = New System.Drawing.Size(310, 148)
        Me.gbEx2Minus.TabIndex = 15
        Me.gbEx2Minus.TabStop = False
        Me.gbEx2Minus.Text = "拡張 2"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 110)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(155, 18)
        Me.Label31.TabIndex = 29
        Me.Label31.Text = "作動電圧 上限(mV)"
        '
        'numOnVoltMaxEx2Minus
        '
        Me.numOnVoltMaxEx2Minus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMaxEx2Minus.Location = New System.Drawing.Point(207, 108)
        Me.numOnVoltMaxEx2Minus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMaxEx2Minus.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numOnVoltMaxEx2Minus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnVoltMaxEx2Minus.Name = "numOnVoltMaxEx2Minus"
        Me.numOnVoltMaxEx2Minus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMaxEx2Minus.TabIndex = 19
        Me.numOnVoltMaxEx2Minus.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'numOnVoltMinEx2Minus
        '
        Me.numOnVoltMinEx2Minus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMinEx2Minus.Location = New System.Drawing.Point(207, 72)
        Me.numOnVoltMinEx2Minus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMinEx2Minus.Maximum = New Decimal(New Integer() {4999, 0, 0, 0})
        Me.numOnVoltMinEx2Minus.Name = "numOnVoltMinEx2Minus"
        Me.numOnVoltMinEx2Minus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMinEx2Minus.TabIndex = 18
        Me.numOnVoltMinEx2Minus.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 74)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(155, 18)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "作動電圧 下限(mV)"
        '
        'numOnTimeEx2Minus
        '
        Me.numOnTimeEx2Minus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOnTimeEx2Minus.Location = New System.Drawing.Point(207, 36)
        Me.numOnTimeEx2Minus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnTimeEx2Minus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOnTimeEx2Minus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnTimeEx2Minus.Name = "numOnTimeEx2Minus"
        Me.numOnTimeEx2Minus.Size = New System.Drawing.Size(93, 25)
        Me.numOnTimeEx2Minus.TabIndex = 17
        Me.numOnTimeEx2Minus.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 38)
        Me.Label33.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(129, 18)
        Me.Label33.TabIndex = 25
        Me.Label33.Text = "ONする時間(ms)"
        '
        'gbEx1Minus
        '
        Me.gbEx1Minus.Controls.Add(Me.Label30)
        Me.gbEx1Minus.Controls.Add(Me.numOnVoltMaxEx1Minus)
        Me.gbEx1Minus.Controls.Add(Me.numOnVoltMinEx1Minus)
        Me.gbEx1Minus.Controls.Add(Me.Label29)
        Me.gbEx1Minus.Controls.Add(Me.numOnTimeEx1Minus)
        Me.gbEx1Minus.Controls.Add(Me.Label28)
        Me.gbEx1Minus.Enabled = False
        Me.gbEx1Minus.Location = New System.Drawing.Point(8, 348)
        Me.gbEx1Minus.Name = "gbEx1Minus"
        Me.gbEx1Minus.Size = New System.Drawing.Size(310, 148)
        Me.gbEx1Minus.TabIndex = 14
        Me.gbEx1Minus.TabStop = False
        Me.gbEx1Minus.Text = "拡張 1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 110)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(155, 18)
        Me.Label30.TabIndex = 29
        Me.Label30.Text = "作動電圧 上限(mV)"
        '
        'numOnVoltMaxEx1Minus
        '
        Me.numOnVoltMaxEx1Minus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMaxEx1Minus.Location = New System.Drawing.Point(207, 108)
        Me.numOnVoltMaxEx1Minus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMaxEx1Minus.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numOnVoltMaxEx1Minus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnVoltMaxEx1Minus.Name = "numOnVoltMaxEx1Minus"
        Me.numOnVoltMaxEx1Minus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMaxEx1Minus.TabIndex = 16
        Me.numOnVoltMaxEx1Minus.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'numOnVoltMinEx1Minus
        '
        Me.numOnVoltMinEx1Minus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMinEx1Minus.Location = New System.Drawing.Point(207, 72)
        Me.numOnVoltMinEx1Minus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMinEx1Minus.Maximum = New Decimal(New Integer() {4999, 0, 0, 0})
        Me.numOnVoltMinEx1Minus.Name = "numOnVoltMinEx1Minus"
        Me.numOnVoltMinEx1Minus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMinEx1Minus.TabIndex = 15
        Me.numOnVoltMinEx1Minus.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 74)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(155, 18)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "作動電圧 下限(mV)"
        '
        'numOnTimeEx1Minus
        '
        Me.numOnTimeEx1Minus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOnTimeEx1Minus.Location = New System.Drawing.Point(207, 36)
        Me.numOnTimeEx1Minus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnTimeEx1Minus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOnTimeEx1Minus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnTimeEx1Minus.Name = "numOnTimeEx1Minus"
        Me.numOnTimeEx1Minus.Size = New System.Drawing.Size(93, 25)
        Me.numOnTimeEx1Minus.TabIndex = 14
        Me.numOnTimeEx1Minus.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 38)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(129, 18)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "ONする時間(ms)"
        '
        'lm6
        '
        Me.lm6.AutoSize = True
        Me.lm6.Location = New System.Drawing.Point(10, 310)
        Me.lm6.Name = "lm6"
        Me.lm6.Size = New System.Drawing.Size(116, 18)
        Me.lm6.TabIndex = 23
        Me.lm6.Text = "外部入力拡張"
        '
        'cmbThrottleDirectionMinus
        '
        Me.cmbThrottleDirectionMinus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThrottleDirectionMinus.FormattingEnabled = True
        Me.cmbThrottleDirectionMinus.Items.AddRange(New Object() {"開く側でのみ動作", "閉じる側でのみ動作"})
        Me.cmbThrottleDirectionMinus.Location = New System.Drawing.Point(115, 748)
        Me.cmbThrottleDirectionMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbThrottleDirectionMinus.Name = "cmbThrottleDirectionMinus"
        Me.cmbThrottleDirectionMinus.Size = New System.Drawing.Size(194, 26)
        Me.cmbThrottleDirectionMinus.TabIndex = 22
        '
        'cmbUseThrottleFlagMinus
        '
        Me.cmbUseThrottleFlagMinus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUseThrottleFlagMinus.FormattingEnabled = True
        Me.cmbUseThrottleFlagMinus.Items.AddRange(New Object() {"行わない", "行う"})
        Me.cmbUseThrottleFlagMinus.Location = New System.Drawing.Point(180, 674)
        Me.cmbUseThrottleFlagMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbUseThrottleFlagMinus.Name = "cmbUseThrottleFlagMinus"
        Me.cmbUseThrottleFlagMinus.Size = New System.Drawing.Size(129, 26)
        Me.cmbUseThrottleFlagMinus.TabIndex = 20
        '
        'cmbExSetMinus
        '
        Me.cmbExSetMinus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExSetMinus.FormattingEnabled = True
        Me.cmbExSetMinus.Items.AddRange(New Object() {"行わない", "行う (拡張 1)", "行う (拡張 1,2)"})
        Me.cmbExSetMinus.Location = New System.Drawing.Point(150, 304)
        Me.cmbExSetMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbExSetMinus.Name = "cmbExSetMinus"
        Me.cmbExSetMinus.Size = New System.Drawing.Size(159, 26)
        Me.cmbExSetMinus.TabIndex = 13
        '
        'cmbOnOutputOrderMinus
        '
        Me.cmbOnOutputOrderMinus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnOutputOrderMinus.FormattingEnabled = True
        Me.cmbOnOutputOrderMinus.Items.AddRange(New Object() {"行わない", "行う (連続)", "行う (単発)"})
        Me.cmbOnOutputOrderMinus.Location = New System.Drawing.Point(180, 168)
        Me.cmbOnOutputOrderMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbOnOutputOrderMinus.Name = "cmbOnOutputOrderMinus"
        Me.cmbOnOutputOrderMinus.Size = New System.Drawing.Size(129, 26)
        Me.cmbOnOutputOrderMinus.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 38)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "出力ポート"
        '
        'numOnTimeMinus
        '
        Me.numOnTimeMinus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOnTimeMinus.Location = New System.Drawing.Point(220, 207)
        Me.numOnTimeMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnTimeMinus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOnTimeMinus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnTimeMinus.Name = "numOnTimeMinus"
        Me.numOnTimeMinus.Size = New System.Drawing.Size(93, 25)
        Me.numOnTimeMinus.TabIndex = 11
        Me.numOnTimeMinus.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'lm3
        '
        Me.lm3.AutoSize = True
        Me.lm3.Location = New System.Drawing.Point(10, 172)
        Me.lm3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm3.Name = "lm3"
        Me.lm3.Size = New System.Drawing.Size(116, 18)
        Me.lm3.TabIndex = 2
        Me.lm3.Text = "出力時間指定"
        '
        'numThrottlePercentMinus
        '
        Me.numThrottlePercentMinus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numThrottlePercentMinus.Location = New System.Drawing.Point(220, 712)
        Me.numThrottlePercentMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numThrottlePercentMinus.Name = "numThrottlePercentMinus"
        Me.numThrottlePercentMinus.Size = New System.Drawing.Size(92, 25)
        Me.numThrottlePercentMinus.TabIndex = 21
        Me.numThrottlePercentMinus.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'numOnRecognitionCountMinus
        '
        Me.numOnRecognitionCountMinus.Location = New System.Drawing.Point(220, 108)
        Me.numOnRecognitionCountMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnRecognitionCountMinus.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.numOnRecognitionCountMinus.Name = "numOnRecognitionCountMinus"
        Me.numOnRecognitionCountMinus.Size = New System.Drawing.Size(92, 25)
        Me.numOnRecognitionCountMinus.TabIndex = 3
        Me.numOnRecognitionCountMinus.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lm8
        '
        Me.lm8.AutoSize = True
        Me.lm8.Location = New System.Drawing.Point(12, 717)
        Me.lm8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm8.Name = "lm8"
        Me.lm8.Size = New System.Drawing.Size(63, 18)
        Me.lm8.TabIndex = 2
        Me.lm8.Text = "開度(%)"
        '
        'lm7
        '
        Me.lm7.AutoSize = True
        Me.lm7.Location = New System.Drawing.Point(10, 680)
        Me.lm7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm7.Name = "lm7"
        Me.lm7.Size = New System.Drawing.Size(109, 18)
        Me.lm7.TabIndex = 2
        Me.lm7.Text = "スロットル判定"
        '
        'lm5
        '
        Me.lm5.AutoSize = True
        Me.lm5.Location = New System.Drawing.Point(10, 244)
        Me.lm5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm5.Name = "lm5"
        Me.lm5.Size = New System.Drawing.Size(156, 36)
        Me.lm5.TabIndex = 2
        Me.lm5.Text = "ON後の同方向入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "無視時間(ms)"
        '
        'lm9
        '
        Me.lm9.AutoSize = True
        Me.lm9.Location = New System.Drawing.Point(12, 756)
        Me.lm9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm9.Name = "lm9"
        Me.lm9.Size = New System.Drawing.Size(44, 18)
        Me.lm9.TabIndex = 2
        Me.lm9.Text = "方向"
        '
        'lm4
        '
        Me.lm4.AutoSize = True
        Me.lm4.Location = New System.Drawing.Point(10, 210)
        Me.lm4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm4.Name = "lm4"
        Me.lm4.Size = New System.Drawing.Size(129, 18)
        Me.lm4.TabIndex = 2
        Me.lm4.Text = "ONする時間(ms)"
        '
        'lm1
        '
        Me.lm1.AutoSize = True
        Me.lm1.Location = New System.Drawing.Point(10, 74)
        Me.lm1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm1.Name = "lm1"
        Me.lm1.Size = New System.Drawing.Size(186, 18)
        Me.lm1.TabIndex = 2
        Me.lm1.Text = "ONになる圧力(マイナス%)"
        '
        'lm2
        '
        Me.lm2.AutoSize = True
        Me.lm2.Location = New System.Drawing.Point(10, 111)
        Me.lm2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lm2.Name = "lm2"
        Me.lm2.Size = New System.Drawing.Size(97, 18)
        Me.lm2.TabIndex = 2
        Me.lm2.Text = "ONフィルター"
        '
        'numIgnoreTimeMinus
        '
        Me.numIgnoreTimeMinus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numIgnoreTimeMinus.Location = New System.Drawing.Point(220, 246)
        Me.numIgnoreTimeMinus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numIgnoreTimeMinus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numIgnoreTimeMinus.Name = "numIgnoreTimeMinus"
        Me.numIgnoreTimeMinus.Size = New System.Drawing.Size(93, 25)
        Me.numIgnoreTimeMinus.TabIndex = 12
        Me.numIgnoreTimeMinus.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'gbSwitchingPlus
        '
        Me.gbSwitchingPlus.Controls.Add(Me.lp6)
        Me.gbSwitchingPlus.Controls.Add(Me.gbEx2Plus)
        Me.gbSwitchingPlus.Controls.Add(Me.cmbExSetPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.cmbThrottleDirectionPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.gbEx1Plus)
        Me.gbSwitchingPlus.Controls.Add(Me.cmbOutputPortPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.cmbUseThrottleFlagPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.numOnPercentPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.cmbOnOutputOrderPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.Label13)
        Me.gbSwitchingPlus.Controls.Add(Me.numOnTimePlus)
        Me.gbSwitchingPlus.Controls.Add(Me.lp3)
        Me.gbSwitchingPlus.Controls.Add(Me.numThrottlePercentPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.numOnRecognitionCountPlus)
        Me.gbSwitchingPlus.Controls.Add(Me.lp8)
        Me.gbSwitchingPlus.Controls.Add(Me.lp7)
        Me.gbSwitchingPlus.Controls.Add(Me.lp5)
        Me.gbSwitchingPlus.Controls.Add(Me.lp9)
        Me.gbSwitchingPlus.Controls.Add(Me.lp4)
        Me.gbSwitchingPlus.Controls.Add(Me.lp1)
        Me.gbSwitchingPlus.Controls.Add(Me.lp2)
        Me.gbSwitchingPlus.Controls.Add(Me.numIgnoreTimePlus)
        Me.gbSwitchingPlus.Enabled = False
        Me.gbSwitchingPlus.Location = New System.Drawing.Point(705, 56)
        Me.gbSwitchingPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbSwitchingPlus.Name = "gbSwitchingPlus"
        Me.gbSwitchingPlus.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbSwitchingPlus.Size = New System.Drawing.Size(327, 794)
        Me.gbSwitchingPlus.TabIndex = 70
        Me.gbSwitchingPlus.TabStop = False
        Me.gbSwitchingPlus.Text = "プラス側圧力スイッチング"
        '
        'lp6
        '
        Me.lp6.AutoSize = True
        Me.lp6.Location = New System.Drawing.Point(10, 310)
        Me.lp6.Name = "lp6"
        Me.lp6.Size = New System.Drawing.Size(116, 18)
        Me.lp6.TabIndex = 32
        Me.lp6.Text = "外部入力拡張"
        '
        'gbEx2Plus
        '
        Me.gbEx2Plus.Controls.Add(Me.Label34)
        Me.gbEx2Plus.Controls.Add(Me.numOnVoltMaxEx2Plus)
        Me.gbEx2Plus.Controls.Add(Me.numOnVoltMinEx2Plus)
        Me.gbEx2Plus.Controls.Add(Me.Label35)
        Me.gbEx2Plus.Controls.Add(Me.numOnTimeEx2Plus)
        Me.gbEx2Plus.Controls.Add(Me.Label36)
        Me.gbEx2Plus.Enabled = False
        Me.gbEx2Plus.Location = New System.Drawing.Point(8, 502)
        Me.gbEx2Plus.Name = "gbEx2Plus"
        Me.gbEx2Plus.Size = New System.Drawing.Size(310, 148)
        Me.gbEx2Plus.TabIndex = 33
        Me.gbEx2Plus.TabStop = False
        Me.gbEx2Plus.Text = "拡張 2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 110)
        Me.Label34.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(155, 18)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "作動電圧 上限(mV)"
        '
        'numOnVoltMaxEx2Plus
        '
        Me.numOnVoltMaxEx2Plus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMaxEx2Plus.Location = New System.Drawing.Point(207, 108)
        Me.numOnVoltMaxEx2Plus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMaxEx2Plus.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numOnVoltMaxEx2Plus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnVoltMaxEx2Plus.Name = "numOnVoltMaxEx2Plus"
        Me.numOnVoltMaxEx2Plus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMaxEx2Plus.TabIndex = 19
        Me.numOnVoltMaxEx2Plus.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'numOnVoltMinEx2Plus
        '
        Me.numOnVoltMinEx2Plus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMinEx2Plus.Location = New System.Drawing.Point(207, 72)
        Me.numOnVoltMinEx2Plus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMinEx2Plus.Maximum = New Decimal(New Integer() {4999, 0, 0, 0})
        Me.numOnVoltMinEx2Plus.Name = "numOnVoltMinEx2Plus"
        Me.numOnVoltMinEx2Plus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMinEx2Plus.TabIndex = 18
        Me.numOnVoltMinEx2Plus.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 74)
        Me.Label35.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(155, 18)
        Me.Label35.TabIndex = 26
        Me.Label35.Text = "作動電圧 下限(mV)"
        '
        'numOnTimeEx2Plus
        '
        Me.numOnTimeEx2Plus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOnTimeEx2Plus.Location = New System.Drawing.Point(207, 36)
        Me.numOnTimeEx2Plus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnTimeEx2Plus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOnTimeEx2Plus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnTimeEx2Plus.Name = "numOnTimeEx2Plus"
        Me.numOnTimeEx2Plus.Size = New System.Drawing.Size(93, 25)
        Me.numOnTimeEx2Plus.TabIndex = 17
        Me.numOnTimeEx2Plus.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 38)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(129, 18)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "ONする時間(ms)"
        '
        'cmbExSetPlus
        '
        Me.cmbExSetPlus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExSetPlus.FormattingEnabled = True
        Me.cmbExSetPlus.Items.AddRange(New Object() {"行わない", "行う (拡張 1)", "行う (拡張 1,2)"})
        Me.cmbExSetPlus.Location = New System.Drawing.Point(150, 304)
        Me.cmbExSetPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbExSetPlus.Name = "cmbExSetPlus"
        Me.cmbExSetPlus.Size = New System.Drawing.Size(159, 26)
        Me.cmbExSetPlus.TabIndex = 31
        '
        'cmbThrottleDirectionPlus
        '
        Me.cmbThrottleDirectionPlus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThrottleDirectionPlus.FormattingEnabled = True
        Me.cmbThrottleDirectionPlus.Items.AddRange(New Object() {"開く側でのみ動作", "閉じる側でのみ動作"})
        Me.cmbThrottleDirectionPlus.Location = New System.Drawing.Point(115, 752)
        Me.cmbThrottleDirectionPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbThrottleDirectionPlus.Name = "cmbThrottleDirectionPlus"
        Me.cmbThrottleDirectionPlus.Size = New System.Drawing.Size(194, 26)
        Me.cmbThrottleDirectionPlus.TabIndex = 42
        '
        'gbEx1Plus
        '
        Me.gbEx1Plus.Controls.Add(Me.Label37)
        Me.gbEx1Plus.Controls.Add(Me.numOnVoltMaxEx1Plus)
        Me.gbEx1Plus.Controls.Add(Me.numOnVoltMinEx1Plus)
        Me.gbEx1Plus.Controls.Add(Me.Label38)
        Me.gbEx1Plus.Controls.Add(Me.numOnTimeEx1Plus)
        Me.gbEx1Plus.Controls.Add(Me.Label39)
        Me.gbEx1Plus.Enabled = False
        Me.gbEx1Plus.Location = New System.Drawing.Point(8, 348)
        Me.gbEx1Plus.Name = "gbEx1Plus"
        Me.gbEx1Plus.Size = New System.Drawing.Size(310, 148)
        Me.gbEx1Plus.TabIndex = 32
        Me.gbEx1Plus.TabStop = False
        Me.gbEx1Plus.Text = "拡張 1"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 110)
        Me.Label37.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(155, 18)
        Me.Label37.TabIndex = 29
        Me.Label37.Text = "作動電圧 上限(mV)"
        '
        'numOnVoltMaxEx1Plus
        '
        Me.numOnVoltMaxEx1Plus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMaxEx1Plus.Location = New System.Drawing.Point(207, 108)
        Me.numOnVoltMaxEx1Plus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMaxEx1Plus.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numOnVoltMaxEx1Plus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnVoltMaxEx1Plus.Name = "numOnVoltMaxEx1Plus"
        Me.numOnVoltMaxEx1Plus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMaxEx1Plus.TabIndex = 16
        Me.numOnVoltMaxEx1Plus.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'numOnVoltMinEx1Plus
        '
        Me.numOnVoltMinEx1Plus.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOnVoltMinEx1Plus.Location = New System.Drawing.Point(207, 72)
        Me.numOnVoltMinEx1Plus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnVoltMinEx1Plus.Maximum = New Decimal(New Integer() {4999, 0, 0, 0})
        Me.numOnVoltMinEx1Plus.Name = "numOnVoltMinEx1Plus"
        Me.numOnVoltMinEx1Plus.Size = New System.Drawing.Size(93, 25)
        Me.numOnVoltMinEx1Plus.TabIndex = 15
        Me.numOnVoltMinEx1Plus.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 74)
        Me.Label38.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(155, 18)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "作動電圧 下限(mV)"
        '
        'numOnTimeEx1Plus
        '
        Me.numOnTimeEx1Plus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOnTimeEx1Plus.Location = New System.Drawing.Point(207, 36)
        Me.numOnTimeEx1Plus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnTimeEx1Plus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOnTimeEx1Plus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnTimeEx1Plus.Name = "numOnTimeEx1Plus"
        Me.numOnTimeEx1Plus.Size = New System.Drawing.Size(93, 25)
        Me.numOnTimeEx1Plus.TabIndex = 14
        Me.numOnTimeEx1Plus.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 38)
        Me.Label39.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(129, 18)
        Me.Label39.TabIndex = 25
        Me.Label39.Text = "ONする時間(ms)"
        '
        'cmbOutputPortPlus
        '
        Me.cmbOutputPortPlus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputPortPlus.FormattingEnabled = True
        Me.cmbOutputPortPlus.Items.AddRange(New Object() {"出力しない", "デジタル1に出力", "デジタル2に出力", "デジタル1と2に出力"})
        Me.cmbOutputPortPlus.Location = New System.Drawing.Point(115, 32)
        Me.cmbOutputPortPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbOutputPortPlus.Name = "cmbOutputPortPlus"
        Me.cmbOutputPortPlus.Size = New System.Drawing.Size(194, 26)
        Me.cmbOutputPortPlus.TabIndex = 1
        '
        'cmbUseThrottleFlagPlus
        '
        Me.cmbUseThrottleFlagPlus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUseThrottleFlagPlus.FormattingEnabled = True
        Me.cmbUseThrottleFlagPlus.Items.AddRange(New Object() {"行わない", "行う"})
        Me.cmbUseThrottleFlagPlus.Location = New System.Drawing.Point(180, 676)
        Me.cmbUseThrottleFlagPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbUseThrottleFlagPlus.Name = "cmbUseThrottleFlagPlus"
        Me.cmbUseThrottleFlagPlus.Size = New System.Drawing.Size(129, 26)
        Me.cmbUseThrottleFlagPlus.TabIndex = 40
        '
        'numOnPercentPlus
        '
        Me.numOnPercentPlus.Location = New System.Drawing.Point(220, 70)
        Me.numOnPercentPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnPercentPlus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnPercentPlus.Name = "numOnPercentPlus"
        Me.numOnPercentPlus.Size = New System.Drawing.Size(92, 25)
        Me.numOnPercentPlus.TabIndex = 2
        Me.numOnPercentPlus.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'cmbOnOutputOrderPlus
        '
        Me.cmbOnOutputOrderPlus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnOutputOrderPlus.FormattingEnabled = True
        Me.cmbOnOutputOrderPlus.Items.AddRange(New Object() {"行わない", "行う (連続)", "行う (単発)"})
        Me.cmbOnOutputOrderPlus.Location = New System.Drawing.Point(180, 168)
        Me.cmbOnOutputOrderPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbOnOutputOrderPlus.Name = "cmbOnOutputOrderPlus"
        Me.cmbOnOutputOrderPlus.Size = New System.Drawing.Size(129, 26)
        Me.cmbOnOutputOrderPlus.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 38)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 18)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "出力ポート"
        '
        'numOnTimePlus
        '
        Me.numOnTimePlus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOnTimePlus.Location = New System.Drawing.Point(220, 207)
        Me.numOnTimePlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnTimePlus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numOnTimePlus.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOnTimePlus.Name = "numOnTimePlus"
        Me.numOnTimePlus.Size = New System.Drawing.Size(93, 25)
        Me.numOnTimePlus.TabIndex = 11
        Me.numOnTimePlus.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'lp3
        '
        Me.lp3.AutoSize = True
        Me.lp3.Location = New System.Drawing.Point(10, 172)
        Me.lp3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp3.Name = "lp3"
        Me.lp3.Size = New System.Drawing.Size(116, 18)
        Me.lp3.TabIndex = 2
        Me.lp3.Text = "出力時間指定"
        '
        'numThrottlePercentPlus
        '
        Me.numThrottlePercentPlus.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numThrottlePercentPlus.Location = New System.Drawing.Point(220, 716)
        Me.numThrottlePercentPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numThrottlePercentPlus.Name = "numThrottlePercentPlus"
        Me.numThrottlePercentPlus.Size = New System.Drawing.Size(92, 25)
        Me.numThrottlePercentPlus.TabIndex = 41
        Me.numThrottlePercentPlus.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'numOnRecognitionCountPlus
        '
        Me.numOnRecognitionCountPlus.Location = New System.Drawing.Point(220, 108)
        Me.numOnRecognitionCountPlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numOnRecognitionCountPlus.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.numOnRecognitionCountPlus.Name = "numOnRecognitionCountPlus"
        Me.numOnRecognitionCountPlus.Size = New System.Drawing.Size(92, 25)
        Me.numOnRecognitionCountPlus.TabIndex = 3
        Me.numOnRecognitionCountPlus.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lp8
        '
        Me.lp8.AutoSize = True
        Me.lp8.Location = New System.Drawing.Point(12, 717)
        Me.lp8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp8.Name = "lp8"
        Me.lp8.Size = New System.Drawing.Size(63, 18)
        Me.lp8.TabIndex = 2
        Me.lp8.Text = "開度(%)"
        '
        'lp7
        '
        Me.lp7.AutoSize = True
        Me.lp7.Location = New System.Drawing.Point(10, 680)
        Me.lp7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp7.Name = "lp7"
        Me.lp7.Size = New System.Drawing.Size(109, 18)
        Me.lp7.TabIndex = 2
        Me.lp7.Text = "スロットル判定"
        '
        'lp5
        '
        Me.lp5.AutoSize = True
        Me.lp5.Location = New System.Drawing.Point(10, 244)
        Me.lp5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp5.Name = "lp5"
        Me.lp5.Size = New System.Drawing.Size(156, 36)
        Me.lp5.TabIndex = 2
        Me.lp5.Text = "ON後の同方向入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "無視時間(ms)"
        '
        'lp9
        '
        Me.lp9.AutoSize = True
        Me.lp9.Location = New System.Drawing.Point(12, 756)
        Me.lp9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp9.Name = "lp9"
        Me.lp9.Size = New System.Drawing.Size(44, 18)
        Me.lp9.TabIndex = 2
        Me.lp9.Text = "方向"
        '
        'lp4
        '
        Me.lp4.AutoSize = True
        Me.lp4.Location = New System.Drawing.Point(10, 210)
        Me.lp4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp4.Name = "lp4"
        Me.lp4.Size = New System.Drawing.Size(129, 18)
        Me.lp4.TabIndex = 2
        Me.lp4.Text = "ONする時間(ms)"
        '
        'lp1
        '
        Me.lp1.AutoSize = True
        Me.lp1.Location = New System.Drawing.Point(10, 74)
        Me.lp1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp1.Name = "lp1"
        Me.lp1.Size = New System.Drawing.Size(131, 18)
        Me.lp1.TabIndex = 2
        Me.lp1.Text = "ONになる圧力(%)"
        '
        'lp2
        '
        Me.lp2.AutoSize = True
        Me.lp2.Location = New System.Drawing.Point(10, 111)
        Me.lp2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lp2.Name = "lp2"
        Me.lp2.Size = New System.Drawing.Size(97, 18)
        Me.lp2.TabIndex = 2
        Me.lp2.Text = "ONフィルター"
        '
        'numIgnoreTimePlus
        '
        Me.numIgnoreTimePlus.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numIgnoreTimePlus.Location = New System.Drawing.Point(220, 246)
        Me.numIgnoreTimePlus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numIgnoreTimePlus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numIgnoreTimePlus.Name = "numIgnoreTimePlus"
        Me.numIgnoreTimePlus.Size = New System.Drawing.Size(93, 25)
        Me.numIgnoreTimePlus.TabIndex = 12
        Me.numIgnoreTimePlus.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'gbThrottleInitialization
        '
        Me.gbThrottleInitialization.Controls.Add(Me.numThrottleMaxMV)
        Me.gbThrottleInitialization.Controls.Add(Me.numThrottleMinMV)
        Me.gbThrottleInitialization.Controls.Add(Me.btnThrottleSettingSupport)
        Me.gbThrottleInitialization.Controls.Add(Me.Label23)
        Me.gbThrottleInitialization.Controls.Add(Me.Label24)
        Me.gbThrottleInitialization.Enabled = False
        Me.gbThrottleInitialization.Location = New System.Drawing.Point(20, 225)
        Me.gbThrottleInitialization.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbThrottleInitialization.Name = "gbThrottleInitialization"
        Me.gbThrottleInitialization.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbThrottleInitialization.Size = New System.Drawing.Size(338, 160)
        Me.gbThrottleInitialization.TabIndex = 20
        Me.gbThrottleInitialization.TabStop = False
        Me.gbThrottleInitialization.Text = "スロットルセンサー"
        '
        'numThrottleMaxMV
        '
        Me.numThrottleMaxMV.Location = New System.Drawing.Point(185, 70)
        Me.numThrottleMaxMV.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numThrottleMaxMV.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.numThrottleMaxMV.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numThrottleMaxMV.Name = "numThrottleMaxMV"
        Me.numThrottleMaxMV.Size = New System.Drawing.Size(135, 25)
        Me.numThrottleMaxMV.TabIndex = 2
        Me.numThrottleMaxMV.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'numThrottleMinMV
        '
        Me.numThrottleMinMV.Location = New System.Drawing.Point(185, 32)
        Me.numThrottleMinMV.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.numThrottleMinMV.Maximum = New Decimal(New Integer() {4999, 0, 0, 0})
        Me.numThrottleMinMV.Name = "numThrottleMinMV"
        Me.numThrottleMinMV.Size = New System.Drawing.Size(135, 25)
        Me.numThrottleMinMV.TabIndex = 1
        Me.numThrottleMinMV.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'btnThrottleSettingSupport
        '
        Me.btnThrottleSettingSupport.Location = New System.Drawing.Point(17, 111)
        Me.btnThrottleSettingSupport.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnThrottleSettingSupport.Name = "btnThrottleSettingSupport"
        Me.btnThrottleSettingSupport.Size = New System.Drawing.Size(150, 34)
        Me.btnThrottleSettingSupport.TabIndex = 3
        Me.btnThrottleSettingSupport.Text = "サポート..."
        Me.btnThrottleSettingSupport.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 74)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(109, 18)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "全開/オープン"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 34)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(108, 18)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "全閉/クローズ"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.編集EToolStripMenuItem, Me.通信CToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(10, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(1043, 35)
        Me.MenuStrip1.TabIndex = 108
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定を開くOToolStripMenuItem, Me.上書き保存SToolStripMenuItem, Me.名前をつけて保存AToolStripMenuItem, Me.ToolStripMenuItem1, Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(98, 29)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '設定を開くOToolStripMenuItem
        '
        Me.設定を開くOToolStripMenuItem.Name = "設定を開くOToolStripMenuItem"
        Me.設定を開くOToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.設定を開くOToolStripMenuItem.Size = New System.Drawing.Size(281, 34)
        Me.設定を開くOToolStripMenuItem.Text = "開く(&O)..."
        '
        '上書き保存SToolStripMenuItem
        '
        Me.上書き保存SToolStripMenuItem.Enabled = False
        Me.上書き保存SToolStripMenuItem.Name = "上書き保存SToolStripMenuItem"
        Me.上書き保存SToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.上書き保存SToolStripMenuItem.Size = New System.Drawing.Size(281, 34)
        Me.上書き保存SToolStripMenuItem.Text = "上書き保存(&S)"
        '
        '名前をつけて保存AToolStripMenuItem
        '
        Me.名前をつけて保存AToolStripMenuItem.Enabled = False
        Me.名前をつけて保存AToolStripMenuItem.Name = "名前をつけて保存AToolStripMenuItem"
        Me.名前をつけて保存AToolStripMenuItem.Size = New System.Drawing.Size(281, 34)
        Me.名前をつけて保存AToolStripMenuItem.Text = "名前をつけて保存(&A)..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(278, 6)
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(281, 34)
        Me.終了XToolStripMenuItem.Text = "終了(X)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.切り取りToolStripMenuItem, Me.コピーCToolStripMenuItem, Me.貼り付けPToolStripMenuItem})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(83, 29)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        '切り取りToolStripMenuItem
        '
        Me.切り取りToolStripMenuItem.Enabled = False
        Me.切り取りToolStripMenuItem.Name = "切り取りToolStripMenuItem"
        Me.切り取りToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.切り取りToolStripMenuItem.Size = New System.Drawing.Size(270, 34)
        Me.切り取りToolStripMenuItem.Text = "切り取り(&X)"
        '
        'コピーCToolStripMenuItem
        '
        Me.コピーCToolStripMenuItem.Enabled = False
        Me.コピーCToolStripMenuItem.Name = "コピーCToolStripMenuItem"
        Me.コピーCToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーCToolStripMenuItem.Size = New System.Drawing.Size(270, 34)
        Me.コピーCToolStripMenuItem.Text = "コピー(&C)"
        '
        '貼り付けPToolStripMenuItem
        '
        Me.貼り付けPToolStripMenuItem.Enabled = False
        Me.貼り付けPToolStripMenuItem.Name = "貼り付けPToolStripMenuItem"
        Me.貼り付けPToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.貼り付けPToolStripMenuItem.Size = New System.Drawing.Size(270, 34)
        Me.貼り付けPToolStripMenuItem.Text = "貼り付け(&P)"
        '
        '通信CToolStripMenuItem
        '
        Me.通信CToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.接続RToolStripMenuItem, Me.書込WToolStripMenuItem, Me.内部値確認ToolStripMenuItem})
        Me.通信CToolStripMenuItem.Name = "通信CToolStripMenuItem"
        Me.通信CToolStripMenuItem.Size = New System.Drawing.Size(85, 29)
        Me.通信CToolStripMenuItem.Text = "通信(&C)"
        '
        '接続RToolStripMenuItem
        '
        Me.接続RToolStripMenuItem.Name = "接続RToolStripMenuItem"
        Me.接続RToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.接続RToolStripMenuItem.Size = New System.Drawing.Size(295, 34)
        Me.接続RToolStripMenuItem.Text = "読み込み(&R)"
        '
        '書込WToolStripMenuItem
        '
        Me.書込WToolStripMenuItem.Enabled = False
        Me.書込WToolStripMenuItem.Name = "書込WToolStripMenuItem"
        Me.書込WToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.書込WToolStripMenuItem.Size = New System.Drawing.Size(295, 34)
        Me.書込WToolStripMenuItem.Text = "書き込み(&W)"
        '
        '内部値確認ToolStripMenuItem
        '
        Me.内部値確認ToolStripMenuItem.Enabled = False
        Me.内部値確認ToolStripMenuItem.Name = "内部値確認ToolStripMenuItem"
        Me.内部値確認ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.内部値確認ToolStripMenuItem.Size = New System.Drawing.Size(295, 34)
        Me.内部値確認ToolStripMenuItem.Text = "内部値確認...(&T)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(95, 29)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(238, 34)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "設定ファイル|*.qcf"
        Me.OpenFileDialog1.Title = "設定を開く"
        '
        'gbButtonFunction
        '
        Me.gbButtonFunction.Controls.Add(Me.Label14)
        Me.gbButtonFunction.Controls.Add(Me.cmbButtonFunctionLearning)
        Me.gbButtonFunction.Controls.Add(Me.Label11)
        Me.gbButtonFunction.Controls.Add(Me.cmbButtonFunctionPower)
        Me.gbButtonFunction.Enabled = False
        Me.gbButtonFunction.Location = New System.Drawing.Point(20, 393)
        Me.gbButtonFunction.Name = "gbButtonFunction"
        Me.gbButtonFunction.Size = New System.Drawing.Size(340, 117)
        Me.gbButtonFunction.TabIndex = 30
        Me.gbButtonFunction.TabStop = False
        Me.gbButtonFunction.Text = "本体ボタン機能"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 76)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 18)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "ニュートラル学習"
        '
        'cmbButtonFunctionLearning
        '
        Me.cmbButtonFunctionLearning.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbButtonFunctionLearning.FormattingEnabled = True
        Me.cmbButtonFunctionLearning.Items.AddRange(New Object() {"未設定", "5回押し"})
        Me.cmbButtonFunctionLearning.Location = New System.Drawing.Point(177, 72)
        Me.cmbButtonFunctionLearning.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbButtonFunctionLearning.Name = "cmbButtonFunctionLearning"
        Me.cmbButtonFunctionLearning.Size = New System.Drawing.Size(144, 26)
        Me.cmbButtonFunctionLearning.TabIndex = 41
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 36)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "電源のオンオフ"
        '
        'cmbButtonFunctionPower
        '
        Me.cmbButtonFunctionPower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbButtonFunctionPower.FormattingEnabled = True
        Me.cmbButtonFunctionPower.Items.AddRange(New Object() {"未設定", "長押し"})
        Me.cmbButtonFunctionPower.Location = New System.Drawing.Point(177, 32)
        Me.cmbButtonFunctionPower.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbButtonFunctionPower.Name = "cmbButtonFunctionPower"
        Me.cmbButtonFunctionPower.Size = New System.Drawing.Size(144, 26)
        Me.cmbButtonFunctionPower.TabIndex = 40
        '
        'gbLedBrightness
        '
        Me.gbLedBrightness.Controls.Add(Me.Label25)
        Me.gbLedBrightness.Controls.Add(Me.cmbLedBrightnessRed)
        Me.gbLedBrightness.Controls.Add(Me.Label26)
        Me.gbLedBrightness.Controls.Add(Me.cmbLedBrightnessBlue)
        Me.gbLedBrightness.Enabled = False
        Me.gbLedBrightness.Location = New System.Drawing.Point(20, 516)
        Me.gbLedBrightness.Name = "gbLedBrightness"
        Me.gbLedBrightness.Size = New System.Drawing.Size(340, 78)
        Me.gbLedBrightness.TabIndex = 40
        Me.gbLedBrightness.TabStop = False
        Me.gbLedBrightness.Text = "本体LED輝度"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(197, 34)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(26, 18)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "赤"
        '
        'cmbLedBrightnessRed
        '
        Me.cmbLedBrightnessRed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLedBrightnessRed.FormattingEnabled = True
        Me.cmbLedBrightnessRed.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cmbLedBrightnessRed.Location = New System.Drawing.Point(232, 28)
        Me.cmbLedBrightnessRed.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbLedBrightnessRed.Name = "cmbLedBrightnessRed"
        Me.cmbLedBrightnessRed.Size = New System.Drawing.Size(87, 26)
        Me.cmbLedBrightnessRed.TabIndex = 41
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(13, 34)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(26, 18)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "青"
        '
        'cmbLedBrightnessBlue
        '
        Me.cmbLedBrightnessBlue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLedBrightnessBlue.FormattingEnabled = True
        Me.cmbLedBrightnessBlue.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cmbLedBrightnessBlue.Location = New System.Drawing.Point(48, 28)
        Me.cmbLedBrightnessBlue.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbLedBrightnessBlue.Name = "cmbLedBrightnessBlue"
        Me.cmbLedBrightnessBlue.Size = New System.Drawing.Size(87, 26)
        Me.cmbLedBrightnessBlue.TabIndex = 40
        '
        'gbAnalogOutput
        '
        Me.gbAnalogOutput.Controls.Add(Me.cmbAnalogOutputInverted)
        Me.gbAnalogOutput.Controls.Add(Me.Label41)
        Me.gbAnalogOutput.Enabled = False
        Me.gbAnalogOutput.Location = New System.Drawing.Point(20, 600)
        Me.gbAnalogOutput.Name = "gbAnalogOutput"
        Me.gbAnalogOutput.Size = New System.Drawing.Size(338, 72)
        Me.gbAnalogOutput.TabIndex = 50
        Me.gbAnalogOutput.TabStop = False
        Me.gbAnalogOutput.Text = "アナログ出力"
        '
        'cmbAnalogOutputInverted
        '
        Me.cmbAnalogOutputInverted.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnalogOutputInverted.FormattingEnabled = True
        Me.cmbAnalogOutputInverted.Items.AddRange(New Object() {"しない", "する"})
        Me.cmbAnalogOutputInverted.Location = New System.Drawing.Point(177, 30)
        Me.cmbAnalogOutputInverted.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbAnalogOutputInverted.Name = "cmbAnalogOutputInverted"
        Me.cmbAnalogOutputInverted.Size = New System.Drawing.Size(144, 26)
        Me.cmbAnalogOutputInverted.TabIndex = 42
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(13, 33)
        Me.Label41.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(116, 18)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "出力電圧反転"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1043, 850)
        Me.Controls.Add(Me.gbAnalogOutput)
        Me.Controls.Add(Me.gbLedBrightness)
        Me.Controls.Add(Me.gbButtonFunction)
        Me.Controls.Add(Me.gbSwitchingPlus)
        Me.Controls.Add(Me.gbSwitchingMinus)
        Me.Controls.Add(Me.gbThrottleInitialization)
        Me.Controls.Add(Me.gbPressureInitialization)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1065, 906)
        Me.MinimumSize = New System.Drawing.Size(595, 392)
        Me.Name = "Form1"
        Me.Text = "Title"
        Me.gbPressureInitialization.ResumeLayout(False)
        Me.gbPressureInitialization.PerformLayout()
        CType(Me.numPressureWidthAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPressureNutoralAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnPercentMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSwitchingMinus.ResumeLayout(False)
        Me.gbSwitchingMinus.PerformLayout()
        Me.gbEx2Minus.ResumeLayout(False)
        Me.gbEx2Minus.PerformLayout()
        CType(Me.numOnVoltMaxEx2Minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnVoltMinEx2Minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnTimeEx2Minus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEx1Minus.ResumeLayout(False)
        Me.gbEx1Minus.PerformLayout()
        CType(Me.numOnVoltMaxEx1Minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnVoltMinEx1Minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnTimeEx1Minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnTimeMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThrottlePercentMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnRecognitionCountMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIgnoreTimeMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSwitchingPlus.ResumeLayout(False)
        Me.gbSwitchingPlus.PerformLayout()
        Me.gbEx2Plus.ResumeLayout(False)
        Me.gbEx2Plus.PerformLayout()
        CType(Me.numOnVoltMaxEx2Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnVoltMinEx2Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnTimeEx2Plus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEx1Plus.ResumeLayout(False)
        Me.gbEx1Plus.PerformLayout()
        CType(Me.numOnVoltMaxEx1Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnVoltMinEx1Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnTimeEx1Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnPercentPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnTimePlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThrottlePercentPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOnRecognitionCountPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIgnoreTimePlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbThrottleInitialization.ResumeLayout(False)
        Me.gbThrottleInitialization.PerformLayout()
        CType(Me.numThrottleMaxMV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numThrottleMinMV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbButtonFunction.ResumeLayout(False)
        Me.gbButtonFunction.PerformLayout()
        Me.gbLedBrightness.ResumeLayout(False)
        Me.gbLedBrightness.PerformLayout()
        Me.gbAnalogOutput.ResumeLayout(False)
        Me.gbAnalogOutput.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
