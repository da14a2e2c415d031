<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonPenColor = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButtonPenSize = New System.Windows.Forms.ToolStripDropDownButton
        Me.PenSize1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PenSize2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PenSize3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PenSize4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButtonLcdColor = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelCalibration = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBoxPenDown = New System.Windows.Forms.PictureBox
        Me.LabelTime = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ButtonDisconnect = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.ButtonCalibration = New System.Windows.Forms.Button
        Me.TextBoxLcdMsg = New System.Windows.Forms.TextBox
        Me.ButtonLcdClear = New System.Windows.Forms.Button
        Me.ButtonTxMsg = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblXpos = New System.Windows.Forms.Label
        Me.lblYpos = New System.Windows.Forms.Label
        Me.lblXinp = New System.Windows.Forms.Label
        Me.lblYinp = New System.Windows.Forms.Label
        Me.lblXmin = New System.Windows.Forms.Label
        Me.lblYmin = New System.Windows.Forms.Label
        Me.lblXmax = New System.Windows.Forms.Label
        Me.lblYmax = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBoxPenDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPenColor, Me.ToolStripDropDownButtonPenSize, Me.ToolStripButtonLcdColor})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(455, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonPenColor
        '
        Me.ToolStripButtonPenColor.Image = CType(resources.GetObject("ToolStripButtonPenColor.Image"), System.Drawing.Image)
        Me.ToolStripButtonPenColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPenColor.Name = "ToolStripButtonPenColor"
        Me.ToolStripButtonPenColor.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripButtonPenColor.Text = "ペンカラー"
        '
        'ToolStripDropDownButtonPenSize
        '
        Me.ToolStripDropDownButtonPenSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PenSize1ToolStripMenuItem, Me.PenSize2ToolStripMenuItem, Me.PenSize3ToolStripMenuItem, Me.PenSize4ToolStripMenuItem})
        Me.ToolStripDropDownButtonPenSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonPenSize.Name = "ToolStripDropDownButtonPenSize"
        Me.ToolStripDropDownButtonPenSize.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripDropDownButtonPenSize.Text = "ペンサイズ"
        '
        'PenSize1ToolStripMenuItem
        '
        Me.PenSize1ToolStripMenuItem.Name = "PenSize1ToolStripMenuItem"
        Me.PenSize1ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.PenSize1ToolStripMenuItem.Text = "サイズ１"
        '
        'PenSize2ToolStripMenuItem
        '
        Me.PenSize2ToolStripMenuItem.Name = "PenSize2ToolStripMenuItem"
        Me.PenSize2ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.PenSize2ToolStripMenuItem.Text = "サイズ２"
        '
        'PenSize3ToolStripMenuItem
        '
        Me.PenSize3ToolStripMenuItem.Name = "PenSize3ToolStripMenuItem"
        Me.PenSize3ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.PenSize3ToolStripMenuItem.Text = "サイズ３"
        '
        'PenSize4ToolStripMenuItem
        '
        Me.PenSize4ToolStripMenuItem.Name = "PenSize4ToolStripMenuItem"
        Me.PenSize4ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.PenSize4ToolStripMenuItem.Text = "サイズ４"
        '
        'ToolStripButtonLcdColor
        '
        Me.ToolStripButtonLcdColor.Image = CType(resources.GetObject("ToolStripButtonLcdColor.Image"), System.Drawing.Image)
        Me.ToolStripButtonLcdColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLcdColor.Name = "ToolStripButtonLcdColor"
        Me.ToolStripButtonLcdColor.Size = New System.Drawing.Size(98, 22)
        Me.ToolStripButtonLcdColor.Text = "LCDクリアカラー"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblYmax)
        Me.Panel1.Controls.Add(Me.lblXmax)
        Me.Panel1.Controls.Add(Me.lblYmin)
        Me.Panel1.Controls.Add(Me.lblXmin)
        Me.Panel1.Controls.Add(Me.lblYinp)
        Me.Panel1.Controls.Add(Me.lblXinp)
        Me.Panel1.Controls.Add(Me.lblYpos)
        Me.Panel1.Controls.Add(Me.lblXpos)
        Me.Panel1.Controls.Add(Me.LabelCalibration)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(12, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(431, 100)
        Me.Panel1.TabIndex = 1
        '
        'LabelCalibration
        '
        Me.LabelCalibration.AutoSize = True
        Me.LabelCalibration.BackColor = System.Drawing.Color.Orange
        Me.LabelCalibration.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCalibration.ForeColor = System.Drawing.Color.Aqua
        Me.LabelCalibration.Location = New System.Drawing.Point(182, 13)
        Me.LabelCalibration.Name = "LabelCalibration"
        Me.LabelCalibration.Size = New System.Drawing.Size(71, 12)
        Me.LabelCalibration.TabIndex = 18
        Me.LabelCalibration.Text = "Calibration"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(324, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 12)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Ymax"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(324, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 12)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Xmax"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(224, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Ymin"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(224, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 12)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Xmin"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(118, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Y入力"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(118, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "X入力"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y座標"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "X座標"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(22, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Touch Panel Monitor"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PictureBoxPenDown)
        Me.Panel2.Location = New System.Drawing.Point(295, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(120, 32)
        Me.Panel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ペンダウン"
        '
        'PictureBoxPenDown
        '
        Me.PictureBoxPenDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PictureBoxPenDown.Location = New System.Drawing.Point(72, 10)
        Me.PictureBoxPenDown.Name = "PictureBoxPenDown"
        Me.PictureBoxPenDown.Size = New System.Drawing.Size(24, 12)
        Me.PictureBoxPenDown.TabIndex = 0
        Me.PictureBoxPenDown.TabStop = False
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Location = New System.Drawing.Point(158, 13)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(109, 12)
        Me.LabelTime.TabIndex = 18
        Me.LabelTime.Text = "2010/12/31 12:00:00"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.LabelTime)
        Me.Panel3.Controls.Add(Me.ButtonDisconnect)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.ButtonCalibration)
        Me.Panel3.Controls.Add(Me.TextBoxLcdMsg)
        Me.Panel3.Controls.Add(Me.ButtonLcdClear)
        Me.Panel3.Controls.Add(Me.ButtonTxMsg)
        Me.Panel3.Location = New System.Drawing.Point(12, 134)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(431, 164)
        Me.Panel3.TabIndex = 2
        '
        'ButtonDisconnect
        '
        Me.ButtonDisconnect.Location = New System.Drawing.Point(304, 123)
        Me.ButtonDisconnect.Name = "ButtonDisconnect"
        Me.ButtonDisconnect.Size = New System.Drawing.Size(120, 32)
        Me.ButtonDisconnect.TabIndex = 4
        Me.ButtonDisconnect.Text = "コネクション切断"
        Me.ButtonDisconnect.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(22, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "LCD Text Message"
        '
        'ButtonCalibration
        '
        Me.ButtonCalibration.Location = New System.Drawing.Point(304, 85)
        Me.ButtonCalibration.Name = "ButtonCalibration"
        Me.ButtonCalibration.Size = New System.Drawing.Size(120, 32)
        Me.ButtonCalibration.TabIndex = 3
        Me.ButtonCalibration.Text = "タッチパネルの較正"
        Me.ButtonCalibration.UseVisualStyleBackColor = True
        '
        'TextBoxLcdMsg
        '
        Me.TextBoxLcdMsg.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLcdMsg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBoxLcdMsg.Location = New System.Drawing.Point(3, 43)
        Me.TextBoxLcdMsg.MaxLength = 240
        Me.TextBoxLcdMsg.Multiline = True
        Me.TextBoxLcdMsg.Name = "TextBoxLcdMsg"
        Me.TextBoxLcdMsg.Size = New System.Drawing.Size(287, 96)
        Me.TextBoxLcdMsg.TabIndex = 1
        '
        'ButtonLcdClear
        '
        Me.ButtonLcdClear.Location = New System.Drawing.Point(304, 9)
        Me.ButtonLcdClear.Name = "ButtonLcdClear"
        Me.ButtonLcdClear.Size = New System.Drawing.Size(120, 32)
        Me.ButtonLcdClear.TabIndex = 5
        Me.ButtonLcdClear.Text = "LCDクリア"
        Me.ButtonLcdClear.UseVisualStyleBackColor = True
        '
        'ButtonTxMsg
        '
        Me.ButtonTxMsg.Location = New System.Drawing.Point(304, 47)
        Me.ButtonTxMsg.Name = "ButtonTxMsg"
        Me.ButtonTxMsg.Size = New System.Drawing.Size(120, 32)
        Me.ButtonTxMsg.TabIndex = 2
        Me.ButtonTxMsg.Text = "メッセージ送信"
        Me.ButtonTxMsg.UseVisualStyleBackColor = True
        '
        'lblXpos
        '
        Me.lblXpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXpos.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXpos.Location = New System.Drawing.Point(60, 40)
        Me.lblXpos.Name = "lblXpos"
        Me.lblXpos.Size = New System.Drawing.Size(40, 21)
        Me.lblXpos.TabIndex = 19
        Me.lblXpos.Text = "0"
        Me.lblXpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYpos
        '
        Me.lblYpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYpos.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYpos.Location = New System.Drawing.Point(60, 66)
        Me.lblYpos.Name = "lblYpos"
        Me.lblYpos.Size = New System.Drawing.Size(40, 21)
        Me.lblYpos.TabIndex = 20
        Me.lblYpos.Text = "0"
        Me.lblYpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXinp
        '
        Me.lblXinp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXinp.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXinp.Location = New System.Drawing.Point(160, 40)
        Me.lblXinp.Name = "lblXinp"
        Me.lblXinp.Size = New System.Drawing.Size(52, 21)
        Me.lblXinp.TabIndex = 21
        Me.lblXinp.Text = "0x0000"
        Me.lblXinp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYinp
        '
        Me.lblYinp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYinp.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYinp.Location = New System.Drawing.Point(160, 66)
        Me.lblYinp.Name = "lblYinp"
        Me.lblYinp.Size = New System.Drawing.Size(52, 21)
        Me.lblYinp.TabIndex = 22
        Me.lblYinp.Text = "0x0000"
        Me.lblYinp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXmin
        '
        Me.lblXmin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXmin.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXmin.Location = New System.Drawing.Point(260, 40)
        Me.lblXmin.Name = "lblXmin"
        Me.lblXmin.Size = New System.Drawing.Size(52, 21)
        Me.lblXmin.TabIndex = 23
        Me.lblXmin.Text = "0x0000"
        Me.lblXmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYmin
        '
        Me.lblYmin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYmin.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYmin.Location = New System.Drawing.Point(260, 66)
        Me.lblYmin.Name = "lblYmin"
        Me.lblYmin.Size = New System.Drawing.Size(52, 21)
        Me.lblYmin.TabIndex = 24
        Me.lblYmin.Text = "0x0000"
        Me.lblYmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXmax
        '
        Me.lblXmax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXmax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXmax.Location = New System.Drawing.Point(360, 40)
        Me.lblXmax.Name = "lblXmax"
        Me.lblXmax.Size = New System.Drawing.Size(52, 21)
        Me.lblXmax.TabIndex = 25
        Me.lblXmax.Text = "0x0000"
        Me.lblXmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYmax
        '
        Me.lblYmax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYmax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYmax.Location = New System.Drawing.Point(360, 66)
        Me.lblYmax.Name = "lblYmax"
        Me.lblYmax.Size = New System.Drawing.Size(52, 21)
        Me.lblYmax.TabIndex = 26
        Me.lblYmax.Text = "0x0000"
        Me.lblYmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 310)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.Text = "LAN接続"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBoxPenDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonPenColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButtonPenSize As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PenSize1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PenSize2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PenSize3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PenSize4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonLcdColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPenDown As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ButtonTxMsg As System.Windows.Forms.Button
    Friend WithEvents TextBoxLcdMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ButtonLcdClear As System.Windows.Forms.Button
    Friend WithEvents ButtonCalibration As System.Windows.Forms.Button
    Friend WithEvents ButtonDisconnect As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelCalibration As System.Windows.Forms.Label
    Friend WithEvents lblXpos As System.Windows.Forms.Label
    Friend WithEvents lblXinp As System.Windows.Forms.Label
    Friend WithEvents lblYpos As System.Windows.Forms.Label
    Friend WithEvents lblYmax As System.Windows.Forms.Label
    Friend WithEvents lblXmax As System.Windows.Forms.Label
    Friend WithEvents lblYmin As System.Windows.Forms.Label
    Friend WithEvents lblXmin As System.Windows.Forms.Label
    Friend WithEvents lblYinp As System.Windows.Forms.Label
End Class
