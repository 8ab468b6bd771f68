<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitGearPosition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitGearPosition))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblExVoltNowMV = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnGearPos1 = New System.Windows.Forms.Button()
        Me.lblGearPos1MV = New System.Windows.Forms.Label()
        Me.lblGearPos2MV = New System.Windows.Forms.Label()
        Me.btnGearPos2 = New System.Windows.Forms.Button()
        Me.lblGearPos4MV = New System.Windows.Forms.Label()
        Me.btnGearPos4 = New System.Windows.Forms.Button()
        Me.lblGearPos3MV = New System.Windows.Forms.Label()
        Me.btnGearPos3 = New System.Windows.Forms.Button()
        Me.lblGearPos7MV = New System.Windows.Forms.Label()
        Me.btnGearPos7 = New System.Windows.Forms.Button()
        Me.lblGearPos6MV = New System.Windows.Forms.Label()
        Me.btnGearPos6 = New System.Windows.Forms.Button()
        Me.lblGearPos5MV = New System.Windows.Forms.Label()
        Me.btnGearPos5 = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblGearPosNMV = New System.Windows.Forms.Label()
        Me.btnGearPosN = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "各ギアポジションの電圧を設定します"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(237, 23)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "※ 5Vより大きい電圧入力不可"
        '
        'lblExVoltNowMV
        '
        Me.lblExVoltNowMV.AutoSize = True
        Me.lblExVoltNowMV.Font = New System.Drawing.Font("Meiryo UI", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExVoltNowMV.Location = New System.Drawing.Point(171, 94)
        Me.lblExVoltNowMV.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblExVoltNowMV.Name = "lblExVoltNowMV"
        Me.lblExVoltNowMV.Size = New System.Drawing.Size(40, 41)
        Me.lblExVoltNowMV.TabIndex = 27
        Me.lblExVoltNowMV.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 103)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 23)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "現在の値(mV)"
        '
        'btnGearPos1
        '
        Me.btnGearPos1.Location = New System.Drawing.Point(28, 200)
        Me.btnGearPos1.Name = "btnGearPos1"
        Me.btnGearPos1.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos1.TabIndex = 29
        Me.btnGearPos1.Text = "1速"
        Me.btnGearPos1.UseVisualStyleBackColor = True
        '
        'lblGearPos1MV
        '
        Me.lblGearPos1MV.AutoSize = True
        Me.lblGearPos1MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos1MV.Location = New System.Drawing.Point(160, 197)
        Me.lblGearPos1MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos1MV.Name = "lblGearPos1MV"
        Me.lblGearPos1MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos1MV.TabIndex = 36
        Me.lblGearPos1MV.Text = "0"
        '
        'lblGearPos2MV
        '
        Me.lblGearPos2MV.AutoSize = True
        Me.lblGearPos2MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos2MV.Location = New System.Drawing.Point(160, 237)
        Me.lblGearPos2MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos2MV.Name = "lblGearPos2MV"
        Me.lblGearPos2MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos2MV.TabIndex = 38
        Me.lblGearPos2MV.Text = "0"
        '
        'btnGearPos2
        '
        Me.btnGearPos2.Location = New System.Drawing.Point(28, 240)
        Me.btnGearPos2.Name = "btnGearPos2"
        Me.btnGearPos2.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos2.TabIndex = 37
        Me.btnGearPos2.Text = "2速"
        Me.btnGearPos2.UseVisualStyleBackColor = True
        '
        'lblGearPos4MV
        '
        Me.lblGearPos4MV.AutoSize = True
        Me.lblGearPos4MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos4MV.Location = New System.Drawing.Point(424, 158)
        Me.lblGearPos4MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos4MV.Name = "lblGearPos4MV"
        Me.lblGearPos4MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos4MV.TabIndex = 42
        Me.lblGearPos4MV.Text = "0"
        '
        'btnGearPos4
        '
        Me.btnGearPos4.Location = New System.Drawing.Point(292, 161)
        Me.btnGearPos4.Name = "btnGearPos4"
        Me.btnGearPos4.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos4.TabIndex = 41
        Me.btnGearPos4.Text = "4速"
        Me.btnGearPos4.UseVisualStyleBackColor = True
        '
        'lblGearPos3MV
        '
        Me.lblGearPos3MV.AutoSize = True
        Me.lblGearPos3MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos3MV.Location = New System.Drawing.Point(160, 277)
        Me.lblGearPos3MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos3MV.Name = "lblGearPos3MV"
        Me.lblGearPos3MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos3MV.TabIndex = 40
        Me.lblGearPos3MV.Text = "0"
        '
        'btnGearPos3
        '
        Me.btnGearPos3.Location = New System.Drawing.Point(28, 280)
        Me.btnGearPos3.Name = "btnGearPos3"
        Me.btnGearPos3.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos3.TabIndex = 39
        Me.btnGearPos3.Text = "3速"
        Me.btnGearPos3.UseVisualStyleBackColor = True
        '
        'lblGearPos7MV
        '
        Me.lblGearPos7MV.AutoSize = True
        Me.lblGearPos7MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos7MV.Location = New System.Drawing.Point(424, 280)
        Me.lblGearPos7MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos7MV.Name = "lblGearPos7MV"
        Me.lblGearPos7MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos7MV.TabIndex = 48
        Me.lblGearPos7MV.Text = "0"
        '
        'btnGearPos7
        '
        Me.btnGearPos7.Location = New System.Drawing.Point(292, 283)
        Me.btnGearPos7.Name = "btnGearPos7"
        Me.btnGearPos7.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos7.TabIndex = 47
        Me.btnGearPos7.Text = "7速"
        Me.btnGearPos7.UseVisualStyleBackColor = True
        '
        'lblGearPos6MV
        '
        Me.lblGearPos6MV.AutoSize = True
        Me.lblGearPos6MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos6MV.Location = New System.Drawing.Point(424, 240)
        Me.lblGearPos6MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos6MV.Name = "lblGearPos6MV"
        Me.lblGearPos6MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos6MV.TabIndex = 46
        Me.lblGearPos6MV.Text = "0"
        '
        'btnGearPos6
        '
        Me.btnGearPos6.Location = New System.Drawing.Point(292, 243)
        Me.btnGearPos6.Name = "btnGearPos6"
        Me.btnGearPos6.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos6.TabIndex = 45
        Me.btnGearPos6.Text = "6速"
        Me.btnGearPos6.UseVisualStyleBackColor = True
        '
        'lblGearPos5MV
        '
        Me.lblGearPos5MV.AutoSize = True
        Me.lblGearPos5MV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPos5MV.Location = New System.Drawing.Point(424, 200)
        Me.lblGearPos5MV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPos5MV.Name = "lblGearPos5MV"
        Me.lblGearPos5MV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPos5MV.TabIndex = 44
        Me.lblGearPos5MV.Text = "0"
        '
        'btnGearPos5
        '
        Me.btnGearPos5.Location = New System.Drawing.Point(292, 203)
        Me.btnGearPos5.Name = "btnGearPos5"
        Me.btnGearPos5.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPos5.TabIndex = 43
        Me.btnGearPos5.Text = "5速"
        Me.btnGearPos5.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(367, 366)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(138, 34)
        Me.btnOK.TabIndex = 50
        Me.btnOK.Text = "決定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(219, 366)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(138, 34)
        Me.btnCancel.TabIndex = 49
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'lblGearPosNMV
        '
        Me.lblGearPosNMV.AutoSize = True
        Me.lblGearPosNMV.Font = New System.Drawing.Font("Meiryo UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGearPosNMV.Location = New System.Drawing.Point(160, 157)
        Me.lblGearPosNMV.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblGearPosNMV.Name = "lblGearPosNMV"
        Me.lblGearPosNMV.Size = New System.Drawing.Size(34, 36)
        Me.lblGearPosNMV.TabIndex = 52
        Me.lblGearPosNMV.Text = "0"
        '
        'btnGearPosN
        '
        Me.btnGearPosN.Location = New System.Drawing.Point(28, 160)
        Me.btnGearPosN.Name = "btnGearPosN"
        Me.btnGearPosN.Size = New System.Drawing.Size(124, 34)
        Me.btnGearPosN.TabIndex = 51
        Me.btnGearPosN.Text = "N"
        Me.btnGearPosN.UseVisualStyleBackColor = True
        '
        'InitGearPosition
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(558, 417)
        Me.Controls.Add(Me.lblGearPosNMV)
        Me.Controls.Add(Me.btnGearPosN)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblGearPos7MV)
        Me.Controls.Add(Me.btnGearPos7)
        Me.Controls.Add(Me.lblGearPos6MV)
        Me.Controls.Add(Me.btnGearPos6)
        Me.Controls.Add(Me.lblGearPos5MV)
        Me.Controls.Add(Me.btnGearPos5)
        Me.Controls.Add(Me.lblGearPos4MV)
        Me.Controls.Add(Me.btnGearPos4)
        Me.Controls.Add(Me.lblGearPos3MV)
        Me.Controls.Add(Me.btnGearPos3)
        Me.Controls.Add(Me.lblGearPos2MV)
        Me.Controls.Add(Me.btnGearPos2)
        Me.Controls.Add(Me.lblGearPos1MV)
        Me.Controls.Add(Me.btnGearPos1)
        Me.Controls.Add(Me.lblExVoltNowMV)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InitGearPosition"
        Me.Text = "ギアポジション電圧設定サポート"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents lblExVoltNowMV As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents btnGearPos1 As Windows.Forms.Button
    Friend WithEvents lblGearPos1MV As Windows.Forms.Label
    Friend WithEvents lblGearPos2MV As Windows.Forms.Label
    Friend WithEvents btnGearPos2 As Windows.Forms.Button
    Friend WithEvents lblGearPos4MV As Windows.Forms.Label
    Friend WithEvents btnGearPos4 As Windows.Forms.Button
    Friend WithEvents lblGearPos3MV As Windows.Forms.Label
    Friend WithEvents btnGearPos3 As Windows.Forms.Button
    Friend WithEvents lblGearPos7MV As Windows.Forms.Label
    Friend WithEvents btnGearPos7 As Windows.Forms.Button
    Friend WithEvents lblGearPos6MV As Windows.Forms.Label
    Friend WithEvents btnGearPos6 As Windows.Forms.Button
    Friend WithEvents lblGearPos5MV As Windows.Forms.Label
    Friend WithEvents btnGearPos5 As Windows.Forms.Button
    Friend WithEvents btnOK As Windows.Forms.Button
    Friend WithEvents btnCancel As Windows.Forms.Button
    Friend WithEvents Timer1 As Windows.Forms.Timer
    Friend WithEvents lblGearPosNMV As Windows.Forms.Label
    Friend WithEvents btnGearPosN As Windows.Forms.Button
End Class
