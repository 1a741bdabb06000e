<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCompressorData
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCompressorData))
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TextName = New System.Windows.Forms.TextBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblCompressorDescription = New System.Windows.Forms.Label()
        Me.TextDescription = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblUnitCondSubcooling = New System.Windows.Forms.Label()
        Me.lblUnitSuperheat = New System.Windows.Forms.Label()
        Me.lblRefrigerant = New System.Windows.Forms.Label()
        Me.CboRefrigerant = New System.Windows.Forms.ComboBox()
        Me.TextCondSubcooling = New System.Windows.Forms.TextBox()
        Me.TextSuperheat = New System.Windows.Forms.TextBox()
        Me.lblCondSubcooling = New System.Windows.Forms.Label()
        Me.lblSuperheat = New System.Windows.Forms.Label()
        Me.GridCompressor = New System.Windows.Forms.DataGridView()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.lblNoUnitConversion = New System.Windows.Forms.Label()
        Me.OptionMap2 = New System.Windows.Forms.RadioButton()
        Me.OptionMap1 = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.optCorrelation2 = New System.Windows.Forms.RadioButton()
        Me.optCorrelation1 = New System.Windows.Forms.RadioButton()
        Me.optCorrelation0 = New System.Windows.Forms.RadioButton()
        Me.PrintFormCompressor = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Frame1.SuspendLayout()
        CType(Me.GridCompressor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(326, 500)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(79, 26)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(13, 500)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(79, 26)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(407, 500)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(79, 26)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TextName
        '
        Me.TextName.Location = New System.Drawing.Point(105, 12)
        Me.TextName.Name = "TextName"
        Me.TextName.Size = New System.Drawing.Size(376, 20)
        Me.TextName.TabIndex = 0
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(9, 13)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(65, 15)
        Me.lblFileName.TabIndex = 8
        Me.lblFileName.Text = "File name:"
        '
        'lblCompressorDescription
        '
        Me.lblCompressorDescription.AutoSize = True
        Me.lblCompressorDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressorDescription.Location = New System.Drawing.Point(10, 39)
        Me.lblCompressorDescription.Name = "lblCompressorDescription"
        Me.lblCompressorDescription.Size = New System.Drawing.Size(74, 30)
        Me.lblCompressorDescription.TabIndex = 10
        Me.lblCompressorDescription.Text = "Compressor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "description:"
        '
        'TextDescription
        '
        Me.TextDescription.Location = New System.Drawing.Point(105, 39)
        Me.TextDescription.Multiline = True
        Me.TextDescription.Name = "TextDescription"
        Me.TextDescription.Size = New System.Drawing.Size(376, 42)
        Me.TextDescription.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.lblUnitCondSubcooling)
        Me.Frame1.Controls.Add(Me.lblUnitSuperheat)
        Me.Frame1.Controls.Add(Me.lblRefrigerant)
        Me.Frame1.Controls.Add(Me.CboRefrigerant)
        Me.Frame1.Controls.Add(Me.TextCondSubcooling)
        Me.Frame1.Controls.Add(Me.TextSuperheat)
        Me.Frame1.Controls.Add(Me.lblCondSubcooling)
        Me.Frame1.Controls.Add(Me.lblSuperheat)
        Me.Frame1.Controls.Add(Me.GridCompressor)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Location = New System.Drawing.Point(12, 86)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(469, 408)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'lblUnitCondSubcooling
        '
        Me.lblUnitCondSubcooling.AutoSize = True
        Me.lblUnitCondSubcooling.Location = New System.Drawing.Point(238, 382)
        Me.lblUnitCondSubcooling.Name = "lblUnitCondSubcooling"
        Me.lblUnitCondSubcooling.Size = New System.Drawing.Size(18, 13)
        Me.lblUnitCondSubcooling.TabIndex = 22
        Me.lblUnitCondSubcooling.Text = "°C"
        '
        'lblUnitSuperheat
        '
        Me.lblUnitSuperheat.AutoSize = True
        Me.lblUnitSuperheat.Location = New System.Drawing.Point(238, 356)
        Me.lblUnitSuperheat.Name = "lblUnitSuperheat"
        Me.lblUnitSuperheat.Size = New System.Drawing.Size(18, 13)
        Me.lblUnitSuperheat.TabIndex = 21
        Me.lblUnitSuperheat.Text = "°C"
        '
        'lblRefrigerant
        '
        Me.lblRefrigerant.AutoSize = True
        Me.lblRefrigerant.Location = New System.Drawing.Point(311, 356)
        Me.lblRefrigerant.Name = "lblRefrigerant"
        Me.lblRefrigerant.Size = New System.Drawing.Size(62, 13)
        Me.lblRefrigerant.TabIndex = 20
        Me.lblRefrigerant.Text = "Refrigerant:"
        '
        'CboRefrigerant
        '
        Me.CboRefrigerant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRefrigerant.FormattingEnabled = True
        Me.CboRefrigerant.Location = New System.Drawing.Point(314, 378)
        Me.CboRefrigerant.Name = "CboRefrigerant"
        Me.CboRefrigerant.Size = New System.Drawing.Size(140, 21)
        Me.CboRefrigerant.TabIndex = 19
        '
        'TextCondSubcooling
        '
        Me.TextCondSubcooling.Location = New System.Drawing.Point(132, 379)
        Me.TextCondSubcooling.Name = "TextCondSubcooling"
        Me.TextCondSubcooling.Size = New System.Drawing.Size(100, 20)
        Me.TextCondSubcooling.TabIndex = 18
        '
        'TextSuperheat
        '
        Me.TextSuperheat.Location = New System.Drawing.Point(132, 353)
        Me.TextSuperheat.Name = "TextSuperheat"
        Me.TextSuperheat.Size = New System.Drawing.Size(100, 20)
        Me.TextSuperheat.TabIndex = 17
        '
        'lblCondSubcooling
        '
        Me.lblCondSubcooling.AutoSize = True
        Me.lblCondSubcooling.Location = New System.Drawing.Point(10, 382)
        Me.lblCondSubcooling.Name = "lblCondSubcooling"
        Me.lblCondSubcooling.Size = New System.Drawing.Size(115, 13)
        Me.lblCondSubcooling.TabIndex = 16
        Me.lblCondSubcooling.Text = "Condenser subcooling:"
        '
        'lblSuperheat
        '
        Me.lblSuperheat.AutoSize = True
        Me.lblSuperheat.Location = New System.Drawing.Point(10, 356)
        Me.lblSuperheat.Name = "lblSuperheat"
        Me.lblSuperheat.Size = New System.Drawing.Size(93, 13)
        Me.lblSuperheat.TabIndex = 15
        Me.lblSuperheat.Text = "Suction supeheat:"
        '
        'GridCompressor
        '
        Me.GridCompressor.AllowUserToAddRows = False
        Me.GridCompressor.AllowUserToDeleteRows = False
        Me.GridCompressor.AllowUserToResizeColumns = False
        Me.GridCompressor.AllowUserToResizeRows = False
        Me.GridCompressor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridCompressor.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.GridCompressor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.GridCompressor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.NullValue = Nothing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridCompressor.DefaultCellStyle = DataGridViewCellStyle12
        Me.GridCompressor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GridCompressor.Location = New System.Drawing.Point(6, 121)
        Me.GridCompressor.Name = "GridCompressor"
        Me.GridCompressor.RowHeadersVisible = False
        Me.GridCompressor.RowHeadersWidth = 35
        Me.GridCompressor.RowTemplate.Height = 20
        Me.GridCompressor.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.GridCompressor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridCompressor.Size = New System.Drawing.Size(448, 226)
        Me.GridCompressor.StandardTab = True
        Me.GridCompressor.TabIndex = 2
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.lblNoUnitConversion)
        Me.Frame3.Controls.Add(Me.OptionMap2)
        Me.Frame3.Controls.Add(Me.OptionMap1)
        Me.Frame3.Location = New System.Drawing.Point(212, 15)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(251, 100)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Units"
        '
        'lblNoUnitConversion
        '
        Me.lblNoUnitConversion.AutoSize = True
        Me.lblNoUnitConversion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNoUnitConversion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoUnitConversion.Location = New System.Drawing.Point(6, 53)
        Me.lblNoUnitConversion.Name = "lblNoUnitConversion"
        Me.lblNoUnitConversion.Size = New System.Drawing.Size(236, 32)
        Me.lblNoUnitConversion.TabIndex = 13
        Me.lblNoUnitConversion.Text = "Note: No conversion is available between " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SI and I-P units for compressor data."
        '
        'OptionMap2
        '
        Me.OptionMap2.AutoSize = True
        Me.OptionMap2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionMap2.Location = New System.Drawing.Point(148, 20)
        Me.OptionMap2.Name = "OptionMap2"
        Me.OptionMap2.Size = New System.Drawing.Size(40, 19)
        Me.OptionMap2.TabIndex = 1
        Me.OptionMap2.TabStop = True
        Me.OptionMap2.Text = "I-P"
        Me.OptionMap2.UseVisualStyleBackColor = True
        '
        'OptionMap1
        '
        Me.OptionMap1.AutoSize = True
        Me.OptionMap1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionMap1.Location = New System.Drawing.Point(58, 20)
        Me.OptionMap1.Name = "OptionMap1"
        Me.OptionMap1.Size = New System.Drawing.Size(36, 19)
        Me.OptionMap1.TabIndex = 0
        Me.OptionMap1.TabStop = True
        Me.OptionMap1.Text = "SI"
        Me.OptionMap1.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.optCorrelation2)
        Me.Frame2.Controls.Add(Me.optCorrelation1)
        Me.Frame2.Controls.Add(Me.optCorrelation0)
        Me.Frame2.Location = New System.Drawing.Point(6, 15)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(200, 100)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Compressor map"
        '
        'optCorrelation2
        '
        Me.optCorrelation2.AutoSize = True
        Me.optCorrelation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCorrelation2.Location = New System.Drawing.Point(7, 66)
        Me.optCorrelation2.Name = "optCorrelation2"
        Me.optCorrelation2.Size = New System.Drawing.Size(181, 19)
        Me.optCorrelation2.TabIndex = 2
        Me.optCorrelation2.TabStop = True
        Me.optCorrelation2.Text = "Modified temperature-based"
        Me.optCorrelation2.UseVisualStyleBackColor = True
        '
        'optCorrelation1
        '
        Me.optCorrelation1.AutoSize = True
        Me.optCorrelation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCorrelation1.Location = New System.Drawing.Point(7, 43)
        Me.optCorrelation1.Name = "optCorrelation1"
        Me.optCorrelation1.Size = New System.Drawing.Size(112, 19)
        Me.optCorrelation1.TabIndex = 1
        Me.optCorrelation1.TabStop = True
        Me.optCorrelation1.Text = "Pressure-based"
        Me.optCorrelation1.UseVisualStyleBackColor = True
        '
        'optCorrelation0
        '
        Me.optCorrelation0.AutoSize = True
        Me.optCorrelation0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCorrelation0.Location = New System.Drawing.Point(7, 20)
        Me.optCorrelation0.Name = "optCorrelation0"
        Me.optCorrelation0.Size = New System.Drawing.Size(183, 19)
        Me.optCorrelation0.TabIndex = 0
        Me.optCorrelation0.TabStop = True
        Me.optCorrelation0.Text = "ANSI/ARI Standard 540-2015"
        Me.optCorrelation0.UseVisualStyleBackColor = True
        '
        'PrintFormCompressor
        '
        Me.PrintFormCompressor.DocumentName = "document"
        Me.PrintFormCompressor.Form = Me
        Me.PrintFormCompressor.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile
        Me.PrintFormCompressor.PrinterSettings = CType(resources.GetObject("PrintFormCompressor.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintFormCompressor.PrintFileName = Nothing
        '
        'FormCompressorData
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(498, 538)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.lblCompressorDescription)
        Me.Controls.Add(Me.TextDescription)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.TextName)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCompressorData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compressor Data"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.GridCompressor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents TextName As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblCompressorDescription As System.Windows.Forms.Label
    Friend WithEvents TextDescription As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNoUnitConversion As System.Windows.Forms.Label
    Friend WithEvents OptionMap2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionMap1 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents optCorrelation2 As System.Windows.Forms.RadioButton
    Friend WithEvents optCorrelation1 As System.Windows.Forms.RadioButton
    Friend WithEvents optCorrelation0 As System.Windows.Forms.RadioButton
    Friend WithEvents lblRefrigerant As System.Windows.Forms.Label
    Friend WithEvents CboRefrigerant As System.Windows.Forms.ComboBox
    Friend WithEvents TextCondSubcooling As System.Windows.Forms.TextBox
    Friend WithEvents TextSuperheat As System.Windows.Forms.TextBox
    Friend WithEvents lblCondSubcooling As System.Windows.Forms.Label
    Friend WithEvents lblSuperheat As System.Windows.Forms.Label
    Friend WithEvents GridCompressor As System.Windows.Forms.DataGridView
    Friend WithEvents lblUnitCondSubcooling As System.Windows.Forms.Label
    Friend WithEvents lblUnitSuperheat As System.Windows.Forms.Label
    Friend WithEvents PrintFormCompressor As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
