<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LineSizingResults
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LineSizingResults))
		Me.ResultText = New System.Windows.Forms.TextBox()
		Me.CopyBut = New System.Windows.Forms.Button()
		Me.PrintBut = New System.Windows.Forms.Button()
		Me.SaveBut = New System.Windows.Forms.Button()
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
		Me.SuspendLayout()
		'
		'ResultText
		'
		Me.ResultText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ResultText.BackColor = System.Drawing.SystemColors.Window
		Me.ResultText.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ResultText.Location = New System.Drawing.Point(2, 2)
		Me.ResultText.Multiline = True
		Me.ResultText.Name = "ResultText"
		Me.ResultText.ReadOnly = True
		Me.ResultText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.ResultText.Size = New System.Drawing.Size(675, 437)
		Me.ResultText.TabIndex = 3
		'
		'CopyBut
		'
		Me.CopyBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.CopyBut.Location = New System.Drawing.Point(12, 456)
		Me.CopyBut.Name = "CopyBut"
		Me.CopyBut.Size = New System.Drawing.Size(99, 27)
		Me.CopyBut.TabIndex = 0
		Me.CopyBut.Text = "&Copy"
		Me.CopyBut.UseVisualStyleBackColor = True
		'
		'PrintBut
		'
		Me.PrintBut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PrintBut.Location = New System.Drawing.Point(294, 456)
		Me.PrintBut.Name = "PrintBut"
		Me.PrintBut.Size = New System.Drawing.Size(99, 27)
		Me.PrintBut.TabIndex = 1
		Me.PrintBut.Text = "&Print"
		Me.PrintBut.UseVisualStyleBackColor = True
		'
		'SaveBut
		'
		Me.SaveBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SaveBut.Location = New System.Drawing.Point(568, 456)
		Me.SaveBut.Name = "SaveBut"
		Me.SaveBut.Size = New System.Drawing.Size(99, 27)
		Me.SaveBut.TabIndex = 2
		Me.SaveBut.Text = "&Save"
		Me.SaveBut.UseVisualStyleBackColor = True
		'
		'PrintDialog1
		'
		Me.PrintDialog1.Document = Me.PrintDoc
		Me.PrintDialog1.UseEXDialog = True
		'
		'LineSizingResults
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(679, 495)
		Me.Controls.Add(Me.SaveBut)
		Me.Controls.Add(Me.PrintBut)
		Me.Controls.Add(Me.CopyBut)
		Me.Controls.Add(Me.ResultText)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(695, 1800)
		Me.MinimizeBox = False
		Me.Name = "LineSizingResults"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Line Sizing information"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ResultText As System.Windows.Forms.TextBox
	Friend WithEvents CopyBut As System.Windows.Forms.Button
	Friend WithEvents PrintBut As System.Windows.Forms.Button
	Friend WithEvents SaveBut As System.Windows.Forms.Button
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
