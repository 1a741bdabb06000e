<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStages
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStages))
        Me.Cmd_Ok = New System.Windows.Forms.Button()
        Me.OptComp1SpeceEff = New System.Windows.Forms.RadioButton()
        Me.OptComp1SameEff = New System.Windows.Forms.RadioButton()
        Me.Field1 = New System.Windows.Forms.GroupBox()
        Me.Field2 = New System.Windows.Forms.GroupBox()
        Me.OptComp2SameEff = New System.Windows.Forms.RadioButton()
        Me.OptComp2SpeceEff = New System.Windows.Forms.RadioButton()
        Me.Field1.SuspendLayout()
        Me.Field2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_Ok
        '
        Me.Cmd_Ok.Location = New System.Drawing.Point(99, 98)
        Me.Cmd_Ok.Name = "Cmd_Ok"
        Me.Cmd_Ok.Size = New System.Drawing.Size(92, 32)
        Me.Cmd_Ok.TabIndex = 6
        Me.Cmd_Ok.Text = "OK"
        Me.Cmd_Ok.UseVisualStyleBackColor = True
        '
        'OptComp1SpeceEff
        '
        Me.OptComp1SpeceEff.AutoSize = True
        Me.OptComp1SpeceEff.Location = New System.Drawing.Point(6, 42)
        Me.OptComp1SpeceEff.Name = "OptComp1SpeceEff"
        Me.OptComp1SpeceEff.Size = New System.Drawing.Size(244, 17)
        Me.OptComp1SpeceEff.TabIndex = 1
        Me.OptComp1SpeceEff.TabStop = True
        Me.OptComp1SpeceEff.Text = "Specify different efficiencies for the two stages"
        Me.OptComp1SpeceEff.UseVisualStyleBackColor = True
        '
        'OptComp1SameEff
        '
        Me.OptComp1SameEff.AutoSize = True
        Me.OptComp1SameEff.Location = New System.Drawing.Point(6, 19)
        Me.OptComp1SameEff.Name = "OptComp1SameEff"
        Me.OptComp1SameEff.Size = New System.Drawing.Size(216, 17)
        Me.OptComp1SameEff.TabIndex = 0
        Me.OptComp1SameEff.TabStop = True
        Me.OptComp1SameEff.Text = "Impose same efficiencies for both stages"
        Me.OptComp1SameEff.UseVisualStyleBackColor = True
        '
        'Field1
        '
        Me.Field1.Controls.Add(Me.OptComp1SameEff)
        Me.Field1.Controls.Add(Me.OptComp1SpeceEff)
        Me.Field1.Location = New System.Drawing.Point(18, 10)
        Me.Field1.Name = "Field1"
        Me.Field1.Size = New System.Drawing.Size(265, 82)
        Me.Field1.TabIndex = 0
        Me.Field1.TabStop = False
        '
        'Field2
        '
        Me.Field2.Controls.Add(Me.OptComp2SameEff)
        Me.Field2.Controls.Add(Me.OptComp2SpeceEff)
        Me.Field2.Location = New System.Drawing.Point(18, 98)
        Me.Field2.Name = "Field2"
        Me.Field2.Size = New System.Drawing.Size(265, 82)
        Me.Field2.TabIndex = 1
        Me.Field2.TabStop = False
        Me.Field2.Visible = False
        '
        'OptComp2SameEff
        '
        Me.OptComp2SameEff.AutoSize = True
        Me.OptComp2SameEff.Location = New System.Drawing.Point(6, 19)
        Me.OptComp2SameEff.Name = "OptComp2SameEff"
        Me.OptComp2SameEff.Size = New System.Drawing.Size(216, 17)
        Me.OptComp2SameEff.TabIndex = 0
        Me.OptComp2SameEff.TabStop = True
        Me.OptComp2SameEff.Text = "Impose same efficiencies for both stages"
        Me.OptComp2SameEff.UseVisualStyleBackColor = True
        '
        'OptComp2SpeceEff
        '
        Me.OptComp2SpeceEff.AutoSize = True
        Me.OptComp2SpeceEff.Location = New System.Drawing.Point(6, 42)
        Me.OptComp2SpeceEff.Name = "OptComp2SpeceEff"
        Me.OptComp2SpeceEff.Size = New System.Drawing.Size(244, 17)
        Me.OptComp2SpeceEff.TabIndex = 1
        Me.OptComp2SpeceEff.TabStop = True
        Me.OptComp2SpeceEff.Text = "Specify different efficiencies for the two stages"
        Me.OptComp2SpeceEff.UseVisualStyleBackColor = True
        '
        'frmStages
        '
        Me.AcceptButton = Me.Cmd_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 230)
        Me.Controls.Add(Me.Field2)
        Me.Controls.Add(Me.Field1)
        Me.Controls.Add(Me.Cmd_Ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStages"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Specification of Compression Stages"
        Me.Field1.ResumeLayout(False)
        Me.Field1.PerformLayout()
        Me.Field2.ResumeLayout(False)
        Me.Field2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmd_Ok As System.Windows.Forms.Button
    Friend WithEvents OptComp1SpeceEff As System.Windows.Forms.RadioButton
    Friend WithEvents OptComp1SameEff As System.Windows.Forms.RadioButton
    Friend WithEvents Field1 As System.Windows.Forms.GroupBox
    Friend WithEvents Field2 As System.Windows.Forms.GroupBox
    Friend WithEvents OptComp2SameEff As System.Windows.Forms.RadioButton
    Friend WithEvents OptComp2SpeceEff As System.Windows.Forms.RadioButton
End Class
