<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOpening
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOpening))
        Me.Ok_BUT = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Line2 = New System.Windows.Forms.Label()
        Me.lblLineUp = New System.Windows.Forms.Label()
        Me.lblCopyRight = New System.Windows.Forms.Label()
        Me.lblDevelped = New System.Windows.Forms.Label()
        Me.lblPelsalio = New System.Windows.Forms.Label()
        Me.lblCycle = New System.Windows.Forms.Label()
        Me.InfoLBL = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'Ok_BUT
        '
        Me.Ok_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Ok_BUT.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.Ok_BUT.Location = New System.Drawing.Point(302, 494)
        Me.Ok_BUT.Name = "Ok_BUT"
        Me.Ok_BUT.Size = New System.Drawing.Size(100, 28)
        Me.Ok_BUT.TabIndex = 0
        Me.Ok_BUT.Text = "OK"
        Me.Ok_BUT.UseVisualStyleBackColor = true
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(118, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Version: 1.0"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.Font = New System.Drawing.Font("Arial", 7!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(118, 305)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(513, 65)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(118, 454)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(505, 2)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Line3"
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.ControlText
        Me.Line2.Location = New System.Drawing.Point(118, 246)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(505, 2)
        Me.Line2.TabIndex = 6
        Me.Line2.Text = "Label1"
        '
        'lblLineUp
        '
        Me.lblLineUp.BackColor = System.Drawing.SystemColors.ControlText
        Me.lblLineUp.Location = New System.Drawing.Point(118, 78)
        Me.lblLineUp.Name = "lblLineUp"
        Me.lblLineUp.Size = New System.Drawing.Size(505, 2)
        Me.lblLineUp.TabIndex = 5
        Me.lblLineUp.Text = "line1"
        '
        'lblCopyRight
        '
        Me.lblCopyRight.AutoSize = true
        Me.lblCopyRight.BackColor = System.Drawing.SystemColors.Window
        Me.lblCopyRight.Font = New System.Drawing.Font("Arial", 7!)
        Me.lblCopyRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyRight.Location = New System.Drawing.Point(118, 259)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(509, 39)
        Me.lblCopyRight.TabIndex = 4
        Me.lblCopyRight.Text = resources.GetString("lblCopyRight.Text")
        '
        'lblDevelped
        '
        Me.lblDevelped.AutoSize = true
        Me.lblDevelped.BackColor = System.Drawing.SystemColors.Window
        Me.lblDevelped.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblDevelped.Location = New System.Drawing.Point(118, 204)
        Me.lblDevelped.Name = "lblDevelped"
        Me.lblDevelped.Size = New System.Drawing.Size(330, 30)
        Me.lblDevelped.TabIndex = 3
        Me.lblDevelped.Text = "Developed by:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"A. Sample Author, B. Example Writer and C."& _ 
    " Placeholder"
        '
        'lblPelsalio
        '
        Me.lblPelsalio.AutoSize = true
        Me.lblPelsalio.BackColor = System.Drawing.SystemColors.Window
        Me.lblPelsalio.Font = New System.Drawing.Font("Arial", 11!)
        Me.lblPelsalio.ForeColor = System.Drawing.Color.Navy
        Me.lblPelsalio.Location = New System.Drawing.Point(118, 132)
        Me.lblPelsalio.Name = "lblPelsalio"
        Me.lblPelsalio.Size = New System.Drawing.Size(356, 34)
        Me.lblPelsalio.TabIndex = 2
        Me.lblPelsalio.Text = "PELSALIO Vapor Compression Cycle Model Accounting for "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Refrigerant Thermodynamic and Tra"& _ 
    "nsport Properties"
        '
        'lblCycle
        '
        Me.lblCycle.AutoSize = true
        Me.lblCycle.BackColor = System.Drawing.SystemColors.Window
        Me.lblCycle.Font = New System.Drawing.Font("Verdana", 18.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCycle.ForeColor = System.Drawing.Color.Navy
        Me.lblCycle.Location = New System.Drawing.Point(115, 90)
        Me.lblCycle.Name = "lblCycle"
        Me.lblCycle.Size = New System.Drawing.Size(202, 31)
        Me.lblCycle.TabIndex = 1
        Me.lblCycle.Text = "CYCLE_D-HX:"
        '
        'InfoLBL
        '
        Me.InfoLBL.BackColor = System.Drawing.SystemColors.Window
        Me.InfoLBL.Location = New System.Drawing.Point(83, 22)
        Me.InfoLBL.Name = "InfoLBL"
        Me.InfoLBL.Size = New System.Drawing.Size(565, 455)
        Me.InfoLBL.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(724, 536)
        Me.ShapeContainer1.TabIndex = 10
        Me.ShapeContainer1.TabStop = false
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.RectangleShape1.BorderWidth = 3
        Me.RectangleShape1.Location = New System.Drawing.Point(1, 1)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(721, 533)
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(118, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(261, 30)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "PrireLio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Engineering Laboratory"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.Font = New System.Drawing.Font("Arial", 7!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(118, 376)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(496, 65)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'FormOpening
        '
        Me.AcceptButton = Me.Ok_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Ok_BUT
        Me.ClientSize = New System.Drawing.Size(724, 536)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Ok_BUT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLineUp)
        Me.Controls.Add(Me.lblCopyRight)
        Me.Controls.Add(Me.lblDevelped)
        Me.Controls.Add(Me.lblPelsalio)
        Me.Controls.Add(Me.lblCycle)
        Me.Controls.Add(Me.InfoLBL)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FormOpening"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CYCLE_D-HX"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Ok_BUT As System.Windows.Forms.Button
    Friend WithEvents InfoLBL As System.Windows.Forms.Label
    Friend WithEvents lblCycle As System.Windows.Forms.Label
    Friend WithEvents lblPelsalio As System.Windows.Forms.Label
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents lblDevelped As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Line2 As System.Windows.Forms.Label
    Friend WithEvents lblLineUp As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
