<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsDefaultFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SIKelvinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IPInchPoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenceStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvapCondSatConditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemperatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PressureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartupPreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunSimulationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisplayResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SummaryResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemSchematicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsStateDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhStateDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineSizingInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpIndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutCYCLEDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imglstToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.New_But = New System.Windows.Forms.ToolStripButton()
        Me.Open_But = New System.Windows.Forms.ToolStripButton()
        Me.Save = New System.Windows.Forms.ToolStripButton()
        Me.Print_But = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Run_But = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SummaryBut = New System.Windows.Forms.ToolStripButton()
        Me.Schematic_But = New System.Windows.Forms.ToolStripButton()
        Me.T_SBut = New System.Windows.Forms.ToolStripButton()
        Me.P_HBut = New System.Windows.Forms.ToolStripButton()
        Me.LineSizing_But = New System.Windows.Forms.ToolStripButton()
        Me.HelpBut = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintSetup = New System.Windows.Forms.PrintDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.RunSimulationToolStripMenuItem, Me.DisplayResultsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1094, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveAsDefaultFileToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'SaveAsDefaultFileToolStripMenuItem
        '
        Me.SaveAsDefaultFileToolStripMenuItem.AutoSize = False
        Me.SaveAsDefaultFileToolStripMenuItem.Name = "SaveAsDefaultFileToolStripMenuItem"
        Me.SaveAsDefaultFileToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.SaveAsDefaultFileToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SaveAsDefaultFileToolStripMenuItem.Text = "Save As Default File"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PrintToolStripMenuItem.Text = "Print..."
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnitsToolStripMenuItem, Me.ReferenceStateToolStripMenuItem, Me.EvapCondSatConditionToolStripMenuItem, Me.StartupPreferencesToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'UnitsToolStripMenuItem
        '
        Me.UnitsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SIKelvinToolStripMenuItem, Me.SIToolStripMenuItem, Me.IPInchPoundToolStripMenuItem})
        Me.UnitsToolStripMenuItem.Name = "UnitsToolStripMenuItem"
        Me.UnitsToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.UnitsToolStripMenuItem.Text = "Units"
        '
        'SIKelvinToolStripMenuItem
        '
        Me.SIKelvinToolStripMenuItem.Name = "SIKelvinToolStripMenuItem"
        Me.SIKelvinToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SIKelvinToolStripMenuItem.Text = "SI-Kelvin"
        '
        'SIToolStripMenuItem
        '
        Me.SIToolStripMenuItem.Name = "SIToolStripMenuItem"
        Me.SIToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SIToolStripMenuItem.Text = "SI-Celsius"
        '
        'IPInchPoundToolStripMenuItem
        '
        Me.IPInchPoundToolStripMenuItem.Name = "IPInchPoundToolStripMenuItem"
        Me.IPInchPoundToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.IPInchPoundToolStripMenuItem.Text = "I-P (Inch - Pound)"
        '
        'ReferenceStateToolStripMenuItem
        '
        Me.ReferenceStateToolStripMenuItem.Name = "ReferenceStateToolStripMenuItem"
        Me.ReferenceStateToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.ReferenceStateToolStripMenuItem.Text = "Reference State..."
        '
        'EvapCondSatConditionToolStripMenuItem
        '
        Me.EvapCondSatConditionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TemperatureToolStripMenuItem, Me.PressureToolStripMenuItem})
        Me.EvapCondSatConditionToolStripMenuItem.Name = "EvapCondSatConditionToolStripMenuItem"
        Me.EvapCondSatConditionToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EvapCondSatConditionToolStripMenuItem.Text = "Evap/Cond Pressure Drop Specification..."
        '
        'TemperatureToolStripMenuItem
        '
        Me.TemperatureToolStripMenuItem.Name = "TemperatureToolStripMenuItem"
        Me.TemperatureToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.TemperatureToolStripMenuItem.Text = "Temperature"
        '
        'PressureToolStripMenuItem
        '
        Me.PressureToolStripMenuItem.Name = "PressureToolStripMenuItem"
        Me.PressureToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.PressureToolStripMenuItem.Text = "Pressure"
        '
        'StartupPreferencesToolStripMenuItem
        '
        Me.StartupPreferencesToolStripMenuItem.Name = "StartupPreferencesToolStripMenuItem"
        Me.StartupPreferencesToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.StartupPreferencesToolStripMenuItem.Text = "Startup Preferences..."
        '
        'RunSimulationToolStripMenuItem
        '
        Me.RunSimulationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem})
        Me.RunSimulationToolStripMenuItem.Name = "RunSimulationToolStripMenuItem"
        Me.RunSimulationToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.RunSimulationToolStripMenuItem.Text = "Run Simulation"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'DisplayResultsToolStripMenuItem
        '
        Me.DisplayResultsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryResultsToolStripMenuItem, Me.SystemSchematicToolStripMenuItem, Me.TsStateDiagramToolStripMenuItem, Me.PhStateDiagramToolStripMenuItem, Me.LineSizingInformationToolStripMenuItem})
        Me.DisplayResultsToolStripMenuItem.Name = "DisplayResultsToolStripMenuItem"
        Me.DisplayResultsToolStripMenuItem.Size = New System.Drawing.Size(97, 20)
        Me.DisplayResultsToolStripMenuItem.Text = "Display Results"
        '
        'SummaryResultsToolStripMenuItem
        '
        Me.SummaryResultsToolStripMenuItem.Name = "SummaryResultsToolStripMenuItem"
        Me.SummaryResultsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SummaryResultsToolStripMenuItem.Text = "Summary Results..."
        '
        'SystemSchematicToolStripMenuItem
        '
        Me.SystemSchematicToolStripMenuItem.Name = "SystemSchematicToolStripMenuItem"
        Me.SystemSchematicToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SystemSchematicToolStripMenuItem.Text = "System Schematic..."
        '
        'TsStateDiagramToolStripMenuItem
        '
        Me.TsStateDiagramToolStripMenuItem.Name = "TsStateDiagramToolStripMenuItem"
        Me.TsStateDiagramToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.TsStateDiagramToolStripMenuItem.Text = "T-s State Diagram..."
        '
        'PhStateDiagramToolStripMenuItem
        '
        Me.PhStateDiagramToolStripMenuItem.Name = "PhStateDiagramToolStripMenuItem"
        Me.PhStateDiagramToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PhStateDiagramToolStripMenuItem.Text = "P-h State Diagram..."
        '
        'LineSizingInformationToolStripMenuItem
        '
        Me.LineSizingInformationToolStripMenuItem.Name = "LineSizingInformationToolStripMenuItem"
        Me.LineSizingInformationToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.LineSizingInformationToolStripMenuItem.Text = "Line Sizing Information..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpIndexToolStripMenuItem, Me.AboutCYCLEDToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpIndexToolStripMenuItem
        '
        Me.HelpIndexToolStripMenuItem.Name = "HelpIndexToolStripMenuItem"
        Me.HelpIndexToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HelpIndexToolStripMenuItem.Text = "Help Contents/Index..."
        '
        'AboutCYCLEDToolStripMenuItem
        '
        Me.AboutCYCLEDToolStripMenuItem.Name = "AboutCYCLEDToolStripMenuItem"
        Me.AboutCYCLEDToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AboutCYCLEDToolStripMenuItem.Text = "About CYCLE_D-HX..."
        '
        'imglstToolbar
        '
        Me.imglstToolbar.ImageStream = CType(resources.GetObject("imglstToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstToolbar.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imglstToolbar.Images.SetKeyName(0, "")
        Me.imglstToolbar.Images.SetKeyName(1, "")
        Me.imglstToolbar.Images.SetKeyName(2, "")
        Me.imglstToolbar.Images.SetKeyName(3, "")
        Me.imglstToolbar.Images.SetKeyName(4, "")
        Me.imglstToolbar.Images.SetKeyName(5, "")
        Me.imglstToolbar.Images.SetKeyName(6, "")
        Me.imglstToolbar.Images.SetKeyName(7, "")
        Me.imglstToolbar.Images.SetKeyName(8, "")
        Me.imglstToolbar.Images.SetKeyName(9, "")
        Me.imglstToolbar.Images.SetKeyName(10, "")
        Me.imglstToolbar.Images.SetKeyName(11, "")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.New_But, Me.Open_But, Me.Save, Me.Print_But, Me.toolStripSeparator, Me.Run_But, Me.toolStripSeparator3, Me.SummaryBut, Me.Schematic_But, Me.T_SBut, Me.P_HBut, Me.LineSizing_But, Me.HelpBut})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1094, 28)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'New_But
        '
        Me.New_But.AutoSize = False
        Me.New_But.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.New_But.Image = CType(resources.GetObject("New_But.Image"), System.Drawing.Image)
        Me.New_But.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.New_But.Name = "New_But"
        Me.New_But.Size = New System.Drawing.Size(25, 25)
        Me.New_But.Text = "&New"
        '
        'Open_But
        '
        Me.Open_But.AutoSize = False
        Me.Open_But.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Open_But.Image = CType(resources.GetObject("Open_But.Image"), System.Drawing.Image)
        Me.Open_But.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Open_But.Name = "Open_But"
        Me.Open_But.Size = New System.Drawing.Size(25, 25)
        Me.Open_But.Text = "&Open"
        '
        'Save
        '
        Me.Save.AutoSize = False
        Me.Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Save.Image = CType(resources.GetObject("Save.Image"), System.Drawing.Image)
        Me.Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(25, 25)
        Me.Save.Text = "&Save"
        '
        'Print_But
        '
        Me.Print_But.AutoSize = False
        Me.Print_But.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Print_But.Image = CType(resources.GetObject("Print_But.Image"), System.Drawing.Image)
        Me.Print_But.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Print_But.Name = "Print_But"
        Me.Print_But.Size = New System.Drawing.Size(25, 25)
        Me.Print_But.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 28)
        '
        'Run_But
        '
        Me.Run_But.AutoSize = False
        Me.Run_But.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Run_But.Image = CType(resources.GetObject("Run_But.Image"), System.Drawing.Image)
        Me.Run_But.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Run_But.Name = "Run_But"
        Me.Run_But.Size = New System.Drawing.Size(25, 25)
        Me.Run_But.Text = "Run simulation"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'SummaryBut
        '
        Me.SummaryBut.AutoSize = False
        Me.SummaryBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SummaryBut.Image = CType(resources.GetObject("SummaryBut.Image"), System.Drawing.Image)
        Me.SummaryBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SummaryBut.Name = "SummaryBut"
        Me.SummaryBut.Size = New System.Drawing.Size(25, 25)
        Me.SummaryBut.Text = "Summary Results"
        '
        'Schematic_But
        '
        Me.Schematic_But.AutoSize = False
        Me.Schematic_But.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Schematic_But.Image = CType(resources.GetObject("Schematic_But.Image"), System.Drawing.Image)
        Me.Schematic_But.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Schematic_But.Name = "Schematic_But"
        Me.Schematic_But.Size = New System.Drawing.Size(25, 25)
        Me.Schematic_But.Text = "System Schematic"
        '
        'T_SBut
        '
        Me.T_SBut.AutoSize = False
        Me.T_SBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.T_SBut.Image = CType(resources.GetObject("T_SBut.Image"), System.Drawing.Image)
        Me.T_SBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.T_SBut.Name = "T_SBut"
        Me.T_SBut.Size = New System.Drawing.Size(25, 25)
        Me.T_SBut.Text = "T-S State Diagram"
        '
        'P_HBut
        '
        Me.P_HBut.AutoSize = False
        Me.P_HBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.P_HBut.Image = CType(resources.GetObject("P_HBut.Image"), System.Drawing.Image)
        Me.P_HBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.P_HBut.Name = "P_HBut"
        Me.P_HBut.Size = New System.Drawing.Size(25, 25)
        Me.P_HBut.Text = "p-h State Diagram"
        '
        'LineSizing_But
        '
        Me.LineSizing_But.AutoSize = False
        Me.LineSizing_But.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LineSizing_But.Image = CType(resources.GetObject("LineSizing_But.Image"), System.Drawing.Image)
        Me.LineSizing_But.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LineSizing_But.Name = "LineSizing_But"
        Me.LineSizing_But.Size = New System.Drawing.Size(25, 25)
        Me.LineSizing_But.Text = "Line Sizing Informations"
        '
        'HelpBut
        '
        Me.HelpBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpBut.Image = CType(resources.GetObject("HelpBut.Image"), System.Drawing.Image)
        Me.HelpBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpBut.Name = "HelpBut"
        Me.HelpBut.Size = New System.Drawing.Size(23, 25)
        Me.HelpBut.Text = "&Help"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintSetup
        '
        Me.PrintSetup.PrintToFile = True
        Me.PrintSetup.UseEXDialog = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 741)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CYCLE_D-HX - PELSALIO Cycle Analysis Program"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsDefaultFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SIKelvinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IPInchPoundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReferenceStateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartupPreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunSimulationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemSchematicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsStateDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhStateDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineSizingInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpIndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutCYCLEDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents imglstToolbar As System.Windows.Forms.ImageList
    Friend WithEvents Run_But As System.Windows.Forms.ToolStripButton
    Friend WithEvents SummaryBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents Schematic_But As System.Windows.Forms.ToolStripButton
    Friend WithEvents T_SBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents P_HBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents LineSizing_But As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents New_But As System.Windows.Forms.ToolStripButton
    Friend WithEvents Open_But As System.Windows.Forms.ToolStripButton
    Friend WithEvents Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Print_But As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EvapCondSatConditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemperatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PressureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetup As System.Windows.Forms.PrintDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
