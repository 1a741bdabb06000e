<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifyGraph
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModifyGraph))
        Me.xAxisGrp = New System.Windows.Forms.GroupBox
        Me.xAxisGridlinesCheck = New System.Windows.Forms.CheckBox
        Me.xAxisLogRad = New System.Windows.Forms.RadioButton
        Me.xAxisLinearRad = New System.Windows.Forms.RadioButton
        Me.XAxisIntLbl = New System.Windows.Forms.Label
        Me.XAxisMaxLbl = New System.Windows.Forms.Label
        Me.XAxisMinLbl = New System.Windows.Forms.Label
        Me.XAxisIntTxt = New System.Windows.Forms.TextBox
        Me.XAxisMaxTxt = New System.Windows.Forms.TextBox
        Me.XAxisMinTxt = New System.Windows.Forms.TextBox
        Me.xAxisFormat = New System.Windows.Forms.Label
        Me.xAxisFormatTypeCmb = New System.Windows.Forms.ComboBox
        Me.xAxisFormatNumCmb = New System.Windows.Forms.ComboBox
        Me.xAxisNameTxt = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.XAxisFontSize = New System.Windows.Forms.TextBox
        Me.yAxisGrp = New System.Windows.Forms.GroupBox
        Me.YAxisGridlinesCheck = New System.Windows.Forms.CheckBox
        Me.yAxisNameTxt = New System.Windows.Forms.TextBox
        Me.yAxisLogRad = New System.Windows.Forms.RadioButton
        Me.yAxisFormat = New System.Windows.Forms.Label
        Me.yAxisLinearRad = New System.Windows.Forms.RadioButton
        Me.yAxisFormatNumCmb = New System.Windows.Forms.ComboBox
        Me.yAxisIntLbl = New System.Windows.Forms.Label
        Me.yAxisFormatTypeCmb = New System.Windows.Forms.ComboBox
        Me.yAxisMaxLbl = New System.Windows.Forms.Label
        Me.yAxisMinTxt = New System.Windows.Forms.TextBox
        Me.yAxisMinLbl = New System.Windows.Forms.Label
        Me.yAxisMaxTxt = New System.Windows.Forms.TextBox
        Me.yAxisIntTxt = New System.Windows.Forms.TextBox
        Me.YAxisFontSize = New System.Windows.Forms.TextBox
        Me.DataGrp = New System.Windows.Forms.GroupBox
        Me.SeriesList = New System.Windows.Forms.ListBox
        Me.ColorSelectCmb = New System.Windows.Forms.ComboBox
        Me.MarkerSelectCmb = New System.Windows.Forms.ComboBox
        Me.LineSelectCmb = New System.Windows.Forms.ComboBox
        Me.OkBut = New System.Windows.Forms.Button
        Me.CancelBut = New System.Windows.Forms.Button
        Me.ApplyBut = New System.Windows.Forms.Button
        Me.xAxisGrp.SuspendLayout()
        Me.yAxisGrp.SuspendLayout()
        Me.DataGrp.SuspendLayout()
        Me.SuspendLayout()
        '
        'xAxisGrp
        '
        Me.xAxisGrp.Controls.Add(Me.xAxisGridlinesCheck)
        Me.xAxisGrp.Controls.Add(Me.xAxisLogRad)
        Me.xAxisGrp.Controls.Add(Me.xAxisLinearRad)
        Me.xAxisGrp.Controls.Add(Me.XAxisIntLbl)
        Me.xAxisGrp.Controls.Add(Me.XAxisMaxLbl)
        Me.xAxisGrp.Controls.Add(Me.XAxisMinLbl)
        Me.xAxisGrp.Controls.Add(Me.XAxisIntTxt)
        Me.xAxisGrp.Controls.Add(Me.XAxisMaxTxt)
        Me.xAxisGrp.Controls.Add(Me.XAxisMinTxt)
        Me.xAxisGrp.Controls.Add(Me.xAxisFormat)
        Me.xAxisGrp.Controls.Add(Me.xAxisFormatTypeCmb)
        Me.xAxisGrp.Controls.Add(Me.xAxisFormatNumCmb)
        Me.xAxisGrp.Controls.Add(Me.xAxisNameTxt)
        Me.xAxisGrp.Location = New System.Drawing.Point(12, 12)
        Me.xAxisGrp.Name = "xAxisGrp"
        Me.xAxisGrp.Size = New System.Drawing.Size(138, 242)
        Me.xAxisGrp.TabIndex = 0
        Me.xAxisGrp.TabStop = False
        Me.xAxisGrp.Text = "x-Axis"
        '
        'xAxisGridlinesCheck
        '
        Me.xAxisGridlinesCheck.AutoSize = True
        Me.xAxisGridlinesCheck.Location = New System.Drawing.Point(7, 219)
        Me.xAxisGridlinesCheck.Name = "xAxisGridlinesCheck"
        Me.xAxisGridlinesCheck.Size = New System.Drawing.Size(66, 17)
        Me.xAxisGridlinesCheck.TabIndex = 12
        Me.xAxisGridlinesCheck.Text = "Gridline&s"
        Me.xAxisGridlinesCheck.UseVisualStyleBackColor = True
        '
        'xAxisLogRad
        '
        Me.xAxisLogRad.Location = New System.Drawing.Point(83, 194)
        Me.xAxisLogRad.Name = "xAxisLogRad"
        Me.xAxisLogRad.Size = New System.Drawing.Size(46, 18)
        Me.xAxisLogRad.TabIndex = 11
        Me.xAxisLogRad.TabStop = True
        Me.xAxisLogRad.Text = "&Log"
        Me.xAxisLogRad.UseVisualStyleBackColor = True
        '
        'xAxisLinearRad
        '
        Me.xAxisLinearRad.Location = New System.Drawing.Point(7, 195)
        Me.xAxisLinearRad.Name = "xAxisLinearRad"
        Me.xAxisLinearRad.Size = New System.Drawing.Size(60, 17)
        Me.xAxisLinearRad.TabIndex = 10
        Me.xAxisLinearRad.TabStop = True
        Me.xAxisLinearRad.Text = "Line&ar"
        Me.xAxisLinearRad.UseVisualStyleBackColor = True
        '
        'XAxisIntLbl
        '
        Me.XAxisIntLbl.AutoSize = True
        Me.XAxisIntLbl.Location = New System.Drawing.Point(4, 175)
        Me.XAxisIntLbl.Name = "XAxisIntLbl"
        Me.XAxisIntLbl.Size = New System.Drawing.Size(42, 13)
        Me.XAxisIntLbl.TabIndex = 9
        Me.XAxisIntLbl.Text = "Interval"
        '
        'XAxisMaxLbl
        '
        Me.XAxisMaxLbl.AutoSize = True
        Me.XAxisMaxLbl.Location = New System.Drawing.Point(4, 149)
        Me.XAxisMaxLbl.Name = "XAxisMaxLbl"
        Me.XAxisMaxLbl.Size = New System.Drawing.Size(51, 13)
        Me.XAxisMaxLbl.TabIndex = 8
        Me.XAxisMaxLbl.Text = "Maximum"
        '
        'XAxisMinLbl
        '
        Me.XAxisMinLbl.AutoSize = True
        Me.XAxisMinLbl.Location = New System.Drawing.Point(4, 123)
        Me.XAxisMinLbl.Name = "XAxisMinLbl"
        Me.XAxisMinLbl.Size = New System.Drawing.Size(48, 13)
        Me.XAxisMinLbl.TabIndex = 7
        Me.XAxisMinLbl.Text = "Minimum"
        '
        'XAxisIntTxt
        '
        Me.XAxisIntTxt.Location = New System.Drawing.Point(58, 172)
        Me.XAxisIntTxt.Name = "XAxisIntTxt"
        Me.XAxisIntTxt.Size = New System.Drawing.Size(71, 20)
        Me.XAxisIntTxt.TabIndex = 6
        '
        'XAxisMaxTxt
        '
        Me.XAxisMaxTxt.Location = New System.Drawing.Point(58, 146)
        Me.XAxisMaxTxt.Name = "XAxisMaxTxt"
        Me.XAxisMaxTxt.Size = New System.Drawing.Size(71, 20)
        Me.XAxisMaxTxt.TabIndex = 5
        '
        'XAxisMinTxt
        '
        Me.XAxisMinTxt.Location = New System.Drawing.Point(58, 120)
        Me.XAxisMinTxt.Name = "XAxisMinTxt"
        Me.XAxisMinTxt.Size = New System.Drawing.Size(71, 20)
        Me.XAxisMinTxt.TabIndex = 4
        '
        'xAxisFormat
        '
        Me.xAxisFormat.Location = New System.Drawing.Point(4, 96)
        Me.xAxisFormat.Name = "xAxisFormat"
        Me.xAxisFormat.Size = New System.Drawing.Size(42, 24)
        Me.xAxisFormat.TabIndex = 3
        Me.xAxisFormat.Text = "Format"
        '
        'xAxisFormatTypeCmb
        '
        Me.xAxisFormatTypeCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xAxisFormatTypeCmb.FormattingEnabled = True
        Me.xAxisFormatTypeCmb.Location = New System.Drawing.Point(49, 93)
        Me.xAxisFormatTypeCmb.Name = "xAxisFormatTypeCmb"
        Me.xAxisFormatTypeCmb.Size = New System.Drawing.Size(36, 21)
        Me.xAxisFormatTypeCmb.TabIndex = 1
        '
        'xAxisFormatNumCmb
        '
        Me.xAxisFormatNumCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.xAxisFormatNumCmb.FormattingEnabled = True
        Me.xAxisFormatNumCmb.Location = New System.Drawing.Point(94, 93)
        Me.xAxisFormatNumCmb.Name = "xAxisFormatNumCmb"
        Me.xAxisFormatNumCmb.Size = New System.Drawing.Size(36, 21)
        Me.xAxisFormatNumCmb.TabIndex = 2
        '
        'xAxisNameTxt
        '
        Me.xAxisNameTxt.Location = New System.Drawing.Point(7, 20)
        Me.xAxisNameTxt.Multiline = True
        Me.xAxisNameTxt.Name = "xAxisNameTxt"
        Me.xAxisNameTxt.Size = New System.Drawing.Size(123, 61)
        Me.xAxisNameTxt.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 266)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Axis label font size"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(153, 266)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Axis scale font size"
        '
        'XAxisFontSize
        '
        Me.XAxisFontSize.Location = New System.Drawing.Point(111, 263)
        Me.XAxisFontSize.Name = "XAxisFontSize"
        Me.XAxisFontSize.Size = New System.Drawing.Size(39, 20)
        Me.XAxisFontSize.TabIndex = 1
        '
        'yAxisGrp
        '
        Me.yAxisGrp.Controls.Add(Me.YAxisGridlinesCheck)
        Me.yAxisGrp.Controls.Add(Me.yAxisNameTxt)
        Me.yAxisGrp.Controls.Add(Me.yAxisLogRad)
        Me.yAxisGrp.Controls.Add(Me.yAxisFormat)
        Me.yAxisGrp.Controls.Add(Me.yAxisLinearRad)
        Me.yAxisGrp.Controls.Add(Me.yAxisFormatNumCmb)
        Me.yAxisGrp.Controls.Add(Me.yAxisIntLbl)
        Me.yAxisGrp.Controls.Add(Me.yAxisFormatTypeCmb)
        Me.yAxisGrp.Controls.Add(Me.yAxisMaxLbl)
        Me.yAxisGrp.Controls.Add(Me.yAxisMinTxt)
        Me.yAxisGrp.Controls.Add(Me.yAxisMinLbl)
        Me.yAxisGrp.Controls.Add(Me.yAxisMaxTxt)
        Me.yAxisGrp.Controls.Add(Me.yAxisIntTxt)
        Me.yAxisGrp.Location = New System.Drawing.Point(156, 12)
        Me.yAxisGrp.Name = "yAxisGrp"
        Me.yAxisGrp.Size = New System.Drawing.Size(138, 242)
        Me.yAxisGrp.TabIndex = 2
        Me.yAxisGrp.TabStop = False
        Me.yAxisGrp.Text = "y-Axis"
        '
        'YAxisGridlinesCheck
        '
        Me.YAxisGridlinesCheck.AutoSize = True
        Me.YAxisGridlinesCheck.Location = New System.Drawing.Point(9, 219)
        Me.YAxisGridlinesCheck.Name = "YAxisGridlinesCheck"
        Me.YAxisGridlinesCheck.Size = New System.Drawing.Size(66, 17)
        Me.YAxisGridlinesCheck.TabIndex = 24
        Me.YAxisGridlinesCheck.Text = "Gridline&s"
        Me.YAxisGridlinesCheck.UseVisualStyleBackColor = True
        '
        'yAxisNameTxt
        '
        Me.yAxisNameTxt.Location = New System.Drawing.Point(6, 20)
        Me.yAxisNameTxt.Multiline = True
        Me.yAxisNameTxt.Name = "yAxisNameTxt"
        Me.yAxisNameTxt.Size = New System.Drawing.Size(123, 61)
        Me.yAxisNameTxt.TabIndex = 0
        '
        'yAxisLogRad
        '
        Me.yAxisLogRad.Location = New System.Drawing.Point(81, 196)
        Me.yAxisLogRad.Name = "yAxisLogRad"
        Me.yAxisLogRad.Size = New System.Drawing.Size(48, 17)
        Me.yAxisLogRad.TabIndex = 23
        Me.yAxisLogRad.TabStop = True
        Me.yAxisLogRad.Text = "&Log"
        Me.yAxisLogRad.UseVisualStyleBackColor = True
        '
        'yAxisFormat
        '
        Me.yAxisFormat.Location = New System.Drawing.Point(6, 96)
        Me.yAxisFormat.Name = "yAxisFormat"
        Me.yAxisFormat.Size = New System.Drawing.Size(42, 24)
        Me.yAxisFormat.TabIndex = 15
        Me.yAxisFormat.Text = "Format"
        '
        'yAxisLinearRad
        '
        Me.yAxisLinearRad.Location = New System.Drawing.Point(7, 195)
        Me.yAxisLinearRad.Name = "yAxisLinearRad"
        Me.yAxisLinearRad.Size = New System.Drawing.Size(60, 17)
        Me.yAxisLinearRad.TabIndex = 22
        Me.yAxisLinearRad.TabStop = True
        Me.yAxisLinearRad.Text = "Line&ar"
        Me.yAxisLinearRad.UseVisualStyleBackColor = True
        '
        'yAxisFormatNumCmb
        '
        Me.yAxisFormatNumCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.yAxisFormatNumCmb.FormattingEnabled = True
        Me.yAxisFormatNumCmb.Location = New System.Drawing.Point(93, 93)
        Me.yAxisFormatNumCmb.Name = "yAxisFormatNumCmb"
        Me.yAxisFormatNumCmb.Size = New System.Drawing.Size(36, 21)
        Me.yAxisFormatNumCmb.TabIndex = 13
        '
        'yAxisIntLbl
        '
        Me.yAxisIntLbl.AutoSize = True
        Me.yAxisIntLbl.Location = New System.Drawing.Point(6, 175)
        Me.yAxisIntLbl.Name = "yAxisIntLbl"
        Me.yAxisIntLbl.Size = New System.Drawing.Size(42, 13)
        Me.yAxisIntLbl.TabIndex = 21
        Me.yAxisIntLbl.Text = "Interval"
        '
        'yAxisFormatTypeCmb
        '
        Me.yAxisFormatTypeCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.yAxisFormatTypeCmb.FormattingEnabled = True
        Me.yAxisFormatTypeCmb.Location = New System.Drawing.Point(49, 93)
        Me.yAxisFormatTypeCmb.Name = "yAxisFormatTypeCmb"
        Me.yAxisFormatTypeCmb.Size = New System.Drawing.Size(36, 21)
        Me.yAxisFormatTypeCmb.TabIndex = 1
        '
        'yAxisMaxLbl
        '
        Me.yAxisMaxLbl.AutoSize = True
        Me.yAxisMaxLbl.Location = New System.Drawing.Point(6, 149)
        Me.yAxisMaxLbl.Name = "yAxisMaxLbl"
        Me.yAxisMaxLbl.Size = New System.Drawing.Size(51, 13)
        Me.yAxisMaxLbl.TabIndex = 20
        Me.yAxisMaxLbl.Text = "Maximum"
        '
        'yAxisMinTxt
        '
        Me.yAxisMinTxt.Location = New System.Drawing.Point(61, 120)
        Me.yAxisMinTxt.Name = "yAxisMinTxt"
        Me.yAxisMinTxt.Size = New System.Drawing.Size(71, 20)
        Me.yAxisMinTxt.TabIndex = 16
        '
        'yAxisMinLbl
        '
        Me.yAxisMinLbl.AutoSize = True
        Me.yAxisMinLbl.Location = New System.Drawing.Point(6, 123)
        Me.yAxisMinLbl.Name = "yAxisMinLbl"
        Me.yAxisMinLbl.Size = New System.Drawing.Size(48, 13)
        Me.yAxisMinLbl.TabIndex = 19
        Me.yAxisMinLbl.Text = "Minimum"
        '
        'yAxisMaxTxt
        '
        Me.yAxisMaxTxt.Location = New System.Drawing.Point(61, 146)
        Me.yAxisMaxTxt.Name = "yAxisMaxTxt"
        Me.yAxisMaxTxt.Size = New System.Drawing.Size(71, 20)
        Me.yAxisMaxTxt.TabIndex = 17
        '
        'yAxisIntTxt
        '
        Me.yAxisIntTxt.Location = New System.Drawing.Point(61, 172)
        Me.yAxisIntTxt.Name = "yAxisIntTxt"
        Me.yAxisIntTxt.Size = New System.Drawing.Size(71, 20)
        Me.yAxisIntTxt.TabIndex = 18
        '
        'YAxisFontSize
        '
        Me.YAxisFontSize.Location = New System.Drawing.Point(249, 263)
        Me.YAxisFontSize.Name = "YAxisFontSize"
        Me.YAxisFontSize.Size = New System.Drawing.Size(39, 20)
        Me.YAxisFontSize.TabIndex = 3
        '
        'DataGrp
        '
        Me.DataGrp.Controls.Add(Me.SeriesList)
        Me.DataGrp.Controls.Add(Me.ColorSelectCmb)
        Me.DataGrp.Controls.Add(Me.MarkerSelectCmb)
        Me.DataGrp.Controls.Add(Me.LineSelectCmb)
        Me.DataGrp.Location = New System.Drawing.Point(300, 12)
        Me.DataGrp.Name = "DataGrp"
        Me.DataGrp.Size = New System.Drawing.Size(319, 242)
        Me.DataGrp.TabIndex = 4
        Me.DataGrp.TabStop = False
        Me.DataGrp.Text = "Data"
        '
        'SeriesList
        '
        Me.SeriesList.FormattingEnabled = True
        Me.SeriesList.Location = New System.Drawing.Point(6, 20)
        Me.SeriesList.Name = "SeriesList"
        Me.SeriesList.Size = New System.Drawing.Size(307, 173)
        Me.SeriesList.TabIndex = 1
        '
        'ColorSelectCmb
        '
        Me.ColorSelectCmb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ColorSelectCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ColorSelectCmb.FormattingEnabled = True
        Me.ColorSelectCmb.Location = New System.Drawing.Point(212, 215)
        Me.ColorSelectCmb.Name = "ColorSelectCmb"
        Me.ColorSelectCmb.Size = New System.Drawing.Size(101, 21)
        Me.ColorSelectCmb.TabIndex = 4
        '
        'MarkerSelectCmb
        '
        Me.MarkerSelectCmb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerSelectCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerSelectCmb.FormattingEnabled = True
        Me.MarkerSelectCmb.Location = New System.Drawing.Point(111, 215)
        Me.MarkerSelectCmb.Name = "MarkerSelectCmb"
        Me.MarkerSelectCmb.Size = New System.Drawing.Size(95, 21)
        Me.MarkerSelectCmb.TabIndex = 3
        '
        'LineSelectCmb
        '
        Me.LineSelectCmb.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.LineSelectCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineSelectCmb.FormattingEnabled = True
        Me.LineSelectCmb.Location = New System.Drawing.Point(6, 215)
        Me.LineSelectCmb.Name = "LineSelectCmb"
        Me.LineSelectCmb.Size = New System.Drawing.Size(95, 21)
        Me.LineSelectCmb.TabIndex = 2
        '
        'OkBut
        '
        Me.OkBut.Location = New System.Drawing.Point(411, 261)
        Me.OkBut.Name = "OkBut"
        Me.OkBut.Size = New System.Drawing.Size(95, 23)
        Me.OkBut.TabIndex = 5
        Me.OkBut.Text = "&Ok"
        Me.OkBut.UseVisualStyleBackColor = True
        '
        'CancelBut
        '
        Me.CancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBut.Location = New System.Drawing.Point(512, 261)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(101, 23)
        Me.CancelBut.TabIndex = 6
        Me.CancelBut.Text = "&Cancel"
        Me.CancelBut.UseVisualStyleBackColor = True
        '
        'ApplyBut
        '
        Me.ApplyBut.Location = New System.Drawing.Point(306, 261)
        Me.ApplyBut.Name = "ApplyBut"
        Me.ApplyBut.Size = New System.Drawing.Size(95, 23)
        Me.ApplyBut.TabIndex = 7
        Me.ApplyBut.Text = "A&pply"
        Me.ApplyBut.UseVisualStyleBackColor = True
        '
        'ModifyGraph
        '
        Me.AcceptButton = Me.OkBut
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBut
        Me.ClientSize = New System.Drawing.Size(631, 298)
        Me.Controls.Add(Me.ApplyBut)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.OkBut)
        Me.Controls.Add(Me.DataGrp)
        Me.Controls.Add(Me.YAxisFontSize)
        Me.Controls.Add(Me.yAxisGrp)
        Me.Controls.Add(Me.XAxisFontSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xAxisGrp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModifyGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modify Plot"
        Me.xAxisGrp.ResumeLayout(False)
        Me.xAxisGrp.PerformLayout()
        Me.yAxisGrp.ResumeLayout(False)
        Me.yAxisGrp.PerformLayout()
        Me.DataGrp.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xAxisGrp As System.Windows.Forms.GroupBox
    Friend WithEvents xAxisGridlinesCheck As System.Windows.Forms.CheckBox
    Friend WithEvents xAxisLogRad As System.Windows.Forms.RadioButton
    Friend WithEvents xAxisLinearRad As System.Windows.Forms.RadioButton
    Friend WithEvents XAxisIntLbl As System.Windows.Forms.Label
    Friend WithEvents XAxisMaxLbl As System.Windows.Forms.Label
    Friend WithEvents XAxisMinLbl As System.Windows.Forms.Label
    Friend WithEvents XAxisIntTxt As System.Windows.Forms.TextBox
    Friend WithEvents XAxisMaxTxt As System.Windows.Forms.TextBox
    Friend WithEvents XAxisMinTxt As System.Windows.Forms.TextBox
    Friend WithEvents xAxisFormat As System.Windows.Forms.Label
    Friend WithEvents xAxisFormatTypeCmb As System.Windows.Forms.ComboBox
    Friend WithEvents xAxisFormatNumCmb As System.Windows.Forms.ComboBox
    Friend WithEvents xAxisNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents XAxisFontSize As System.Windows.Forms.TextBox
    Friend WithEvents yAxisGrp As System.Windows.Forms.GroupBox
    Friend WithEvents YAxisGridlinesCheck As System.Windows.Forms.CheckBox
    Friend WithEvents yAxisNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents yAxisLogRad As System.Windows.Forms.RadioButton
    Friend WithEvents yAxisFormat As System.Windows.Forms.Label
    Friend WithEvents yAxisLinearRad As System.Windows.Forms.RadioButton
    Friend WithEvents yAxisFormatNumCmb As System.Windows.Forms.ComboBox
    Friend WithEvents yAxisIntLbl As System.Windows.Forms.Label
    Friend WithEvents yAxisFormatTypeCmb As System.Windows.Forms.ComboBox
    Friend WithEvents yAxisMaxLbl As System.Windows.Forms.Label
    Friend WithEvents yAxisMinTxt As System.Windows.Forms.TextBox
    Friend WithEvents yAxisMinLbl As System.Windows.Forms.Label
    Friend WithEvents yAxisMaxTxt As System.Windows.Forms.TextBox
    Friend WithEvents yAxisIntTxt As System.Windows.Forms.TextBox
    Friend WithEvents YAxisFontSize As System.Windows.Forms.TextBox
    Friend WithEvents DataGrp As System.Windows.Forms.GroupBox
    Friend WithEvents ColorSelectCmb As System.Windows.Forms.ComboBox
    Friend WithEvents MarkerSelectCmb As System.Windows.Forms.ComboBox
    Friend WithEvents LineSelectCmb As System.Windows.Forms.ComboBox
    Friend WithEvents OkBut As System.Windows.Forms.Button
    Friend WithEvents CancelBut As System.Windows.Forms.Button
    Friend WithEvents SeriesList As System.Windows.Forms.ListBox
    Friend WithEvents ApplyBut As System.Windows.Forms.Button
End Class
