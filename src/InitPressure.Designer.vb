<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitPressure
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitPressure))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPressureNowAD = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPressureWidthMaxAD = New System.Windows.Forms.Label()
        Me.lblPressureWidthMinAD = New System.Windows.Forms.Label()
        Me.btnSetNutoral = New System.Windows.Forms.Button()
        Me.lblPressureNutoralAD = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSetPressureWidth = New System.Windows.Forms.Button()
        Me.lblPressureWidthAD = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 158)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "現在の値"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 158)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ニュートラルからの幅"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(258, 226)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "大きい側"
        '
        'lblPressureNowAD
        '
        Me.lblPressureNowAD.AutoSize = True
        Me.lblPressureNowAD.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureNowAD.Location = New System.Drawing.Point(15, 176)
        Me.lblPressureNowAD.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureNowAD.Name = "lblPressureNowAD"
        Me.lblPressureNowAD.Size = New System.Drawing.Size(38, 42)
        Me.lblPressureNowAD.TabIndex = 0
        Me.lblPressureNowAD.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(258, 190)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 18)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "少ない側"
        '
        'lblPressureWidthMaxAD
        '
        Me.lblPressureWidthMaxAD.AutoSize = True
        Me.lblPressureWidthMaxAD.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureWidthMaxAD.Location = New System.Drawing.Point(350, 212)
        Me.lblPressureWidthMaxAD.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureWidthMaxAD.Name = "lblPressureWidthMaxAD"
        Me.lblPressureWidthMaxAD.Size = New System.Drawing.Size(38, 42)
        Me.lblPressureWidthMaxAD.TabIndex = 0
        Me.lblPressureWidthMaxAD.Text = "0"
        '
        'lblPressureWidthMinAD
        '
        Me.lblPressureWidthMinAD.AutoSize = True
        Me.lblPressureWidthMinAD.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureWidthMinAD.Location = New System.Drawing.Point(350, 177)
        Me.lblPressureWidthMinAD.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureWidthMinAD.Name = "lblPressureWidthMinAD"
        Me.lblPressureWidthMinAD.Size = New System.Drawing.Size(38, 42)
        Me.lblPressureWidthMinAD.TabIndex = 1
        Me.lblPressureWidthMinAD.Text = "0"
        '
        'btnSetNutoral
        '
        Me.btnSetNutoral.Location = New System.Drawing.Point(20, 267)
        Me.btnSetNutoral.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnSetNutoral.Name = "btnSetNutoral"
        Me.btnSetNutoral.Size = New System.Drawing.Size(175, 34)
        Me.btnSetNutoral.TabIndex = 1
        Me.btnSetNutoral.Text = "ニュートラル設定"
        Me.btnSetNutoral.UseVisualStyleBackColor = True
        '
        'lblPressureNutoralAD
        '
        Me.lblPressureNutoralAD.AutoSize = True
        Me.lblPressureNutoralAD.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureNutoralAD.Location = New System.Drawing.Point(220, 268)
        Me.lblPressureNutoralAD.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureNutoralAD.Name = "lblPressureNutoralAD"
        Me.lblPressureNutoralAD.Size = New System.Drawing.Size(31, 34)
        Me.lblPressureNutoralAD.TabIndex = 3
        Me.lblPressureNutoralAD.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 14)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(443, 18)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "圧力センサーの設定を行います。数字はセンサーの生値です。"
        '
        'btnSetPressureWidth
        '
        Me.btnSetPressureWidth.Enabled = False
        Me.btnSetPressureWidth.Location = New System.Drawing.Point(22, 312)
        Me.btnSetPressureWidth.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnSetPressureWidth.Name = "btnSetPressureWidth"
        Me.btnSetPressureWidth.Size = New System.Drawing.Size(173, 34)
        Me.btnSetPressureWidth.TabIndex = 2
        Me.btnSetPressureWidth.Text = "認識幅設定"
        Me.btnSetPressureWidth.UseVisualStyleBackColor = True
        '
        'lblPressureWidthAD
        '
        Me.lblPressureWidthAD.AutoSize = True
        Me.lblPressureWidthAD.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureWidthAD.Location = New System.Drawing.Point(220, 314)
        Me.lblPressureWidthAD.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureWidthAD.Name = "lblPressureWidthAD"
        Me.lblPressureWidthAD.Size = New System.Drawing.Size(31, 34)
        Me.lblPressureWidthAD.TabIndex = 5
        Me.lblPressureWidthAD.Text = "0"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(335, 368)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(125, 34)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(470, 368)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(125, 34)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "決定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 81)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 18)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "1. シフトレバーに触れない状態で [ニュートラル設定] ボタンを押す"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 110)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(560, 18)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "2. レバーの前後にそれぞれ強く圧力を加え、その後 [認識幅設定] ボタンを押す"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 38)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(477, 18)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "あとから再設定できますし、また標準設定画面でも調整可能です。"
        '
        'InitPressure
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(653, 422)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblPressureWidthAD)
        Me.Controls.Add(Me.btnSetPressureWidth)
        Me.Controls.Add(Me.lblPressureNutoralAD)
        Me.Controls.Add(Me.btnSetNutoral)
        Me.Controls.Add(Me.lblPressureWidthMinAD)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPressureWidthMaxAD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPressureNowAD)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InitPressure"
        Me.Text = "圧力センサー設定サポート"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblPressureNowAD As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblPressureWidthMaxAD As Label
    Friend WithEvents lblPressureWidthMinAD As Label
    Friend WithEvents btnSetNutoral As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents btnSetPressureWidth As Button
    Friend WithEvents lblPressureWidthAD As Label
    Friend WithEvents lblPressureNutoralAD As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Timer1 As Timer
End Class
