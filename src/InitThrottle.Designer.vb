<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitThrottle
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

  'Windows フォーム デザイナで必要です。
  Private components As System.ComponentModel.IContainer

  'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
  'Windows フォーム デザイナを使用して変更できます。  
  'コード エディタを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitThrottle))
    Me.btnOK = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.lblThrottleMaxMV = New System.Windows.Forms.Label()
    Me.lblThrottleMinMV = New System.Windows.Forms.Label()
    Me.lblThrottleNowMV = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.lblCaption = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout()
    '
    'btnOK
    '
    Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnOK.Enabled = False
    Me.btnOK.Location = New System.Drawing.Point(322, 208)
    Me.btnOK.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(125, 34)
    Me.btnOK.TabIndex = 24
    Me.btnOK.Text = "決定"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Location = New System.Drawing.Point(187, 208)
    Me.btnCancel.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(125, 34)
    Me.btnCancel.TabIndex = 23
    Me.btnCancel.Text = "キャンセル"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'lblThrottleMaxMV
    '
    Me.lblThrottleMaxMV.AutoSize = True
    Me.lblThrottleMaxMV.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblThrottleMaxMV.Location = New System.Drawing.Point(308, 152)
    Me.lblThrottleMaxMV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblThrottleMaxMV.Name = "lblThrottleMaxMV"
    Me.lblThrottleMaxMV.Size = New System.Drawing.Size(31, 34)
    Me.lblThrottleMaxMV.TabIndex = 22
    Me.lblThrottleMaxMV.Text = "0"
    '
    'lblThrottleMinMV
    '
    Me.lblThrottleMinMV.AutoSize = True
    Me.lblThrottleMinMV.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblThrottleMinMV.Location = New System.Drawing.Point(308, 112)
    Me.lblThrottleMinMV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblThrottleMinMV.Name = "lblThrottleMinMV"
    Me.lblThrottleMinMV.Size = New System.Drawing.Size(31, 34)
    Me.lblThrottleMinMV.TabIndex = 21
    Me.lblThrottleMinMV.Text = "0"
    '
    'lblThrottleNowMV
    '
    Me.lblThrottleNowMV.AutoSize = True
    Me.lblThrottleNowMV.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblThrottleNowMV.Location = New System.Drawing.Point(18, 142)
    Me.lblThrottleNowMV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblThrottleNowMV.Name = "lblThrottleNowMV"
    Me.lblThrottleNowMV.Size = New System.Drawing.Size(38, 42)
    Me.lblThrottleNowMV.TabIndex = 14
    Me.lblThrottleNowMV.Text = "0"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(22, 120)
    Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(77, 18)
    Me.Label1.TabIndex = 15
    Me.Label1.Text = "現在の値"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(218, 120)
    Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(62, 18)
    Me.Label2.TabIndex = 15
    Me.Label2.Text = "最小値"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(218, 159)
    Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(62, 18)
    Me.Label3.TabIndex = 15
    Me.Label3.Text = "最大値"
    '
    'lblCaption
    '
    Me.lblCaption.AutoSize = True
    Me.lblCaption.Location = New System.Drawing.Point(20, 20)
    Me.lblCaption.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblCaption.Name = "lblCaption"
    Me.lblCaption.Size = New System.Drawing.Size(388, 18)
    Me.lblCaption.TabIndex = 25
    Me.lblCaption.Text = "スロットルを全閉(クローズ)・全開(オープン)してください。"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(20, 45)
    Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(343, 18)
    Me.Label4.TabIndex = 25
    Me.Label4.Text = "この時の最小・最大内部入力値を記録します。"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(20, 70)
    Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(345, 18)
    Me.Label5.TabIndex = 25
    Me.Label5.Text = "※ 0-5V。範囲外の電圧では装置が故障します"
    '
    'Timer1
    '
    Me.Timer1.Interval = 50
    '
    'InitThrottle
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnCancel
    Me.ClientSize = New System.Drawing.Size(483, 266)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.lblCaption)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.lblThrottleMaxMV)
    Me.Controls.Add(Me.lblThrottleMinMV)
    Me.Controls.Add(Me.lblThrottleNowMV)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "InitThrottle"
    Me.Text = "スロットル開度設定サポート"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents lblThrottleMaxMV As System.Windows.Forms.Label
  Friend WithEvents lblThrottleMinMV As System.Windows.Forms.Label
  Friend WithEvents lblThrottleNowMV As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents lblCaption As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
