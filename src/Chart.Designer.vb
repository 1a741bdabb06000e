<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chart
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ModifyGraphBut = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(2, 1)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(596, 450)
        Me.Chart1.TabIndex = 1
        '
        'ModifyGraphBut
        '
        Me.ModifyGraphBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ModifyGraphBut.Location = New System.Drawing.Point(12, 461)
        Me.ModifyGraphBut.Name = "ModifyGraphBut"
        Me.ModifyGraphBut.Size = New System.Drawing.Size(99, 27)
        Me.ModifyGraphBut.TabIndex = 0
        Me.ModifyGraphBut.Text = "&Modify graph"
        Me.ModifyGraphBut.UseVisualStyleBackColor = True
        '
        'Chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 495)
        Me.Controls.Add(Me.ModifyGraphBut)
        Me.Controls.Add(Me.Chart1)
        Me.MinimumSize = New System.Drawing.Size(300, 250)
        Me.Name = "Chart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "State Diagram"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ModifyGraphBut As System.Windows.Forms.Button
End Class
