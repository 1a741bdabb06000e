<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CycleOutFrm1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CycleOutFrm1))
        Me.sLbl = New System.Windows.Forms.Label()
        Me.hLbl = New System.Windows.Forms.Label()
        Me.DensLbl = New System.Windows.Forms.Label()
        Me.Plbl = New System.Windows.Forms.Label()
        Me.TLbl = New System.Windows.Forms.Label()
        Me.sRad = New System.Windows.Forms.RadioButton()
        Me.hRad = New System.Windows.Forms.RadioButton()
        Me.DensRad = New System.Windows.Forms.RadioButton()
        Me.PrRad = New System.Windows.Forms.RadioButton()
        Me.TempRad = New System.Windows.Forms.RadioButton()
        Me.SaveImageBut = New System.Windows.Forms.Button()
        Me.CopyBut = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SingleStageGrp = New System.Windows.Forms.GroupBox()
        Me.Economizer8bBut = New System.Windows.Forms.TextBox()
        Me.Economizer8aBut = New System.Windows.Forms.TextBox()
        Me.Economizer2aBut = New System.Windows.Forms.TextBox()
        Me.Economizer11But = New System.Windows.Forms.TextBox()
        Me.Economizer10But = New System.Windows.Forms.TextBox()
        Me.Economizer9But = New System.Windows.Forms.TextBox()
        Me.Economizer8But = New System.Windows.Forms.TextBox()
        Me.Economizer5But = New System.Windows.Forms.TextBox()
        Me.Economizer6But = New System.Windows.Forms.TextBox()
        Me.Economizer7But = New System.Windows.Forms.TextBox()
        Me.Economizer1But = New System.Windows.Forms.TextBox()
        Me.Economizer2But = New System.Windows.Forms.TextBox()
        Me.Economizer3But = New System.Windows.Forms.TextBox()
        Me.Economizer4But = New System.Windows.Forms.TextBox()
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintBut = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ClockLBL = New System.Windows.Forms.Label()
        Me.FluidLBL = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SingleStageGrp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sLbl
        '
        Me.sLbl.AutoSize = True
        Me.sLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sLbl.Location = New System.Drawing.Point(62, 130)
        Me.sLbl.Name = "sLbl"
        Me.sLbl.Size = New System.Drawing.Size(66, 13)
        Me.sLbl.TabIndex = 9
        Me.sLbl.Text = "Btu/(lb °F)"
        '
        'hLbl
        '
        Me.hLbl.AutoSize = True
        Me.hLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hLbl.Location = New System.Drawing.Point(62, 101)
        Me.hLbl.Name = "hLbl"
        Me.hLbl.Size = New System.Drawing.Size(45, 13)
        Me.hLbl.TabIndex = 8
        Me.hLbl.Text = "Label4"
        '
        'DensLbl
        '
        Me.DensLbl.AutoSize = True
        Me.DensLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DensLbl.Location = New System.Drawing.Point(62, 73)
        Me.DensLbl.Name = "DensLbl"
        Me.DensLbl.Size = New System.Drawing.Size(45, 13)
        Me.DensLbl.TabIndex = 7
        Me.DensLbl.Text = "Label3"
        '
        'Plbl
        '
        Me.Plbl.AutoSize = True
        Me.Plbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plbl.Location = New System.Drawing.Point(62, 43)
        Me.Plbl.Name = "Plbl"
        Me.Plbl.Size = New System.Drawing.Size(45, 13)
        Me.Plbl.TabIndex = 6
        Me.Plbl.Text = "Label2"
        '
        'TLbl
        '
        Me.TLbl.AutoSize = True
        Me.TLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLbl.Location = New System.Drawing.Point(62, 14)
        Me.TLbl.Name = "TLbl"
        Me.TLbl.Size = New System.Drawing.Size(45, 13)
        Me.TLbl.TabIndex = 5
        Me.TLbl.Text = "Label1"
        '
        'sRad
        '
        Me.sRad.Appearance = System.Windows.Forms.Appearance.Button
        Me.sRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sRad.Location = New System.Drawing.Point(6, 125)
        Me.sRad.Name = "sRad"
        Me.sRad.Size = New System.Drawing.Size(50, 23)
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
        Me.hRad.Location = New System.Drawing.Point(6, 96)
        Me.hRad.Name = "hRad"
        Me.hRad.Size = New System.Drawing.Size(50, 23)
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
        Me.DensRad.Location = New System.Drawing.Point(5, 67)
        Me.DensRad.Name = "DensRad"
        Me.DensRad.Size = New System.Drawing.Size(51, 23)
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
        Me.PrRad.Location = New System.Drawing.Point(5, 38)
        Me.PrRad.Name = "PrRad"
        Me.PrRad.Size = New System.Drawing.Size(51, 23)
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
        Me.TempRad.Location = New System.Drawing.Point(6, 9)
        Me.TempRad.Name = "TempRad"
        Me.TempRad.Size = New System.Drawing.Size(50, 24)
        Me.TempRad.TabIndex = 0
        Me.TempRad.TabStop = True
        Me.TempRad.Text = "T"
        Me.TempRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TempRad.UseVisualStyleBackColor = True
        '
        'SaveImageBut
        '
        Me.SaveImageBut.Location = New System.Drawing.Point(18, 457)
        Me.SaveImageBut.Name = "SaveImageBut"
        Me.SaveImageBut.Size = New System.Drawing.Size(90, 23)
        Me.SaveImageBut.TabIndex = 2
        Me.SaveImageBut.Text = "&Save as Image"
        Me.SaveImageBut.UseVisualStyleBackColor = True
        '
        'CopyBut
        '
        Me.CopyBut.Location = New System.Drawing.Point(19, 399)
        Me.CopyBut.Name = "CopyBut"
        Me.CopyBut.Size = New System.Drawing.Size(89, 23)
        Me.CopyBut.TabIndex = 3
        Me.CopyBut.Text = "&Copy"
        Me.CopyBut.UseVisualStyleBackColor = True
        '
        'SingleStageGrp
        '
        Me.SingleStageGrp.BackColor = System.Drawing.SystemColors.Window
        Me.SingleStageGrp.BackgroundImage = CType(resources.GetObject("SingleStageGrp.BackgroundImage"), System.Drawing.Image)
        Me.SingleStageGrp.Controls.Add(Me.Economizer8bBut)
        Me.SingleStageGrp.Controls.Add(Me.Economizer8aBut)
        Me.SingleStageGrp.Controls.Add(Me.Economizer2aBut)
        Me.SingleStageGrp.Controls.Add(Me.Economizer11But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer10But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer9But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer8But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer5But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer6But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer7But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer1But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer2But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer3But)
        Me.SingleStageGrp.Controls.Add(Me.Economizer4But)
        Me.SingleStageGrp.Location = New System.Drawing.Point(153, 12)
        Me.SingleStageGrp.Name = "SingleStageGrp"
        Me.SingleStageGrp.Size = New System.Drawing.Size(482, 467)
        Me.SingleStageGrp.TabIndex = 1
        Me.SingleStageGrp.TabStop = False
        '
        'Economizer8bBut
        '
        Me.Economizer8bBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer8bBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer8bBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer8bBut.Location = New System.Drawing.Point(120, 251)
        Me.Economizer8bBut.Name = "Economizer8bBut"
        Me.Economizer8bBut.ReadOnly = True
        Me.Economizer8bBut.Size = New System.Drawing.Size(56, 22)
        Me.Economizer8bBut.TabIndex = 11
        Me.Economizer8bBut.Tag = "19"
        Me.Economizer8bBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer8aBut
        '
        Me.Economizer8aBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer8aBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer8aBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer8aBut.Location = New System.Drawing.Point(153, 177)
        Me.Economizer8aBut.Name = "Economizer8aBut"
        Me.Economizer8aBut.ReadOnly = True
        Me.Economizer8aBut.Size = New System.Drawing.Size(56, 22)
        Me.Economizer8aBut.TabIndex = 10
        Me.Economizer8aBut.Tag = "18"
        Me.Economizer8aBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer2aBut
        '
        Me.Economizer2aBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer2aBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer2aBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer2aBut.Location = New System.Drawing.Point(418, 170)
        Me.Economizer2aBut.Name = "Economizer2aBut"
        Me.Economizer2aBut.ReadOnly = True
        Me.Economizer2aBut.Size = New System.Drawing.Size(56, 22)
        Me.Economizer2aBut.TabIndex = 3
        Me.Economizer2aBut.Tag = "12"
        Me.Economizer2aBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer11But
        '
        Me.Economizer11But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer11But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer11But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer11But.Location = New System.Drawing.Point(366, 309)
        Me.Economizer11But.Name = "Economizer11But"
        Me.Economizer11But.ReadOnly = True
        Me.Economizer11But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer11But.TabIndex = 14
        Me.Economizer11But.Tag = "11"
        Me.Economizer11But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer10But
        '
        Me.Economizer10But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer10But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer10But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer10But.Location = New System.Drawing.Point(280, 347)
        Me.Economizer10But.Name = "Economizer10But"
        Me.Economizer10But.ReadOnly = True
        Me.Economizer10But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer10But.TabIndex = 13
        Me.Economizer10But.Tag = "10"
        Me.Economizer10But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer9But
        '
        Me.Economizer9But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer9But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer9But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer9But.Location = New System.Drawing.Point(120, 347)
        Me.Economizer9But.Name = "Economizer9But"
        Me.Economizer9But.ReadOnly = True
        Me.Economizer9But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer9But.TabIndex = 12
        Me.Economizer9But.Tag = "9"
        Me.Economizer9But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer8But
        '
        Me.Economizer8But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer8But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer8But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer8But.Location = New System.Drawing.Point(120, 136)
        Me.Economizer8But.Name = "Economizer8But"
        Me.Economizer8But.ReadOnly = True
        Me.Economizer8But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer8But.TabIndex = 9
        Me.Economizer8But.Tag = "8"
        Me.Economizer8But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer5But
        '
        Me.Economizer5But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer5But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer5But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer5But.Location = New System.Drawing.Point(278, 31)
        Me.Economizer5But.Name = "Economizer5But"
        Me.Economizer5But.ReadOnly = True
        Me.Economizer5But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer5But.TabIndex = 6
        Me.Economizer5But.Tag = "5"
        Me.Economizer5But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer6But
        '
        Me.Economizer6But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer6But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer6But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer6But.Location = New System.Drawing.Point(129, 31)
        Me.Economizer6But.Name = "Economizer6But"
        Me.Economizer6But.ReadOnly = True
        Me.Economizer6But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer6But.TabIndex = 7
        Me.Economizer6But.Tag = "6"
        Me.Economizer6But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer7But
        '
        Me.Economizer7But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer7But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer7But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer7But.Location = New System.Drawing.Point(38, 60)
        Me.Economizer7But.Name = "Economizer7But"
        Me.Economizer7But.ReadOnly = True
        Me.Economizer7But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer7But.TabIndex = 8
        Me.Economizer7But.Tag = "7"
        Me.Economizer7But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer1But
        '
        Me.Economizer1But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer1But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer1But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer1But.Location = New System.Drawing.Point(373, 262)
        Me.Economizer1But.Name = "Economizer1But"
        Me.Economizer1But.ReadOnly = True
        Me.Economizer1But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer1But.TabIndex = 1
        Me.Economizer1But.Tag = "1"
        Me.Economizer1But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer2But
        '
        Me.Economizer2But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer2But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer2But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer2But.Location = New System.Drawing.Point(418, 231)
        Me.Economizer2But.Name = "Economizer2But"
        Me.Economizer2But.ReadOnly = True
        Me.Economizer2But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer2But.TabIndex = 2
        Me.Economizer2But.Tag = "2"
        Me.Economizer2But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer3But
        '
        Me.Economizer3But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer3But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer3But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer3But.Location = New System.Drawing.Point(376, 130)
        Me.Economizer3But.Name = "Economizer3But"
        Me.Economizer3But.ReadOnly = True
        Me.Economizer3But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer3But.TabIndex = 4
        Me.Economizer3But.Tag = "3"
        Me.Economizer3But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Economizer4But
        '
        Me.Economizer4But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Economizer4But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Economizer4But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Economizer4But.Location = New System.Drawing.Point(366, 60)
        Me.Economizer4But.Name = "Economizer4But"
        Me.Economizer4But.ReadOnly = True
        Me.Economizer4But.Size = New System.Drawing.Size(56, 22)
        Me.Economizer4But.TabIndex = 5
        Me.Economizer4But.Tag = "4"
        Me.Economizer4But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrintDoc
        '
        '
        'PrintBut
        '
        Me.PrintBut.Location = New System.Drawing.Point(19, 428)
        Me.PrintBut.Name = "PrintBut"
        Me.PrintBut.Size = New System.Drawing.Size(89, 23)
        Me.PrintBut.TabIndex = 4
        Me.PrintBut.Text = "&Print"
        Me.PrintBut.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDoc
        Me.PrintDialog1.UseEXDialog = True
        '
        'ClockLBL
        '
        Me.ClockLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.ClockLBL.Location = New System.Drawing.Point(12, 36)
        Me.ClockLBL.Name = "ClockLBL"
        Me.ClockLBL.Size = New System.Drawing.Size(135, 20)
        Me.ClockLBL.TabIndex = 9
        Me.ClockLBL.Text = "Label1"
        '
        'FluidLBL
        '
        Me.FluidLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.FluidLBL.Location = New System.Drawing.Point(12, 12)
        Me.FluidLBL.Name = "FluidLBL"
        Me.FluidLBL.Size = New System.Drawing.Size(135, 20)
        Me.FluidLBL.TabIndex = 8
        Me.FluidLBL.Text = "Label1"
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
        Me.Panel1.Location = New System.Drawing.Point(12, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(135, 159)
        Me.Panel1.TabIndex = 10
        '
        'CycleOutFrm1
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
        Me.Name = "CycleOutFrm1"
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
    Friend WithEvents Economizer7But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer6But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer4But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer5But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer3But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer2But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer1But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer11But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer10But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer9But As System.Windows.Forms.TextBox
    Friend WithEvents Economizer8But As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Economizer8bBut As System.Windows.Forms.TextBox
    Friend WithEvents Economizer8aBut As System.Windows.Forms.TextBox
    Friend WithEvents Economizer2aBut As System.Windows.Forms.TextBox
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintBut As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ClockLBL As System.Windows.Forms.Label
    Friend WithEvents FluidLBL As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
