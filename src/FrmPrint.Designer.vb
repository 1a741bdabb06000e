<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrint))
        Me.WhatGrp = New System.Windows.Forms.GroupBox
        Me.Ts_StateDiagramBut = New System.Windows.Forms.Button
        Me.SchematicGrp = New System.Windows.Forms.GroupBox
        Me.SystemSchematicCmb = New System.Windows.Forms.ComboBox
        Me.SystemSchematicBut = New System.Windows.Forms.Button
        Me.LineSizingInformationBut = New System.Windows.Forms.Button
        Me.Ph_StateDiagramBut = New System.Windows.Forms.Button
        Me.SummaryResultsBut = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.WhatGrp.SuspendLayout()
        Me.SchematicGrp.SuspendLayout()
        Me.SuspendLayout()
        '
        'WhatGrp
        '
        Me.WhatGrp.Controls.Add(Me.Ts_StateDiagramBut)
        Me.WhatGrp.Controls.Add(Me.SchematicGrp)
        Me.WhatGrp.Controls.Add(Me.LineSizingInformationBut)
        Me.WhatGrp.Controls.Add(Me.Ph_StateDiagramBut)
        Me.WhatGrp.Controls.Add(Me.SummaryResultsBut)
        Me.WhatGrp.Location = New System.Drawing.Point(12, 12)
        Me.WhatGrp.Name = "WhatGrp"
        Me.WhatGrp.Size = New System.Drawing.Size(284, 258)
        Me.WhatGrp.TabIndex = 0
        Me.WhatGrp.TabStop = False
        Me.WhatGrp.Text = "What to print?"
        '
        'Ts_StateDiagramBut
        '
        Me.Ts_StateDiagramBut.Location = New System.Drawing.Point(15, 124)
        Me.Ts_StateDiagramBut.Name = "Ts_StateDiagramBut"
        Me.Ts_StateDiagramBut.Size = New System.Drawing.Size(134, 31)
        Me.Ts_StateDiagramBut.TabIndex = 5
        Me.Ts_StateDiagramBut.Text = "T-s State Diagram"
        Me.Ts_StateDiagramBut.UseVisualStyleBackColor = True
        '
        'SchematicGrp
        '
        Me.SchematicGrp.Controls.Add(Me.SystemSchematicCmb)
        Me.SchematicGrp.Controls.Add(Me.SystemSchematicBut)
        Me.SchematicGrp.Location = New System.Drawing.Point(8, 63)
        Me.SchematicGrp.Name = "SchematicGrp"
        Me.SchematicGrp.Size = New System.Drawing.Size(261, 49)
        Me.SchematicGrp.TabIndex = 3
        Me.SchematicGrp.TabStop = False
        '
        'SystemSchematicCmb
        '
        Me.SystemSchematicCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SystemSchematicCmb.FormattingEnabled = True
        Me.SystemSchematicCmb.Location = New System.Drawing.Point(153, 18)
        Me.SystemSchematicCmb.Name = "SystemSchematicCmb"
        Me.SystemSchematicCmb.Size = New System.Drawing.Size(95, 21)
        Me.SystemSchematicCmb.TabIndex = 0
        '
        'SystemSchematicBut
        '
        Me.SystemSchematicBut.Location = New System.Drawing.Point(6, 12)
        Me.SystemSchematicBut.Name = "SystemSchematicBut"
        Me.SystemSchematicBut.Size = New System.Drawing.Size(134, 31)
        Me.SystemSchematicBut.TabIndex = 1
        Me.SystemSchematicBut.Text = "System Schematic"
        Me.SystemSchematicBut.UseVisualStyleBackColor = True
        '
        'LineSizingInformationBut
        '
        Me.LineSizingInformationBut.Location = New System.Drawing.Point(15, 214)
        Me.LineSizingInformationBut.Name = "LineSizingInformationBut"
        Me.LineSizingInformationBut.Size = New System.Drawing.Size(134, 31)
        Me.LineSizingInformationBut.TabIndex = 2
        Me.LineSizingInformationBut.Text = "Line Sizing Information"
        Me.LineSizingInformationBut.UseVisualStyleBackColor = True
        '
        'Ph_StateDiagramBut
        '
        Me.Ph_StateDiagramBut.Location = New System.Drawing.Point(15, 170)
        Me.Ph_StateDiagramBut.Name = "Ph_StateDiagramBut"
        Me.Ph_StateDiagramBut.Size = New System.Drawing.Size(134, 31)
        Me.Ph_StateDiagramBut.TabIndex = 6
        Me.Ph_StateDiagramBut.Text = "P-h State Diagram"
        Me.Ph_StateDiagramBut.UseVisualStyleBackColor = True
        '
        'SummaryResultsBut
        '
        Me.SummaryResultsBut.Location = New System.Drawing.Point(15, 23)
        Me.SummaryResultsBut.Name = "SummaryResultsBut"
        Me.SummaryResultsBut.Size = New System.Drawing.Size(134, 31)
        Me.SummaryResultsBut.TabIndex = 1
        Me.SummaryResultsBut.Text = "Summary Results"
        Me.SummaryResultsBut.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'FrmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(308, 282)
        Me.Controls.Add(Me.WhatGrp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrint"
        Me.Text = "Print"
        Me.WhatGrp.ResumeLayout(False)
        Me.SchematicGrp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WhatGrp As System.Windows.Forms.GroupBox
    Friend WithEvents SystemSchematicCmb As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents LineSizingInformationBut As System.Windows.Forms.Button
    Friend WithEvents Ph_StateDiagramBut As System.Windows.Forms.Button
    Friend WithEvents Ts_StateDiagramBut As System.Windows.Forms.Button
    Friend WithEvents SystemSchematicBut As System.Windows.Forms.Button
    Friend WithEvents SummaryResultsBut As System.Windows.Forms.Button
    Friend WithEvents SchematicGrp As System.Windows.Forms.GroupBox
End Class
