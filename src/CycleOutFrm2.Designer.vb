<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CycleOutFrm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CycleOutFrm2))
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
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintBut = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SingleStageGrp = New System.Windows.Forms.GroupBox()
        Me.TwoStageEco2dBut = New System.Windows.Forms.TextBox()
        Me.TwoStageEco8cBut = New System.Windows.Forms.TextBox()
        Me.TwoStageEco2cBut = New System.Windows.Forms.TextBox()
        Me.TwoStageEco2aBut = New System.Windows.Forms.TextBox()
        Me.TwoStageEco11But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco10But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco9But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco8But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco5But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco6But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco7But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco1But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco2But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco3But = New System.Windows.Forms.TextBox()
        Me.TwoStageEco4But = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ClockLBL = New System.Windows.Forms.Label()
        Me.FluidLBL = New System.Windows.Forms.Label()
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
        Me.SaveImageBut.Size = New System.Drawing.Size(91, 23)
        Me.SaveImageBut.TabIndex = 2
        Me.SaveImageBut.Text = "&Save as Image"
        Me.SaveImageBut.UseVisualStyleBackColor = True
        '
        'CopyBut
        '
        Me.CopyBut.Location = New System.Drawing.Point(19, 399)
        Me.CopyBut.Name = "CopyBut"
        Me.CopyBut.Size = New System.Drawing.Size(90, 23)
        Me.CopyBut.TabIndex = 3
        Me.CopyBut.Text = "&Copy"
        Me.CopyBut.UseVisualStyleBackColor = True
        '
        'PrintBut
        '
        Me.PrintBut.Location = New System.Drawing.Point(19, 428)
        Me.PrintBut.Name = "PrintBut"
        Me.PrintBut.Size = New System.Drawing.Size(90, 23)
        Me.PrintBut.TabIndex = 4
        Me.PrintBut.Text = "&Print"
        Me.PrintBut.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDoc
        Me.PrintDialog1.UseEXDialog = True
        '
        'SingleStageGrp
        '
        Me.SingleStageGrp.BackColor = System.Drawing.SystemColors.Window
        Me.SingleStageGrp.BackgroundImage = Global.CYCLE_D_HX.My.Resources.Resources.TwoStageCompresorWithIntercoolingOutput
        Me.SingleStageGrp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco2dBut)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco8cBut)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco2cBut)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco2aBut)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco11But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco10But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco9But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco8But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco5But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco6But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco7But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco1But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco2But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco3But)
        Me.SingleStageGrp.Controls.Add(Me.TwoStageEco4But)
        Me.SingleStageGrp.Location = New System.Drawing.Point(153, 12)
        Me.SingleStageGrp.Name = "SingleStageGrp"
        Me.SingleStageGrp.Size = New System.Drawing.Size(482, 467)
        Me.SingleStageGrp.TabIndex = 1
        Me.SingleStageGrp.TabStop = False
        '
        'TwoStageEco2dBut
        '
        Me.TwoStageEco2dBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco2dBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco2dBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco2dBut.Location = New System.Drawing.Point(389, 202)
        Me.TwoStageEco2dBut.Name = "TwoStageEco2dBut"
        Me.TwoStageEco2dBut.ReadOnly = True
        Me.TwoStageEco2dBut.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco2dBut.TabIndex = 5
        Me.TwoStageEco2dBut.Tag = "14"
        Me.TwoStageEco2dBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco8cBut
        '
        Me.TwoStageEco8cBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco8cBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco8cBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco8cBut.Location = New System.Drawing.Point(145, 218)
        Me.TwoStageEco8cBut.Name = "TwoStageEco8cBut"
        Me.TwoStageEco8cBut.ReadOnly = True
        Me.TwoStageEco8cBut.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco8cBut.TabIndex = 12
        Me.TwoStageEco8cBut.Tag = "18"
        Me.TwoStageEco8cBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco2cBut
        '
        Me.TwoStageEco2cBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco2cBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco2cBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco2cBut.Location = New System.Drawing.Point(197, 185)
        Me.TwoStageEco2cBut.Name = "TwoStageEco2cBut"
        Me.TwoStageEco2cBut.ReadOnly = True
        Me.TwoStageEco2cBut.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco2cBut.TabIndex = 4
        Me.TwoStageEco2cBut.Tag = "13"
        Me.TwoStageEco2cBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco2aBut
        '
        Me.TwoStageEco2aBut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco2aBut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco2aBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco2aBut.Location = New System.Drawing.Point(343, 237)
        Me.TwoStageEco2aBut.Name = "TwoStageEco2aBut"
        Me.TwoStageEco2aBut.ReadOnly = True
        Me.TwoStageEco2aBut.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco2aBut.TabIndex = 3
        Me.TwoStageEco2aBut.Tag = "12"
        Me.TwoStageEco2aBut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco11But
        '
        Me.TwoStageEco11But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco11But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco11But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco11But.Location = New System.Drawing.Point(303, 427)
        Me.TwoStageEco11But.Name = "TwoStageEco11But"
        Me.TwoStageEco11But.ReadOnly = True
        Me.TwoStageEco11But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco11But.TabIndex = 15
        Me.TwoStageEco11But.Tag = "11"
        Me.TwoStageEco11But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco10But
        '
        Me.TwoStageEco10But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco10But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco10But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco10But.Location = New System.Drawing.Point(360, 382)
        Me.TwoStageEco10But.Name = "TwoStageEco10But"
        Me.TwoStageEco10But.ReadOnly = True
        Me.TwoStageEco10But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco10But.TabIndex = 14
        Me.TwoStageEco10But.Tag = "10"
        Me.TwoStageEco10But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco9But
        '
        Me.TwoStageEco9But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco9But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco9But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco9But.Location = New System.Drawing.Point(101, 428)
        Me.TwoStageEco9But.Name = "TwoStageEco9But"
        Me.TwoStageEco9But.ReadOnly = True
        Me.TwoStageEco9But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco9But.TabIndex = 13
        Me.TwoStageEco9But.Tag = "9"
        Me.TwoStageEco9But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco8But
        '
        Me.TwoStageEco8But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco8But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco8But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco8But.Location = New System.Drawing.Point(59, 238)
        Me.TwoStageEco8But.Name = "TwoStageEco8But"
        Me.TwoStageEco8But.ReadOnly = True
        Me.TwoStageEco8But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco8But.TabIndex = 11
        Me.TwoStageEco8But.Tag = "8"
        Me.TwoStageEco8But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco5But
        '
        Me.TwoStageEco5But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco5But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco5But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco5But.Location = New System.Drawing.Point(285, 10)
        Me.TwoStageEco5But.Name = "TwoStageEco5But"
        Me.TwoStageEco5But.ReadOnly = True
        Me.TwoStageEco5But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco5But.TabIndex = 8
        Me.TwoStageEco5But.Tag = "5"
        Me.TwoStageEco5But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco6But
        '
        Me.TwoStageEco6But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco6But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco6But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco6But.Location = New System.Drawing.Point(126, 10)
        Me.TwoStageEco6But.Name = "TwoStageEco6But"
        Me.TwoStageEco6But.ReadOnly = True
        Me.TwoStageEco6But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco6But.TabIndex = 9
        Me.TwoStageEco6But.Tag = "6"
        Me.TwoStageEco6But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco7But
        '
        Me.TwoStageEco7But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco7But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco7But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco7But.Location = New System.Drawing.Point(68, 37)
        Me.TwoStageEco7But.Name = "TwoStageEco7But"
        Me.TwoStageEco7But.ReadOnly = True
        Me.TwoStageEco7But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco7But.TabIndex = 10
        Me.TwoStageEco7But.Tag = "7"
        Me.TwoStageEco7But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco1But
        '
        Me.TwoStageEco1But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco1But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco1But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco1But.Location = New System.Drawing.Point(275, 343)
        Me.TwoStageEco1But.Name = "TwoStageEco1But"
        Me.TwoStageEco1But.ReadOnly = True
        Me.TwoStageEco1But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco1But.TabIndex = 1
        Me.TwoStageEco1But.Tag = "1"
        Me.TwoStageEco1But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco2But
        '
        Me.TwoStageEco2But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco2But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco2But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco2But.Location = New System.Drawing.Point(386, 336)
        Me.TwoStageEco2But.Name = "TwoStageEco2But"
        Me.TwoStageEco2But.ReadOnly = True
        Me.TwoStageEco2But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco2But.TabIndex = 2
        Me.TwoStageEco2But.Tag = "2"
        Me.TwoStageEco2But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco3But
        '
        Me.TwoStageEco3But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco3But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco3But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco3But.Location = New System.Drawing.Point(388, 101)
        Me.TwoStageEco3But.Name = "TwoStageEco3But"
        Me.TwoStageEco3But.ReadOnly = True
        Me.TwoStageEco3But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco3But.TabIndex = 6
        Me.TwoStageEco3But.Tag = "3"
        Me.TwoStageEco3But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TwoStageEco4But
        '
        Me.TwoStageEco4But.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TwoStageEco4But.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoStageEco4But.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoStageEco4But.Location = New System.Drawing.Point(343, 39)
        Me.TwoStageEco4But.Name = "TwoStageEco4But"
        Me.TwoStageEco4But.ReadOnly = True
        Me.TwoStageEco4But.Size = New System.Drawing.Size(56, 22)
        Me.TwoStageEco4But.TabIndex = 7
        Me.TwoStageEco4But.Tag = "4"
        Me.TwoStageEco4But.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Panel1.Size = New System.Drawing.Size(135, 160)
        Me.Panel1.TabIndex = 5
        '
        'ClockLBL
        '
        Me.ClockLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.ClockLBL.Location = New System.Drawing.Point(9, 36)
        Me.ClockLBL.Name = "ClockLBL"
        Me.ClockLBL.Size = New System.Drawing.Size(135, 20)
        Me.ClockLBL.TabIndex = 11
        Me.ClockLBL.Text = "Label1"
        '
        'FluidLBL
        '
        Me.FluidLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.FluidLBL.Location = New System.Drawing.Point(9, 12)
        Me.FluidLBL.Name = "FluidLBL"
        Me.FluidLBL.Size = New System.Drawing.Size(135, 20)
        Me.FluidLBL.TabIndex = 10
        Me.FluidLBL.Text = "Label1"
        '
        'CycleOutFrm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 495)
        Me.Controls.Add(Me.ClockLBL)
        Me.Controls.Add(Me.FluidLBL)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PrintBut)
        Me.Controls.Add(Me.CopyBut)
        Me.Controls.Add(Me.SaveImageBut)
        Me.Controls.Add(Me.SingleStageGrp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CycleOutFrm2"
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
    Friend WithEvents TwoStageEco7But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco6But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco4But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco5But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco3But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco2But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco1But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco11But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco10But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco9But As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco8But As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TwoStageEco2aBut As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco2cBut As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco2dBut As System.Windows.Forms.TextBox
    Friend WithEvents TwoStageEco8cBut As System.Windows.Forms.TextBox
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintBut As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ClockLBL As System.Windows.Forms.Label
    Friend WithEvents FluidLBL As System.Windows.Forms.Label
End Class
