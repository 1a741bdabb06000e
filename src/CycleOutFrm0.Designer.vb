<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CycleOutFrm0
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CycleOutFrm0))
        Me.sLbl = New System.Windows.Forms.Label
        Me.hLbl = New System.Windows.Forms.Label
        Me.DensLbl = New System.Windows.Forms.Label
        Me.Plbl = New System.Windows.Forms.Label
        Me.TLbl = New System.Windows.Forms.Label
        Me.sRad = New System.Windows.Forms.RadioButton
        Me.hRad = New System.Windows.Forms.RadioButton
        Me.DensRad = New System.Windows.Forms.RadioButton
        Me.PrRad = New System.Windows.Forms.RadioButton
        Me.TempRad = New System.Windows.Forms.RadioButton
        Me.SingleStageGrp = New System.Windows.Forms.GroupBox
        Me.SingleStage6But = New System.Windows.Forms.TextBox
        Me.SingleStage5But = New System.Windows.Forms.TextBox
        Me.SingleStage11But = New System.Windows.Forms.TextBox
        Me.SingleStage10But = New System.Windows.Forms.TextBox
        Me.SingleStage9But = New System.Windows.Forms.TextBox
        Me.SingleStage8But = New System.Windows.Forms.TextBox
        Me.SingleStage7But = New System.Windows.Forms.TextBox
        Me.SingleStage1But = New System.Windows.Forms.TextBox
        Me.SingleStage2But = New System.Windows.Forms.TextBox
        Me.SingleStage3But = New System.Windows.Forms.TextBox
        Me.SingleStage4But = New System.Windows.Forms.TextBox
        Me.SaveImageBut = New System.Windows.Forms.Button
        Me.CopyBut = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintBut = New System.Windows.Forms.Button
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.FluidLBL = New System.Windows.Forms.Label
        Me.ClockLBL = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SingleStageGrp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sLbl
        '
        Me.sLbl.AutoSize = True
        Me.sLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sLbl.Location = New System.Drawing.Point(55, 126)
        Me.sLbl.Name = "sLbl"
        Me.sLbl.Size = New System.Drawing.Size(66, 13)
        Me.sLbl.TabIndex = 9
        Me.sLbl.Text = "Btu/(lb °F)"
        '
        'hLbl
        '
        Me.hLbl.AutoSize = True
        Me.hLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hLbl.Location = New System.Drawing.Point(55, 97)
        Me.hLbl.Name = "hLbl"
        Me.hLbl.Size = New System.Drawing.Size(45, 13)
        Me.hLbl.TabIndex = 8
        Me.hLbl.Text = "Label4"
        '
        'DensLbl
        '
        Me.DensLbl.AutoSize = True
        Me.DensLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DensLbl.Location = New System.Drawing.Point(55, 69)
        Me.DensLbl.Name = "DensLbl"
        Me.DensLbl.Size = New System.Drawing.Size(45, 13)
        Me.DensLbl.TabIndex = 7
        Me.DensLbl.Text = "Label3"
        '
        'Plbl
        '
        Me.Plbl.AutoSize = True
        Me.Plbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plbl.Location = New System.Drawing.Point(55, 39)
        Me.Plbl.Name = "Plbl"
        Me.Plbl.Size = New System.Drawing.Size(45, 13)
        Me.Plbl.TabIndex = 6
        Me.Plbl.Text = "Label2"
        '
        'TLbl
        '
        Me.TLbl.AutoSize = True
        Me.TLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLbl.Location = New System.Drawing.Point(55, 10)
        Me.TLbl.Name = "TLbl"
        Me.TLbl.Size = New System.Drawing.Size(45, 13)
        Me.TLbl.TabIndex = 5
        Me.TLbl.Text = "Label1"
        '
        'sRad
        '
        Me.sRad.Appearance = System.Windows.Forms.Appearance.Button
        Me.sRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sRad.Location = New System.Drawing.Point(7, 121)
        Me.sRad.Name = "sRad"
        Me.sRad.Size = New System.Drawing.Size(42, 23)
        Me.sRad.TabIndex = 4
        Me.sRad.TabStop = True
        Me.sRad.Text = "s"
        Me.sRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.sRad.UseVisualStyleBackColor = True
        '
        'hRad
        '
        Me.hRad.Appearance = System.Windows.Forms.Appearance.Button
        Me.hRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hRad.Location = New System.Drawing.Point(7, 92)
        Me.hRad.Name = "hRad"
        Me.hRad.Size = New System.Drawing.Size(42, 23)
        Me.hRad.TabIndex = 3
        Me.hRad.TabStop = True
        Me.hRad.Text = "h"
        Me.hRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.hRad.UseVisualStyleBackColor = True
        '
        'DensRad
        '
        Me.DensRad.Appearance = System.Windows.Forms.Appearance.Button
        Me.DensRad.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DensRad.Location = New System.Drawing.Point(6, 63)
        Me.DensRad.Name = "DensRad"
        Me.DensRad.Size = New System.Drawing.Size(43, 23)
        Me.DensRad.TabIndex = 2
        Me.DensRad.TabStop = True
        Me.DensRad.Text = "r"
        Me.DensRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DensRad.UseVisualStyleBackColor = True
        '
        'PrRad
        '
        Me.PrRad.Appearance = System.Windows.Forms.Appearance.Button
        Me.PrRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrRad.Location = New System.Drawing.Point(6, 34)
        Me.PrRad.Name = "PrRad"
        Me.PrRad.Size = New System.Drawing.Size(43, 23)
        Me.PrRad.TabIndex = 1
        Me.PrRad.TabStop = True
        Me.PrRad.Text = "P"
        Me.PrRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PrRad.UseVisualStyleBackColor = True
        '
        'TempRad
        '
        Me.TempRad.Appearance = System.Windows.Forms.Appearance.Button
        Me.TempRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempRad.Location = New System.Drawing.Point(7, 5)
        Me.TempRad.Name = "TempRad"
        Me.TempRad.Size = New System.Drawing.Size(42, 24)
        Me.TempRad.TabIndex = 0
        Me.TempRad.TabStop = True
        Me.TempRad.Text = "T"
        Me.TempRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TempRad.UseVisualStyleBackColor = True
        '
        'SingleStageGrp
        '
        Me.SingleStageGrp.BackColor = System.Drawing.SystemColors.Window
        Me.SingleStageGrp.BackgroundImage = Global.CYCLE_D_HX.My.Resources.Resources.SingleStageIHXOutput
        Me.SingleStageGrp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SingleStageGrp.Controls.Add(Me.SingleStage6But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage5But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage11But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage10But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage9But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage8But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage7But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage1But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage2But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage3But)
        Me.SingleStageGrp.Controls.Add(Me.SingleStage4But)
        Me.SingleStageGrp.Location = New System.Drawing.Point(153, 13)
        Me.SingleStageGrp.Name = "SingleStageGrp"
        Me.SingleStageGrp.Size = New System.Drawing.Size(487, 467)
        Me.SingleStageGrp.TabIndex = 1
        Me.SingleStageGrp.TabStop = False
        '
        'SingleStage6But
        '
        Me.SingleStage6But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage6But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage6But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage6But.Location = New System.Drawing.Point(120, 24)
        Me.SingleStage6But.Name = "SingleStage6But"
        Me.SingleStage6But.ReadOnly = True
        Me.SingleStage6But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage6But.TabIndex = 6
        Me.SingleStage6But.Tag = "6"
        Me.SingleStage6But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage5But
        '
        Me.SingleStage5But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage5But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage5But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage5But.Location = New System.Drawing.Point(282, 24)
        Me.SingleStage5But.Name = "SingleStage5But"
        Me.SingleStage5But.ReadOnly = True
        Me.SingleStage5But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage5But.TabIndex = 5
        Me.SingleStage5But.Tag = "5"
        Me.SingleStage5But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage11But
        '
        Me.SingleStage11But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage11But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage11But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage11But.Location = New System.Drawing.Point(361, 371)
        Me.SingleStage11But.Name = "SingleStage11But"
        Me.SingleStage11But.ReadOnly = True
        Me.SingleStage11But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage11But.TabIndex = 11
        Me.SingleStage11But.Tag = "11"
        Me.SingleStage11But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage10But
        '
        Me.SingleStage10But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage10But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage10But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage10But.Location = New System.Drawing.Point(293, 403)
        Me.SingleStage10But.Name = "SingleStage10But"
        Me.SingleStage10But.ReadOnly = True
        Me.SingleStage10But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage10But.TabIndex = 10
        Me.SingleStage10But.Tag = "10"
        Me.SingleStage10But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage9But
        '
        Me.SingleStage9But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage9But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage9But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage9But.Location = New System.Drawing.Point(103, 403)
        Me.SingleStage9But.Name = "SingleStage9But"
        Me.SingleStage9But.ReadOnly = True
        Me.SingleStage9But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage9But.TabIndex = 9
        Me.SingleStage9But.Tag = "9"
        Me.SingleStage9But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage8But
        '
        Me.SingleStage8But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage8But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage8But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage8But.Location = New System.Drawing.Point(22, 299)
        Me.SingleStage8But.Name = "SingleStage8But"
        Me.SingleStage8But.ReadOnly = True
        Me.SingleStage8But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage8But.TabIndex = 8
        Me.SingleStage8But.Tag = "8"
        Me.SingleStage8But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage7But
        '
        Me.SingleStage7But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage7But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage7But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage7But.Location = New System.Drawing.Point(39, 55)
        Me.SingleStage7But.Name = "SingleStage7But"
        Me.SingleStage7But.ReadOnly = True
        Me.SingleStage7But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage7But.TabIndex = 7
        Me.SingleStage7But.Tag = "7"
        Me.SingleStage7But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage1But
        '
        Me.SingleStage1But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage1But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage1But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage1But.Location = New System.Drawing.Point(333, 213)
        Me.SingleStage1But.Name = "SingleStage1But"
        Me.SingleStage1But.ReadOnly = True
        Me.SingleStage1But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage1But.TabIndex = 1
        Me.SingleStage1But.Tag = "1"
        Me.SingleStage1But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage2But
        '
        Me.SingleStage2But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage2But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage2But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage2But.Location = New System.Drawing.Point(416, 178)
        Me.SingleStage2But.Name = "SingleStage2But"
        Me.SingleStage2But.ReadOnly = True
        Me.SingleStage2But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage2But.TabIndex = 2
        Me.SingleStage2But.Tag = "2"
        Me.SingleStage2But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage3But
        '
        Me.SingleStage3But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage3But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage3But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage3But.Location = New System.Drawing.Point(416, 102)
        Me.SingleStage3But.Name = "SingleStage3But"
        Me.SingleStage3But.ReadOnly = True
        Me.SingleStage3But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage3But.TabIndex = 3
        Me.SingleStage3But.Tag = "3"
        Me.SingleStage3But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SingleStage4But
        '
        Me.SingleStage4But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SingleStage4But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SingleStage4But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SingleStage4But.Location = New System.Drawing.Point(361, 55)
        Me.SingleStage4But.Name = "SingleStage4But"
        Me.SingleStage4But.ReadOnly = True
        Me.SingleStage4But.Size = New System.Drawing.Size(56, 22)
        Me.SingleStage4But.TabIndex = 4
        Me.SingleStage4But.Tag = "4"
        Me.SingleStage4But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SaveImageBut
        '
        Me.SaveImageBut.Location = New System.Drawing.Point(18, 457)
        Me.SaveImageBut.Name = "SaveImageBut"
        Me.SaveImageBut.Size = New System.Drawing.Size(94, 23)
        Me.SaveImageBut.TabIndex = 2
        Me.SaveImageBut.Text = "&Save as Image"
        Me.SaveImageBut.UseVisualStyleBackColor = True
        '
        'CopyBut
        '
        Me.CopyBut.Location = New System.Drawing.Point(19, 396)
        Me.CopyBut.Name = "CopyBut"
        Me.CopyBut.Size = New System.Drawing.Size(93, 23)
        Me.CopyBut.TabIndex = 3
        Me.CopyBut.Text = "&Copy"
        Me.CopyBut.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        '
        'PrintBut
        '
        Me.PrintBut.Location = New System.Drawing.Point(19, 425)
        Me.PrintBut.Name = "PrintBut"
        Me.PrintBut.Size = New System.Drawing.Size(94, 23)
        Me.PrintBut.TabIndex = 4
        Me.PrintBut.Text = "&Print"
        Me.PrintBut.UseVisualStyleBackColor = True
        '
        'PrintDoc
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDoc
        Me.PrintDialog1.UseEXDialog = True
        '
        'FluidLBL
        '
        Me.FluidLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.FluidLBL.Location = New System.Drawing.Point(12, 13)
        Me.FluidLBL.Name = "FluidLBL"
        Me.FluidLBL.Size = New System.Drawing.Size(138, 21)
        Me.FluidLBL.TabIndex = 5
        Me.FluidLBL.Text = "Label1"
        '
        'ClockLBL
        '
        Me.ClockLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.ClockLBL.Location = New System.Drawing.Point(12, 38)
        Me.ClockLBL.Name = "ClockLBL"
        Me.ClockLBL.Size = New System.Drawing.Size(135, 20)
        Me.ClockLBL.TabIndex = 7
        Me.ClockLBL.Text = "Label1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.sLbl)
        Me.Panel1.Controls.Add(Me.TempRad)
        Me.Panel1.Controls.Add(Me.hLbl)
        Me.Panel1.Controls.Add(Me.PrRad)
        Me.Panel1.Controls.Add(Me.DensLbl)
        Me.Panel1.Controls.Add(Me.DensRad)
        Me.Panel1.Controls.Add(Me.Plbl)
        Me.Panel1.Controls.Add(Me.hRad)
        Me.Panel1.Controls.Add(Me.TLbl)
        Me.Panel1.Controls.Add(Me.sRad)
        Me.Panel1.Location = New System.Drawing.Point(12, 65)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(135, 153)
        Me.Panel1.TabIndex = 8
        '
        'CycleOutFrm0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 495)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ClockLBL)
        Me.Controls.Add(Me.FluidLBL)
        Me.Controls.Add(Me.PrintBut)
        Me.Controls.Add(Me.CopyBut)
        Me.Controls.Add(Me.SaveImageBut)
        Me.Controls.Add(Me.SingleStageGrp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CycleOutFrm0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "System Diagram"
        Me.SingleStageGrp.ResumeLayout(False)
        Me.SingleStageGrp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sRad As System.Windows.Forms.RadioButton
    Friend WithEvents hRad As System.Windows.Forms.RadioButton
    Friend WithEvents DensRad As System.Windows.Forms.RadioButton
    Friend WithEvents PrRad As System.Windows.Forms.RadioButton
    Friend WithEvents TempRad As System.Windows.Forms.RadioButton
    Friend WithEvents sLbl As System.Windows.Forms.Label
    Friend WithEvents hLbl As System.Windows.Forms.Label
    Friend WithEvents DensLbl As System.Windows.Forms.Label
    Friend WithEvents Plbl As System.Windows.Forms.Label
    Friend WithEvents TLbl As System.Windows.Forms.Label
    Friend WithEvents SingleStageGrp As System.Windows.Forms.GroupBox
    Friend WithEvents SaveImageBut As System.Windows.Forms.Button
    Friend WithEvents CopyBut As System.Windows.Forms.Button
    Friend WithEvents SingleStage7But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage6But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage4But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage5But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage3But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage2But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage1But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage11But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage10But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage9But As System.Windows.Forms.TextBox
    Friend WithEvents SingleStage8But As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintBut As System.Windows.Forms.Button
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FluidLBL As System.Windows.Forms.Label
    Friend WithEvents ClockLBL As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
