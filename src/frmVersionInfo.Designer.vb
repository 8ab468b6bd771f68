<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVersionInfo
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
    Me.lblProductName = New System.Windows.Forms.Label()
    Me.lblVersion = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lblFirmwareNo = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lblComPort = New System.Windows.Forms.Label()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'lblProductName
    '
    Me.lblProductName.AutoSize = True
    Me.lblProductName.Location = New System.Drawing.Point(24, 18)
    Me.lblProductName.Name = "lblProductName"
    Me.lblProductName.Size = New System.Drawing.Size(125, 12)
    Me.lblProductName.TabIndex = 0
    Me.lblProductName.Text = "Flatshifter Connector"
    '
    'lblVersion
    '
    Me.lblVersion.AutoSize = True
    Me.lblVersion.Location = New System.Drawing.Point(24, 40)
    Me.lblVersion.Name = "lblVersion"
    Me.lblVersion.Size = New System.Drawing.Size(45, 12)
    Me.lblVersion.TabIndex = 1
    Me.lblVersion.Text = "Version"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(24, 70)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(77, 12)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "ファームウェア"
    '
    'lblFirmwareNo
    '
    Me.lblFirmwareNo.AutoSize = True
    Me.lblFirmwareNo.Location = New System.Drawing.Point(120, 70)
    Me.lblFirmwareNo.Name = "lblFirmwareNo"
    Me.lblFirmwareNo.Size = New System.Drawing.Size(17, 12)
    Me.lblFirmwareNo.TabIndex = 3
    Me.lblFirmwareNo.Text = "NA"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(24, 92)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(60, 12)
    Me.Label2.TabIndex = 4
    Me.Label2.Text = "COMポート"
    '
    'lblComPort
    '
    Me.lblComPort.AutoSize = True
    Me.lblComPort.Location = New System.Drawing.Point(120, 92)
    Me.lblComPort.Name = "lblComPort"
    Me.lblComPort.Size = New System.Drawing.Size(17, 12)
    Me.lblComPort.TabIndex = 5
    Me.lblComPort.Text = "NA"
    '
    'btnOK
    '
    Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnOK.Location = New System.Drawing.Point(176, 120)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 6
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'frmVersionInfo
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnOK
    Me.ClientSize = New System.Drawing.Size(270, 158)
    Me.Controls.Add(Me.lblProductName)
    Me.Controls.Add(Me.lblVersion)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblFirmwareNo)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.lblComPort)
    Me.Controls.Add(Me.btnOK)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmVersionInfo"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "バージョン情報"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblProductName As System.Windows.Forms.Label
  Friend WithEvents lblVersion As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lblFirmwareNo As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents lblComPort As System.Windows.Forms.Label
  Friend WithEvents btnOK As System.Windows.Forms.Button

End Class
