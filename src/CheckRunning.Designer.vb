<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckRunning
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckRunning))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblPressureNow = New System.Windows.Forms.Label()
        Me.lblPressureMin = New System.Windows.Forms.Label()
        Me.lblPressureMax = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblThrottleNow = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblThrottleMin = New System.Windows.Forms.Label()
        Me.lblThrottleMax = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSwitchStatusMinus = New System.Windows.Forms.Label()
        Me.lblSwitchStatusPlus = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOutput1 = New System.Windows.Forms.Label()
        Me.lblOutput2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbExVolt = New System.Windows.Forms.GroupBox()
        Me.lblExVoltNow = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblExVoltMin = New System.Windows.Forms.Label()
        Me.lblExVoltMax = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbExVolt.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 90)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "最小"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(143, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "最大"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(599, 284)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(125, 34)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "クリア(&X)"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'lblPressureNow
        '
        Me.lblPressureNow.AutoSize = True
        Me.lblPressureNow.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureNow.Location = New System.Drawing.Point(10, 22)
        Me.lblPressureNow.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureNow.Name = "lblPressureNow"
        Me.lblPressureNow.Size = New System.Drawing.Size(66, 48)
        Me.lblPressureNow.TabIndex = 0
        Me.lblPressureNow.Text = "NA"
        '
        'lblPressureMin
        '
        Me.lblPressureMin.AutoSize = True
        Me.lblPressureMin.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureMin.Location = New System.Drawing.Point(13, 111)
        Me.lblPressureMin.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureMin.Name = "lblPressureMin"
        Me.lblPressureMin.Size = New System.Drawing.Size(66, 48)
        Me.lblPressureMin.TabIndex = 0
        Me.lblPressureMin.Text = "NA"
        '
        'lblPressureMax
        '
        Me.lblPressureMax.AutoSize = True
        Me.lblPressureMax.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressureMax.Location = New System.Drawing.Point(140, 111)
        Me.lblPressureMax.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblPressureMax.Name = "lblPressureMax"
        Me.lblPressureMax.Size = New System.Drawing.Size(66, 48)
        Me.lblPressureMax.TabIndex = 0
        Me.lblPressureMax.Text = "NA"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblPressureNow)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblPressureMin)
        Me.GroupBox1.Controls.Add(Me.lblPressureMax)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 18)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(273, 168)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "圧力(%)"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(734, 284)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(125, 34)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblThrottleNow)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblThrottleMin)
        Me.GroupBox2.Controls.Add(Me.lblThrottleMax)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(303, 18)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(273, 168)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "スロットル(%)"
        '
        'lblThrottleNow
        '
        Me.lblThrottleNow.AutoSize = True
        Me.lblThrottleNow.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThrottleNow.Location = New System.Drawing.Point(10, 22)
        Me.lblThrottleNow.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblThrottleNow.Name = "lblThrottleNow"
        Me.lblThrottleNow.Size = New System.Drawing.Size(66, 48)
        Me.lblThrottleNow.TabIndex = 0
        Me.lblThrottleNow.Text = "NA"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 90)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 18)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "最小"
        '
        'lblThrottleMin
        '
        Me.lblThrottleMin.AutoSize = True
        Me.lblThrottleMin.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThrottleMin.Location = New System.Drawing.Point(13, 111)
        Me.lblThrottleMin.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblThrottleMin.Name = "lblThrottleMin"
        Me.lblThrottleMin.Size = New System.Drawing.Size(66, 48)
        Me.lblThrottleMin.TabIndex = 0
        Me.lblThrottleMin.Text = "NA"
        '
        'lblThrottleMax
        '
        Me.lblThrottleMax.AutoSize = True
        Me.lblThrottleMax.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThrottleMax.Location = New System.Drawing.Point(140, 111)
        Me.lblThrottleMax.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblThrottleMax.Name = "lblThrottleMax"
        Me.lblThrottleMax.Size = New System.Drawing.Size(66, 48)
        Me.lblThrottleMax.TabIndex = 0
        Me.lblThrottleMax.Text = "NA"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(143, 90)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 18)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "最大"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblSwitchStatusMinus)
        Me.GroupBox3.Controls.Add(Me.lblSwitchStatusPlus)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Location = New System.Drawing.Point(20, 195)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(273, 123)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "スイッチング内部状態"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 38)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "マイナス側"
        '
        'lblSwitchStatusMinus
        '
        Me.lblSwitchStatusMinus.AutoSize = True
        Me.lblSwitchStatusMinus.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSwitchStatusMinus.Location = New System.Drawing.Point(17, 64)
        Me.lblSwitchStatusMinus.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblSwitchStatusMinus.Name = "lblSwitchStatusMinus"
        Me.lblSwitchStatusMinus.Size = New System.Drawing.Size(63, 36)
        Me.lblSwitchStatusMinus.TabIndex = 0
        Me.lblSwitchStatusMinus.Text = "NA"
        '
        'lblSwitchStatusPlus
        '
        Me.lblSwitchStatusPlus.AutoSize = True
        Me.lblSwitchStatusPlus.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSwitchStatusPlus.Location = New System.Drawing.Point(143, 64)
        Me.lblSwitchStatusPlus.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblSwitchStatusPlus.Name = "lblSwitchStatusPlus"
        Me.lblSwitchStatusPlus.Size = New System.Drawing.Size(63, 36)
        Me.lblSwitchStatusPlus.TabIndex = 0
        Me.lblSwitchStatusPlus.Text = "NA"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(143, 38)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 18)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "プラス側"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.lblOutput1)
        Me.GroupBox4.Controls.Add(Me.lblOutput2)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(303, 195)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(273, 123)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "デジタル出力"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ポート1"
        '
        'lblOutput1
        '
        Me.lblOutput1.AutoSize = True
        Me.lblOutput1.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOutput1.Location = New System.Drawing.Point(17, 64)
        Me.lblOutput1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblOutput1.Name = "lblOutput1"
        Me.lblOutput1.Size = New System.Drawing.Size(63, 36)
        Me.lblOutput1.TabIndex = 0
        Me.lblOutput1.Text = "NA"
        '
        'lblOutput2
        '
        Me.lblOutput2.AutoSize = True
        Me.lblOutput2.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOutput2.Location = New System.Drawing.Point(143, 64)
        Me.lblOutput2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblOutput2.Name = "lblOutput2"
        Me.lblOutput2.Size = New System.Drawing.Size(63, 36)
        Me.lblOutput2.TabIndex = 0
        Me.lblOutput2.Text = "NA"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(143, 38)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 18)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "ポート2"
        '
        'gbExVolt
        '
        Me.gbExVolt.Controls.Add(Me.lblExVoltNow)
        Me.gbExVolt.Controls.Add(Me.Label6)
        Me.gbExVolt.Controls.Add(Me.lblExVoltMin)
        Me.gbExVolt.Controls.Add(Me.lblExVoltMax)
        Me.gbExVolt.Controls.Add(Me.Label12)
        Me.gbExVolt.Location = New System.Drawing.Point(586, 18)
        Me.gbExVolt.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbExVolt.Name = "gbExVolt"
        Me.gbExVolt.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.gbExVolt.Size = New System.Drawing.Size(273, 168)
        Me.gbExVolt.TabIndex = 2
        Me.gbExVolt.TabStop = False
        Me.gbExVolt.Text = "外部入力拡張電圧(mV)"
        '
        'lblExVoltNow
        '
        Me.lblExVoltNow.AutoSize = True
        Me.lblExVoltNow.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExVoltNow.Location = New System.Drawing.Point(10, 22)
        Me.lblExVoltNow.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblExVoltNow.Name = "lblExVoltNow"
        Me.lblExVoltNow.Size = New System.Drawing.Size(66, 48)
        Me.lblExVoltNow.TabIndex = 0
        Me.lblExVoltNow.Text = "NA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 90)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "最小"
        '
        'lblExVoltMin
        '
        Me.lblExVoltMin.AutoSize = True
        Me.lblExVoltMin.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExVoltMin.Location = New System.Drawing.Point(13, 111)
        Me.lblExVoltMin.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblExVoltMin.Name = "lblExVoltMin"
        Me.lblExVoltMin.Size = New System.Drawing.Size(66, 48)
        Me.lblExVoltMin.TabIndex = 0
        Me.lblExVoltMin.Text = "NA"
        '
        'lblExVoltMax
        '
        Me.lblExVoltMax.AutoSize = True
        Me.lblExVoltMax.Font = New System.Drawing.Font("Consolas", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExVoltMax.Location = New System.Drawing.Point(140, 111)
        Me.lblExVoltMax.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblExVoltMax.Name = "lblExVoltMax"
        Me.lblExVoltMax.Size = New System.Drawing.Size(66, 48)
        Me.lblExVoltMax.TabIndex = 0
        Me.lblExVoltMax.Text = "NA"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(143, 90)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 18)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "最大"
        '
        'CheckRunning
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(880, 337)
        Me.Controls.Add(Me.gbExVolt)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.Name = "CheckRunning"
        Me.Text = "内部値確認"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbExVolt.ResumeLayout(False)
        Me.gbExVolt.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblPressureNow As System.Windows.Forms.Label
    Friend WithEvents lblPressureMin As System.Windows.Forms.Label
    Friend WithEvents lblPressureMax As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents lblThrottleNow As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblThrottleMin As Label
    Friend WithEvents lblThrottleMax As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lblSwitchStatusMinus As Label
    Friend WithEvents lblSwitchStatusPlus As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblOutput1 As Label
    Friend WithEvents lblOutput2 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents gbExVolt As GroupBox
    Friend WithEvents lblExVoltNow As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblExVoltMin As Label
    Friend WithEvents lblExVoltMax As Label
    Friend WithEvents Label12 As Label
End Class
