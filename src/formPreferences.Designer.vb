<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPreferences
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPreferences))
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FrameOpeningWindow = New System.Windows.Forms.GroupBox()
        Me.OptOpeningWindow_1 = New System.Windows.Forms.RadioButton()
        Me.OptOpeningWindow_0 = New System.Windows.Forms.RadioButton()
        Me.FrameDefaultData = New System.Windows.Forms.GroupBox()
        Me.OptInitialFile_2 = New System.Windows.Forms.RadioButton()
        Me.OptInitialFile_1 = New System.Windows.Forms.RadioButton()
        Me.OptInitialFile_0 = New System.Windows.Forms.RadioButton()
        Me.FrameUnits = New System.Windows.Forms.GroupBox()
        Me.OptInitialUnits_2 = New System.Windows.Forms.RadioButton()
        Me.OptInitialUnits_1 = New System.Windows.Forms.RadioButton()
        Me.OptInitialUnits_0 = New System.Windows.Forms.RadioButton()
        Me.NoteLBL = New System.Windows.Forms.Label()
        Me.FrameEvapCondSatConds = New System.Windows.Forms.GroupBox()
        Me.OptInitialEvapCondSatConds_1 = New System.Windows.Forms.RadioButton()
        Me.OptInitialEvapCondSatConds_0 = New System.Windows.Forms.RadioButton()
        Me.FrameReferenceState = New System.Windows.Forms.GroupBox()
        Me.OptInitialReferenceState_3 = New System.Windows.Forms.RadioButton()
        Me.OptInitialReferenceState_2 = New System.Windows.Forms.RadioButton()
        Me.OptInitialReferenceState_1 = New System.Windows.Forms.RadioButton()
        Me.OptInitialReferenceState_0 = New System.Windows.Forms.RadioButton()
        Me.FrameOpeningWindow.SuspendLayout()
        Me.FrameDefaultData.SuspendLayout()
        Me.FrameUnits.SuspendLayout()
        Me.FrameEvapCondSatConds.SuspendLayout()
        Me.FrameReferenceState.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(294, 405)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(79, 26)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(375, 405)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(79, 26)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = " &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'FrameOpeningWindow
        '
        Me.FrameOpeningWindow.Controls.Add(Me.OptOpeningWindow_1)
        Me.FrameOpeningWindow.Controls.Add(Me.OptOpeningWindow_0)
        Me.FrameOpeningWindow.Location = New System.Drawing.Point(24, 11)
        Me.FrameOpeningWindow.Name = "FrameOpeningWindow"
        Me.FrameOpeningWindow.Size = New System.Drawing.Size(200, 73)
        Me.FrameOpeningWindow.TabIndex = 0
        Me.FrameOpeningWindow.TabStop = False
        Me.FrameOpeningWindow.Text = "Display Opening Window?"
        '
        'OptOpeningWindow_1
        '
        Me.OptOpeningWindow_1.AutoSize = True
        Me.OptOpeningWindow_1.Location = New System.Drawing.Point(7, 43)
        Me.OptOpeningWindow_1.Name = "OptOpeningWindow_1"
        Me.OptOpeningWindow_1.Size = New System.Drawing.Size(39, 17)
        Me.OptOpeningWindow_1.TabIndex = 1
        Me.OptOpeningWindow_1.TabStop = True
        Me.OptOpeningWindow_1.Text = "No"
        Me.OptOpeningWindow_1.UseVisualStyleBackColor = True
        '
        'OptOpeningWindow_0
        '
        Me.OptOpeningWindow_0.AutoSize = True
        Me.OptOpeningWindow_0.Location = New System.Drawing.Point(7, 20)
        Me.OptOpeningWindow_0.Name = "OptOpeningWindow_0"
        Me.OptOpeningWindow_0.Size = New System.Drawing.Size(43, 17)
        Me.OptOpeningWindow_0.TabIndex = 0
        Me.OptOpeningWindow_0.TabStop = True
        Me.OptOpeningWindow_0.Text = "Yes"
        Me.OptOpeningWindow_0.UseVisualStyleBackColor = True
        '
        'FrameDefaultData
        '
        Me.FrameDefaultData.Controls.Add(Me.OptInitialFile_2)
        Me.FrameDefaultData.Controls.Add(Me.OptInitialFile_1)
        Me.FrameDefaultData.Controls.Add(Me.OptInitialFile_0)
        Me.FrameDefaultData.Location = New System.Drawing.Point(248, 11)
        Me.FrameDefaultData.Name = "FrameDefaultData"
        Me.FrameDefaultData.Size = New System.Drawing.Size(206, 105)
        Me.FrameDefaultData.TabIndex = 1
        Me.FrameDefaultData.TabStop = False
        Me.FrameDefaultData.Text = "Load an Initial File?"
        '
        'OptInitialFile_2
        '
        Me.OptInitialFile_2.AutoSize = True
        Me.OptInitialFile_2.Location = New System.Drawing.Point(7, 77)
        Me.OptInitialFile_2.Name = "OptInitialFile_2"
        Me.OptInitialFile_2.Size = New System.Drawing.Size(134, 17)
        Me.OptInitialFile_2.TabIndex = 2
        Me.OptInitialFile_2.TabStop = True
        Me.OptInitialFile_2.Text = "No, do not load any file"
        Me.OptInitialFile_2.UseVisualStyleBackColor = True
        '
        'OptInitialFile_1
        '
        Me.OptInitialFile_1.AutoSize = True
        Me.OptInitialFile_1.Location = New System.Drawing.Point(7, 48)
        Me.OptInitialFile_1.Name = "OptInitialFile_1"
        Me.OptInitialFile_1.Size = New System.Drawing.Size(138, 17)
        Me.OptInitialFile_1.TabIndex = 1
        Me.OptInitialFile_1.TabStop = True
        Me.OptInitialFile_1.Text = "Yes, load the default file"
        Me.OptInitialFile_1.UseVisualStyleBackColor = True
        '
        'OptInitialFile_0
        '
        Me.OptInitialFile_0.AutoSize = True
        Me.OptInitialFile_0.Location = New System.Drawing.Point(7, 20)
        Me.OptInitialFile_0.Name = "OptInitialFile_0"
        Me.OptInitialFile_0.Size = New System.Drawing.Size(148, 17)
        Me.OptInitialFile_0.TabIndex = 0
        Me.OptInitialFile_0.TabStop = True
        Me.OptInitialFile_0.Text = "Yes, load the last file used"
        Me.OptInitialFile_0.UseVisualStyleBackColor = True
        '
        'FrameUnits
        '
        Me.FrameUnits.Controls.Add(Me.OptInitialUnits_2)
        Me.FrameUnits.Controls.Add(Me.OptInitialUnits_1)
        Me.FrameUnits.Controls.Add(Me.OptInitialUnits_0)
        Me.FrameUnits.Location = New System.Drawing.Point(24, 90)
        Me.FrameUnits.Name = "FrameUnits"
        Me.FrameUnits.Size = New System.Drawing.Size(200, 92)
        Me.FrameUnits.TabIndex = 2
        Me.FrameUnits.TabStop = False
        Me.FrameUnits.Text = "Initial Units"
        '
        'OptInitialUnits_2
        '
        Me.OptInitialUnits_2.AutoSize = True
        Me.OptInitialUnits_2.Location = New System.Drawing.Point(7, 65)
        Me.OptInitialUnits_2.Name = "OptInitialUnits_2"
        Me.OptInitialUnits_2.Size = New System.Drawing.Size(102, 17)
        Me.OptInitialUnits_2.TabIndex = 3
        Me.OptInitialUnits_2.TabStop = True
        Me.OptInitialUnits_2.Text = "I-P (Inch-Pound)"
        Me.OptInitialUnits_2.UseVisualStyleBackColor = True
        '
        'OptInitialUnits_1
        '
        Me.OptInitialUnits_1.AutoSize = True
        Me.OptInitialUnits_1.Location = New System.Drawing.Point(7, 42)
        Me.OptInitialUnits_1.Name = "OptInitialUnits_1"
        Me.OptInitialUnits_1.Size = New System.Drawing.Size(77, 17)
        Me.OptInitialUnits_1.TabIndex = 2
        Me.OptInitialUnits_1.TabStop = True
        Me.OptInitialUnits_1.Text = "SI - Celsius"
        Me.OptInitialUnits_1.UseVisualStyleBackColor = True
        '
        'OptInitialUnits_0
        '
        Me.OptInitialUnits_0.AutoSize = True
        Me.OptInitialUnits_0.Location = New System.Drawing.Point(7, 19)
        Me.OptInitialUnits_0.Name = "OptInitialUnits_0"
        Me.OptInitialUnits_0.Size = New System.Drawing.Size(73, 17)
        Me.OptInitialUnits_0.TabIndex = 1
        Me.OptInitialUnits_0.TabStop = True
        Me.OptInitialUnits_0.Text = "SI - Kelvin"
        Me.OptInitialUnits_0.UseVisualStyleBackColor = True
        '
        'NoteLBL
        '
        Me.NoteLBL.Location = New System.Drawing.Point(245, 124)
        Me.NoteLBL.Name = "NoteLBL"
        Me.NoteLBL.Size = New System.Drawing.Size(209, 67)
        Me.NoteLBL.TabIndex = 11
        Me.NoteLBL.Text = "Note: When a file is loaded, the reference state and units associated with this f" & _
            "ile become the current settings for the session and must be changed manually, if" & _
            " desired."
        '
        'FrameEvapCondSatConds
        '
        Me.FrameEvapCondSatConds.Controls.Add(Me.OptInitialEvapCondSatConds_1)
        Me.FrameEvapCondSatConds.Controls.Add(Me.OptInitialEvapCondSatConds_0)
        Me.FrameEvapCondSatConds.Location = New System.Drawing.Point(24, 195)
        Me.FrameEvapCondSatConds.Name = "FrameEvapCondSatConds"
        Me.FrameEvapCondSatConds.Size = New System.Drawing.Size(379, 70)
        Me.FrameEvapCondSatConds.TabIndex = 3
        Me.FrameEvapCondSatConds.TabStop = False
        Me.FrameEvapCondSatConds.Text = "Type of Input for Evap/Cond Saturation Conditions"
        '
        'OptInitialEvapCondSatConds_1
        '
        Me.OptInitialEvapCondSatConds_1.AutoSize = True
        Me.OptInitialEvapCondSatConds_1.Location = New System.Drawing.Point(7, 42)
        Me.OptInitialEvapCondSatConds_1.Name = "OptInitialEvapCondSatConds_1"
        Me.OptInitialEvapCondSatConds_1.Size = New System.Drawing.Size(66, 17)
        Me.OptInitialEvapCondSatConds_1.TabIndex = 2
        Me.OptInitialEvapCondSatConds_1.TabStop = True
        Me.OptInitialEvapCondSatConds_1.Text = "Pressure"
        Me.OptInitialEvapCondSatConds_1.UseVisualStyleBackColor = True
        '
        'OptInitialEvapCondSatConds_0
        '
        Me.OptInitialEvapCondSatConds_0.AutoSize = True
        Me.OptInitialEvapCondSatConds_0.Location = New System.Drawing.Point(7, 19)
        Me.OptInitialEvapCondSatConds_0.Name = "OptInitialEvapCondSatConds_0"
        Me.OptInitialEvapCondSatConds_0.Size = New System.Drawing.Size(85, 17)
        Me.OptInitialEvapCondSatConds_0.TabIndex = 1
        Me.OptInitialEvapCondSatConds_0.TabStop = True
        Me.OptInitialEvapCondSatConds_0.Text = "Temperature"
        Me.OptInitialEvapCondSatConds_0.UseVisualStyleBackColor = True
        '
        'FrameReferenceState
        '
        Me.FrameReferenceState.Controls.Add(Me.OptInitialReferenceState_3)
        Me.FrameReferenceState.Controls.Add(Me.OptInitialReferenceState_2)
        Me.FrameReferenceState.Controls.Add(Me.OptInitialReferenceState_1)
        Me.FrameReferenceState.Controls.Add(Me.OptInitialReferenceState_0)
        Me.FrameReferenceState.Location = New System.Drawing.Point(24, 276)
        Me.FrameReferenceState.Name = "FrameReferenceState"
        Me.FrameReferenceState.Size = New System.Drawing.Size(430, 123)
        Me.FrameReferenceState.TabIndex = 4
        Me.FrameReferenceState.TabStop = False
        Me.FrameReferenceState.Text = "Initial Reference State"
        '
        'OptInitialReferenceState_3
        '
        Me.OptInitialReferenceState_3.AutoSize = True
        Me.OptInitialReferenceState_3.Location = New System.Drawing.Point(6, 96)
        Me.OptInitialReferenceState_3.Name = "OptInitialReferenceState_3"
        Me.OptInitialReferenceState_3.Size = New System.Drawing.Size(388, 17)
        Me.OptInitialReferenceState_3.TabIndex = 3
        Me.OptInitialReferenceState_3.TabStop = True
        Me.OptInitialReferenceState_3.Text = "Enthalpy = 200 kJ/kg, entropy = 1 kJ/kg-K for the saturated liquid at 0 C (IIR)"
        Me.OptInitialReferenceState_3.UseVisualStyleBackColor = True
        '
        'OptInitialReferenceState_2
        '
        Me.OptInitialReferenceState_2.AutoSize = True
        Me.OptInitialReferenceState_2.Location = New System.Drawing.Point(7, 70)
        Me.OptInitialReferenceState_2.Name = "OptInitialReferenceState_2"
        Me.OptInitialReferenceState_2.Size = New System.Drawing.Size(325, 17)
        Me.OptInitialReferenceState_2.TabIndex = 2
        Me.OptInitialReferenceState_2.TabStop = True
        Me.OptInitialReferenceState_2.Text = "Enthalpy, entropy = 0 for the saturated liquid at -40 C (ASHRAE)"
        Me.OptInitialReferenceState_2.UseVisualStyleBackColor = True
        '
        'OptInitialReferenceState_1
        '
        Me.OptInitialReferenceState_1.AutoSize = True
        Me.OptInitialReferenceState_1.Location = New System.Drawing.Point(7, 44)
        Me.OptInitialReferenceState_1.Name = "OptInitialReferenceState_1"
        Me.OptInitialReferenceState_1.Size = New System.Drawing.Size(389, 17)
        Me.OptInitialReferenceState_1.TabIndex = 1
        Me.OptInitialReferenceState_1.TabStop = True
        Me.OptInitialReferenceState_1.Text = "Enthalpy, entropy = 0 for the saturated liquid at the normal boiling point (NBP) " & _
            ""
        Me.OptInitialReferenceState_1.UseVisualStyleBackColor = True
        '
        'OptInitialReferenceState_0
        '
        Me.OptInitialReferenceState_0.AutoSize = True
        Me.OptInitialReferenceState_0.Location = New System.Drawing.Point(7, 19)
        Me.OptInitialReferenceState_0.Name = "OptInitialReferenceState_0"
        Me.OptInitialReferenceState_0.Size = New System.Drawing.Size(153, 17)
        Me.OptInitialReferenceState_0.TabIndex = 0
        Me.OptInitialReferenceState_0.TabStop = True
        Me.OptInitialReferenceState_0.Text = "The default reference state"
        Me.OptInitialReferenceState_0.UseVisualStyleBackColor = True
        '
        'formPreferences
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(469, 442)
        Me.Controls.Add(Me.FrameReferenceState)
        Me.Controls.Add(Me.FrameEvapCondSatConds)
        Me.Controls.Add(Me.NoteLBL)
        Me.Controls.Add(Me.FrameUnits)
        Me.Controls.Add(Me.FrameDefaultData)
        Me.Controls.Add(Me.FrameOpeningWindow)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formPreferences"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Startup Preferences"
        Me.FrameOpeningWindow.ResumeLayout(False)
        Me.FrameOpeningWindow.PerformLayout()
        Me.FrameDefaultData.ResumeLayout(False)
        Me.FrameDefaultData.PerformLayout()
        Me.FrameUnits.ResumeLayout(False)
        Me.FrameUnits.PerformLayout()
        Me.FrameEvapCondSatConds.ResumeLayout(False)
        Me.FrameEvapCondSatConds.PerformLayout()
        Me.FrameReferenceState.ResumeLayout(False)
        Me.FrameReferenceState.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents FrameOpeningWindow As System.Windows.Forms.GroupBox
    Friend WithEvents OptOpeningWindow_1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptOpeningWindow_0 As System.Windows.Forms.RadioButton
    Friend WithEvents FrameDefaultData As System.Windows.Forms.GroupBox
    Friend WithEvents OptInitialFile_1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialFile_0 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialFile_2 As System.Windows.Forms.RadioButton
    Friend WithEvents FrameUnits As System.Windows.Forms.GroupBox
    Friend WithEvents OptInitialUnits_2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialUnits_1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialUnits_0 As System.Windows.Forms.RadioButton
    Friend WithEvents NoteLBL As System.Windows.Forms.Label
    Friend WithEvents FrameEvapCondSatConds As System.Windows.Forms.GroupBox
    Friend WithEvents OptInitialEvapCondSatConds_1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialEvapCondSatConds_0 As System.Windows.Forms.RadioButton
    Friend WithEvents FrameReferenceState As System.Windows.Forms.GroupBox
    Friend WithEvents OptInitialReferenceState_3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialReferenceState_2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialReferenceState_1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptInitialReferenceState_0 As System.Windows.Forms.RadioButton
End Class
