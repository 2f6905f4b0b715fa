<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Form は コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
Me.groupBoxRgb = New System.Windows.Forms.GroupBox()
Me.pictureBoxRgb = New System.Windows.Forms.PictureBox()
Me.labelRgbR = New System.Windows.Forms.Label()
Me.numericUpDownRgbR = New System.Windows.Forms.NumericUpDown()
Me.numericUpDownRgbG = New System.Windows.Forms.NumericUpDown()
Me.labelRgbG = New System.Windows.Forms.Label()
Me.numericUpDownRgbB = New System.Windows.Forms.NumericUpDown()
Me.labelRgbB = New System.Windows.Forms.Label()
Me.numericUpDownCmyY = New System.Windows.Forms.NumericUpDown()
Me.labelCmyY = New System.Windows.Forms.Label()
Me.groupBoxCmy = New System.Windows.Forms.GroupBox()
Me.numericUpDownCmyM = New System.Windows.Forms.NumericUpDown()
Me.labelCmyM = New System.Windows.Forms.Label()
Me.numericUpDownCmyC = New System.Windows.Forms.NumericUpDown()
Me.labelCmyC = New System.Windows.Forms.Label()
Me.pictureBoxCmy = New System.Windows.Forms.PictureBox()
Me.groupBoxHsv = New System.Windows.Forms.GroupBox()
Me.numericUpDownHsvV = New System.Windows.Forms.NumericUpDown()
Me.labelHsvV = New System.Windows.Forms.Label()
Me.numericUpDownHsvS = New System.Windows.Forms.NumericUpDown()
Me.labelHsvS = New System.Windows.Forms.Label()
Me.numericUpDownHsvH = New System.Windows.Forms.NumericUpDown()
Me.labelHsvH = New System.Windows.Forms.Label()
Me.pictureBoxHsv = New System.Windows.Forms.PictureBox()
Me.groupBoxRgb.SuspendLayout()
CType(Me.pictureBoxRgb, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownRgbR, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownRgbG, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownRgbB, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownCmyY, System.ComponentModel.ISupportInitialize).BeginInit()
Me.groupBoxCmy.SuspendLayout()
CType(Me.numericUpDownCmyM, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownCmyC, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.pictureBoxCmy, System.ComponentModel.ISupportInitialize).BeginInit()
Me.groupBoxHsv.SuspendLayout()
CType(Me.numericUpDownHsvV, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownHsvS, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.numericUpDownHsvH, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.pictureBoxHsv, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
' 
' groupBoxRgb
' 
Me.groupBoxRgb.Controls.Add(Me.numericUpDownRgbB)
Me.groupBoxRgb.Controls.Add(Me.labelRgbB)
Me.groupBoxRgb.Controls.Add(Me.numericUpDownRgbG)
Me.groupBoxRgb.Controls.Add(Me.labelRgbG)
Me.groupBoxRgb.Controls.Add(Me.numericUpDownRgbR)
Me.groupBoxRgb.Controls.Add(Me.labelRgbR)
Me.groupBoxRgb.Controls.Add(Me.pictureBoxRgb)
Me.groupBoxRgb.Location = New System.Drawing.Point(12, 12)
Me.groupBoxRgb.Name = "groupBoxRgb"
Me.groupBoxRgb.Size = New System.Drawing.Size(133, 215)
Me.groupBoxRgb.TabIndex = 0
Me.groupBoxRgb.TabStop = False
Me.groupBoxRgb.Text = "RGB"
' 
' pictureBoxRgb
' 
Me.pictureBoxRgb.Location = New System.Drawing.Point(6, 18)
Me.pictureBoxRgb.Name = "pictureBoxRgb"
Me.pictureBoxRgb.Size = New System.Drawing.Size(120, 120)
Me.pictureBoxRgb.TabIndex = 0
Me.pictureBoxRgb.TabStop = False
' 
' labelRgbR
' 
Me.labelRgbR.AutoSize = True
Me.labelRgbR.Location = New System.Drawing.Point(6, 143)
Me.labelRgbR.Name = "labelRgbR"
Me.labelRgbR.Size = New System.Drawing.Size(13, 12)
Me.labelRgbR.TabIndex = 1
Me.labelRgbR.Text = "R"
' 
' numericUpDownRgbR
' 
Me.numericUpDownRgbR.Location = New System.Drawing.Point(25, 141)
Me.numericUpDownRgbR.Name = "numericUpDownRgbR"
Me.numericUpDownRgbR.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownRgbR.TabIndex = 3
' 
' numericUpDownRgbG
' 
Me.numericUpDownRgbG.Location = New System.Drawing.Point(25, 166)
Me.numericUpDownRgbG.Name = "numericUpDownRgbG"
Me.numericUpDownRgbG.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownRgbG.TabIndex = 5
' 
' labelRgbG
' 
Me.labelRgbG.AutoSize = True
Me.labelRgbG.Location = New System.Drawing.Point(6, 168)
Me.labelRgbG.Name = "labelRgbG"
Me.labelRgbG.Size = New System.Drawing.Size(13, 12)
Me.labelRgbG.TabIndex = 4
Me.labelRgbG.Text = "G"
' 
' numericUpDownRgbB
' 
Me.numericUpDownRgbB.Location = New System.Drawing.Point(25, 191)
Me.numericUpDownRgbB.Name = "numericUpDownRgbB"
Me.numericUpDownRgbB.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownRgbB.TabIndex = 7
' 
' labelRgbB
' 
Me.labelRgbB.AutoSize = True
Me.labelRgbB.Location = New System.Drawing.Point(6, 193)
Me.labelRgbB.Name = "labelRgbB"
Me.labelRgbB.Size = New System.Drawing.Size(13, 12)
Me.labelRgbB.TabIndex = 6
Me.labelRgbB.Text = "B"
' 
' numericUpDownCmyY
' 
Me.numericUpDownCmyY.Location = New System.Drawing.Point(25, 191)
Me.numericUpDownCmyY.Name = "numericUpDownCmyY"
Me.numericUpDownCmyY.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownCmyY.TabIndex = 7
' 
' labelCmyY
' 
Me.labelCmyY.AutoSize = True
Me.labelCmyY.Location = New System.Drawing.Point(6, 193)
Me.labelCmyY.Name = "labelCmyY"
Me.labelCmyY.Size = New System.Drawing.Size(12, 12)
Me.labelCmyY.TabIndex = 6
Me.labelCmyY.Text = "Y"
' 
' groupBoxCmy
' 
Me.groupBoxCmy.Controls.Add(Me.numericUpDownCmyY)
Me.groupBoxCmy.Controls.Add(Me.labelCmyY)
Me.groupBoxCmy.Controls.Add(Me.numericUpDownCmyM)
Me.groupBoxCmy.Controls.Add(Me.labelCmyM)
Me.groupBoxCmy.Controls.Add(Me.numericUpDownCmyC)
Me.groupBoxCmy.Controls.Add(Me.labelCmyC)
Me.groupBoxCmy.Controls.Add(Me.pictureBoxCmy)
Me.groupBoxCmy.Location = New System.Drawing.Point(151, 12)
Me.groupBoxCmy.Name = "groupBoxCmy"
Me.groupBoxCmy.Size = New System.Drawing.Size(133, 215)
Me.groupBoxCmy.TabIndex = 1
Me.groupBoxCmy.TabStop = False
Me.groupBoxCmy.Text = "CMY"
' 
' numericUpDownCmyM
' 
Me.numericUpDownCmyM.Location = New System.Drawing.Point(25, 166)
Me.numericUpDownCmyM.Name = "numericUpDownCmyM"
Me.numericUpDownCmyM.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownCmyM.TabIndex = 5
' 
' labelCmyM
' 
Me.labelCmyM.AutoSize = True
Me.labelCmyM.Location = New System.Drawing.Point(6, 168)
Me.labelCmyM.Name = "labelCmyM"
Me.labelCmyM.Size = New System.Drawing.Size(14, 12)
Me.labelCmyM.TabIndex = 4
Me.labelCmyM.Text = "M"
' 
' numericUpDownCmyC
' 
Me.numericUpDownCmyC.Location = New System.Drawing.Point(25, 141)
Me.numericUpDownCmyC.Name = "numericUpDownCmyC"
Me.numericUpDownCmyC.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownCmyC.TabIndex = 3
' 
' labelCmyC
' 
Me.labelCmyC.AutoSize = True
Me.labelCmyC.Location = New System.Drawing.Point(6, 143)
Me.labelCmyC.Name = "labelCmyC"
Me.labelCmyC.Size = New System.Drawing.Size(13, 12)
Me.labelCmyC.TabIndex = 1
Me.labelCmyC.Text = "C"
' 
' pictureBoxCmy
' 
Me.pictureBoxCmy.Location = New System.Drawing.Point(6, 18)
Me.pictureBoxCmy.Name = "pictureBoxCmy"
Me.pictureBoxCmy.Size = New System.Drawing.Size(120, 120)
Me.pictureBoxCmy.TabIndex = 0
Me.pictureBoxCmy.TabStop = False
' 
' groupBoxHsv
' 
Me.groupBoxHsv.Controls.Add(Me.numericUpDownHsvV)
Me.groupBoxHsv.Controls.Add(Me.labelHsvV)
Me.groupBoxHsv.Controls.Add(Me.numericUpDownHsvS)
Me.groupBoxHsv.Controls.Add(Me.labelHsvS)
Me.groupBoxHsv.Controls.Add(Me.numericUpDownHsvH)
Me.groupBoxHsv.Controls.Add(Me.labelHsvH)
Me.groupBoxHsv.Controls.Add(Me.pictureBoxHsv)
Me.groupBoxHsv.Location = New System.Drawing.Point(290, 12)
Me.groupBoxHsv.Name = "groupBoxHsv"
Me.groupBoxHsv.Size = New System.Drawing.Size(133, 215)
Me.groupBoxHsv.TabIndex = 2
Me.groupBoxHsv.TabStop = False
Me.groupBoxHsv.Text = "HSV"
' 
' numericUpDownHsvV
' 
Me.numericUpDownHsvV.Location = New System.Drawing.Point(25, 191)
Me.numericUpDownHsvV.Name = "numericUpDownHsvV"
Me.numericUpDownHsvV.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownHsvV.TabIndex = 7
' 
' labelHsvV
' 
Me.labelHsvV.AutoSize = True
Me.labelHsvV.Location = New System.Drawing.Point(6, 193)
Me.labelHsvV.Name = "labelHsvV"
Me.labelHsvV.Size = New System.Drawing.Size(13, 12)
Me.labelHsvV.TabIndex = 6
Me.labelHsvV.Text = "V"
' 
' numericUpDownHsvS
' 
Me.numericUpDownHsvS.Location = New System.Drawing.Point(25, 166)
Me.numericUpDownHsvS.Name = "numericUpDownHsvS"
Me.numericUpDownHsvS.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownHsvS.TabIndex = 5
' 
' labelHsvS
' 
Me.labelHsvS.AutoSize = True
Me.labelHsvS.Location = New System.Drawing.Point(6, 168)
Me.labelHsvS.Name = "labelHsvS"
Me.labelHsvS.Size = New System.Drawing.Size(12, 12)
Me.labelHsvS.TabIndex = 4
Me.labelHsvS.Text = "S"
' 
' numericUpDownHsvH
' 
Me.numericUpDownHsvH.Location = New System.Drawing.Point(25, 141)
Me.numericUpDownHsvH.Name = "numericUpDownHsvH"
Me.numericUpDownHsvH.Size = New System.Drawing.Size(55, 19)
Me.numericUpDownHsvH.TabIndex = 3
' 
' labelHsvH
' 
Me.labelHsvH.AutoSize = True
Me.labelHsvH.Location = New System.Drawing.Point(6, 143)
Me.labelHsvH.Name = "labelHsvH"
Me.labelHsvH.Size = New System.Drawing.Size(13, 12)
Me.labelHsvH.TabIndex = 1
Me.labelHsvH.Text = "H"
' 
' pictureBoxHsv
' 
Me.pictureBoxHsv.Location = New System.Drawing.Point(6, 18)
Me.pictureBoxHsv.Name = "pictureBoxHsv"
Me.pictureBoxHsv.Size = New System.Drawing.Size(120, 120)
Me.pictureBoxHsv.TabIndex = 0
Me.pictureBoxHsv.TabStop = False
' 
' MainWindow
' 
Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 12F)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(434, 235)
Me.Controls.Add(Me.groupBoxHsv)
Me.Controls.Add(Me.groupBoxCmy)
Me.Controls.Add(Me.groupBoxRgb)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "MainWindow"
Me.Text = "ColorModelPreview"
Me.groupBoxRgb.ResumeLayout(False)
Me.groupBoxRgb.PerformLayout()
CType(Me.pictureBoxRgb, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownRgbR, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownRgbG, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownRgbB, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownCmyY, System.ComponentModel.ISupportInitialize).EndInit()
Me.groupBoxCmy.ResumeLayout(False)
Me.groupBoxCmy.PerformLayout()
CType(Me.numericUpDownCmyM, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownCmyC, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.pictureBoxCmy, System.ComponentModel.ISupportInitialize).EndInit()
Me.groupBoxHsv.ResumeLayout(False)
Me.groupBoxHsv.PerformLayout()
CType(Me.numericUpDownHsvV, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownHsvS, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.numericUpDownHsvH, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.pictureBoxHsv, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
Friend WithEvents groupBoxRgb As System.Windows.Forms.GroupBox
Friend WithEvents pictureBoxRgb As System.Windows.Forms.PictureBox
Friend WithEvents numericUpDownRgbR As System.Windows.Forms.NumericUpDown
Friend WithEvents labelRgbR As System.Windows.Forms.Label
Friend WithEvents numericUpDownRgbB As System.Windows.Forms.NumericUpDown
Friend WithEvents labelRgbB As System.Windows.Forms.Label
Friend WithEvents numericUpDownRgbG As System.Windows.Forms.NumericUpDown
Friend WithEvents labelRgbG As System.Windows.Forms.Label
Friend WithEvents numericUpDownCmyY As System.Windows.Forms.NumericUpDown
Friend WithEvents labelCmyY As System.Windows.Forms.Label
Friend WithEvents groupBoxCmy As System.Windows.Forms.GroupBox
Friend WithEvents numericUpDownCmyM As System.Windows.Forms.NumericUpDown
Friend WithEvents labelCmyM As System.Windows.Forms.Label
Friend WithEvents numericUpDownCmyC As System.Windows.Forms.NumericUpDown
Friend WithEvents labelCmyC As System.Windows.Forms.Label
Friend WithEvents pictureBoxCmy As System.Windows.Forms.PictureBox
Friend WithEvents groupBoxHsv As System.Windows.Forms.GroupBox
Friend WithEvents numericUpDownHsvV As System.Windows.Forms.NumericUpDown
Friend WithEvents labelHsvV As System.Windows.Forms.Label
Friend WithEvents numericUpDownHsvS As System.Windows.Forms.NumericUpDown
Friend WithEvents labelHsvS As System.Windows.Forms.Label
Friend WithEvents numericUpDownHsvH As System.Windows.Forms.NumericUpDown
Friend WithEvents labelHsvH As System.Windows.Forms.Label
Friend WithEvents pictureBoxHsv As System.Windows.Forms.PictureBox

End Class
