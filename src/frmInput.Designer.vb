Partial Class frmInput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Me.lblSelRef = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraChangeRefrigerant = New System.Windows.Forms.GroupBox()
        Me.cmdDefineNewMixture = New System.Windows.Forms.Button()
        Me.cmdPredefinedMixture = New System.Windows.Forms.Button()
        Me.cmdPureFluid = New System.Windows.Forms.Button()
        Me.fraChangeRefrigerantCompMap = New System.Windows.Forms.GroupBox()
        Me.lblCompMap2 = New System.Windows.Forms.Label()
        Me.lblCompMap1 = New System.Windows.Forms.Label()
        Me.frameRefrig = New System.Windows.Forms.GroupBox()
        Me.REfNameLBL = New System.Windows.Forms.Label()
        Me.CritPLBL = New System.Windows.Forms.Label()
        Me.CritTLBL = New System.Windows.Forms.Label()
        Me.lblUnitPressure = New System.Windows.Forms.Label()
        Me.lblUnitTemp = New System.Windows.Forms.Label()
        Me.frmComponents = New System.Windows.Forms.GroupBox()
        Me.GridComposition = New System.Windows.Forms.DataGridView()
        Me.lblCritP = New System.Windows.Forms.Label()
        Me.lblCriticalTemperature = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.frmDiagram = New System.Windows.Forms.GroupBox()
        Me.imgDiagram_0 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.opt3EconOptimize_1 = New System.Windows.Forms.RadioButton()
        Me.lblIntermediatePressure = New System.Windows.Forms.Label()
        Me.lblIntermediatePressureUnit = New System.Windows.Forms.Label()
        Me.TextIntermediatePressure = New System.Windows.Forms.TextBox()
        Me.lblIntermediatePressureHighStage = New System.Windows.Forms.Label()
        Me.lblUnitMiscEff = New System.Windows.Forms.Label()
        Me.opt3EconOptimize_0 = New System.Windows.Forms.RadioButton()
        Me.txtMiscEff = New System.Windows.Forms.TextBox()
        Me.lblIntermediatePressureLowStage = New System.Windows.Forms.Label()
        Me.lblUnitIntermediatePressureLowStage = New System.Windows.Forms.Label()
        Me.lblUnitIntermediatePressureHighStage = New System.Windows.Forms.Label()
        Me.TextIntermediatePressureLowStage = New System.Windows.Forms.TextBox()
        Me.TextIntermediatePressureHighStage = New System.Windows.Forms.TextBox()
        Me.opt3EconOptimize_2 = New System.Windows.Forms.RadioButton()
        Me.frmCycletype = New System.Windows.Forms.GroupBox()
        Me.optCycleType_3 = New System.Windows.Forms.RadioButton()
        Me.optCycleType_2 = New System.Windows.Forms.RadioButton()
        Me.optCycleType_1 = New System.Windows.Forms.RadioButton()
        Me.optCycleType_0 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.frameComp0 = New System.Windows.Forms.GroupBox()
        Me.ButDelMap = New System.Windows.Forms.Button()
        Me.PressureRatioCheck = New System.Windows.Forms.CheckBox()
        Me.lblIsentropicEfficiency = New System.Windows.Forms.Label()
        Me.lblVolumetricEfficiency = New System.Windows.Forms.Label()
        Me.lblElectricEfficiency = New System.Windows.Forms.Label()
        Me.TextVolumetricEfficiency = New System.Windows.Forms.TextBox()
        Me.lblFract_SelectMap = New System.Windows.Forms.Label()
        Me.TextElectricEfficiency = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextIsentropicEfficiency = New System.Windows.Forms.TextBox()
        Me.cboCompMaps = New System.Windows.Forms.ComboBox()
        Me.ButNewMap = New System.Windows.Forms.Button()
        Me.ButEditMap = New System.Windows.Forms.Button()
        Me.ButSwitchEfficiencyMaps = New System.Windows.Forms.Button()
        Me.ReferenceOutpusGRP = New System.Windows.Forms.GroupBox()
        Me.refParametersLBL = New System.Windows.Forms.Label()
        Me.RefThermalResistanceCondLBL = New System.Windows.Forms.Label()
        Me.FrictionFactorEvapUnitLBL = New System.Windows.Forms.Label()
        Me.FrictionFactorCondUnitLBL = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FrictionFactorEvapTXT = New System.Windows.Forms.TextBox()
        Me.EvapMassFluxTXT = New System.Windows.Forms.TextBox()
        Me.HTFThermalResistanceEvapUnitLBL = New System.Windows.Forms.Label()
        Me.RefThermalResistanceEvapTXT = New System.Windows.Forms.TextBox()
        Me.HTFThermalResistanceEvapTXT = New System.Windows.Forms.TextBox()
        Me.EvapMassFluxUnitLBL = New System.Windows.Forms.Label()
        Me.CondMassFluxTXT = New System.Windows.Forms.TextBox()
        Me.RefThermalResistanceEvapUnitLBL = New System.Windows.Forms.Label()
        Me.CondMassFluxUnitLBL = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CondMassFluxLBL = New System.Windows.Forms.Label()
        Me.FrictionFactorCondTXT = New System.Windows.Forms.TextBox()
        Me.RefThermalResistanceCondTXT = New System.Windows.Forms.TextBox()
        Me.FrictionFactorCondLBL = New System.Windows.Forms.Label()
        Me.HTFThermalResistanceCondLBL = New System.Windows.Forms.Label()
        Me.HTFThermalResistanceCondUnitLBL = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HTFThermalResistanceCondTXT = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.RefThermalResistanceCondUnitLBL = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.HeatExchangersGRP = New System.Windows.Forms.GroupBox()
        Me.SuperheatEvapLBL = New System.Windows.Forms.Label()
        Me.HeatTransferAreaGRP = New System.Windows.Forms.GroupBox()
        Me.HTFEvapAreaTXTRef = New System.Windows.Forms.TextBox()
        Me.RefrigerantAreaLBL = New System.Windows.Forms.Label()
        Me.HTFEvapAreaUnitLBLRef = New System.Windows.Forms.Label()
        Me.CondAreaUnitLBLRef = New System.Windows.Forms.Label()
        Me.HTFCondAreaTXTRef = New System.Windows.Forms.TextBox()
        Me.EvapAreaTXTRef = New System.Windows.Forms.TextBox()
        Me.HTFCondAreaUnitLBLRef = New System.Windows.Forms.Label()
        Me.CondAreaTXTRef = New System.Windows.Forms.TextBox()
        Me.HTFAreaLBL = New System.Windows.Forms.Label()
        Me.EvapAreaUnitLBLRef = New System.Windows.Forms.Label()
        Me.lblHTFsideAreaRatioCond = New System.Windows.Forms.Label()
        Me.frameCond = New System.Windows.Forms.GroupBox()
        Me.txtCondDummy = New System.Windows.Forms.TextBox()
        Me.OptimizeCondPanel = New System.Windows.Forms.Panel()
        Me.optCondOptYesNo_0 = New System.Windows.Forms.RadioButton()
        Me.optCondOptYesNo_1 = New System.Windows.Forms.RadioButton()
        Me.TubeTypeCondPanel = New System.Windows.Forms.Panel()
        Me.SmoothCondRad = New System.Windows.Forms.RadioButton()
        Me.EnhancedCondRad = New System.Windows.Forms.RadioButton()
        Me.TypeOfCondPanel = New System.Windows.Forms.Panel()
        Me._optCondType_0 = New System.Windows.Forms.RadioButton()
        Me._optCondType_1 = New System.Windows.Forms.RadioButton()
        Me._optCondType_2 = New System.Windows.Forms.RadioButton()
        Me.txtCircuitTubesNumberCondRef = New System.Windows.Forms.TextBox()
        Me.lblCondTubeLengthUnitRef = New System.Windows.Forms.Label()
        Me.txtTubeLengthCondRef = New System.Windows.Forms.TextBox()
        Me.txtNumOfCircCondRef = New System.Windows.Forms.TextBox()
        Me.lblTubeDiameterCondUnitRef = New System.Windows.Forms.Label()
        Me.txtCondDiaRef = New System.Windows.Forms.TextBox()
        Me.lblSubcoolingCondUnitRef = New System.Windows.Forms.Label()
        Me.txtCondSubRef = New System.Windows.Forms.TextBox()
        Me.lblPressureDropCondUnitRef = New System.Windows.Forms.Label()
        Me.txtCondDPRef = New System.Windows.Forms.TextBox()
        Me.lblUACondUnitRef = New System.Windows.Forms.Label()
        Me.txtCondUARef = New System.Windows.Forms.TextBox()
        Me.lblHTFOutCondUnitRef = New System.Windows.Forms.Label()
        Me.txtCondHTFoutRef = New System.Windows.Forms.TextBox()
        Me.lblHTFInCondUnitRef = New System.Windows.Forms.Label()
        Me.txtCondHTFinRef = New System.Windows.Forms.TextBox()
        Me.frameEvap = New System.Windows.Forms.GroupBox()
        Me.txtEvapDummy = New System.Windows.Forms.TextBox()
        Me.OptimizeEvapPanel = New System.Windows.Forms.Panel()
        Me.optEvapOptYesNo_0 = New System.Windows.Forms.RadioButton()
        Me.optEvapOptYesNo_1 = New System.Windows.Forms.RadioButton()
        Me.TubeTypeEvapPanel = New System.Windows.Forms.Panel()
        Me.SmoothEvapRad = New System.Windows.Forms.RadioButton()
        Me.EnhancedEvapRad = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._optEvapType_0 = New System.Windows.Forms.RadioButton()
        Me._optEvapType_1 = New System.Windows.Forms.RadioButton()
        Me._optEvapType_2 = New System.Windows.Forms.RadioButton()
        Me.txtCircuitTubesNumberEvapRef = New System.Windows.Forms.TextBox()
        Me.txtNumOfCircEvapRef = New System.Windows.Forms.TextBox()
        Me.lblEvapTubeLengthUnitRef = New System.Windows.Forms.Label()
        Me.txtTubeLengthEvapRef = New System.Windows.Forms.TextBox()
        Me.txtEvapHTFinRef = New System.Windows.Forms.TextBox()
        Me.lblHTFInEvapUnitRef = New System.Windows.Forms.Label()
        Me.txtEVAPHTFoutRef = New System.Windows.Forms.TextBox()
        Me.lblHTFOutEvapUnitRef = New System.Windows.Forms.Label()
        Me.lblTubeDiameterEvapUnitRef = New System.Windows.Forms.Label()
        Me.txtEVAPUARef = New System.Windows.Forms.TextBox()
        Me.txtEvapDiaRef = New System.Windows.Forms.TextBox()
        Me.lblUAEvapUnitRef = New System.Windows.Forms.Label()
        Me.txtEvapDPRef = New System.Windows.Forms.TextBox()
        Me.lblPressureDropEvapUnitRef = New System.Windows.Forms.Label()
        Me.txtEvapSupRef = New System.Windows.Forms.TextBox()
        Me.lblSuperheatEvapUnitRef = New System.Windows.Forms.Label()
        Me.frameUAAndPressureDrop = New System.Windows.Forms.GroupBox()
        Me.lblEstablishReference = New System.Windows.Forms.Label()
        Me.FameLMTDUAPanel = New System.Windows.Forms.Panel()
        Me.optLMTD = New System.Windows.Forms.RadioButton()
        Me.optUA = New System.Windows.Forms.RadioButton()
        Me._optSimulate_1Check = New System.Windows.Forms.CheckBox()
        Me._optSimulate_0 = New System.Windows.Forms.RadioButton()
        Me._optSimulate_2 = New System.Windows.Forms.RadioButton()
        Me.lblVersionHX = New System.Windows.Forms.Label()
        Me.lbl_UAAndPressureDropCond = New System.Windows.Forms.Label()
        Me.lblCircuitTubesNumberCond = New System.Windows.Forms.Label()
        Me.lbl_HeatexchangertypeCond = New System.Windows.Forms.Label()
        Me.lbl_OptimizeCOPHoldingConstantCond = New System.Windows.Forms.Label()
        Me.lblTubeLengthCond = New System.Windows.Forms.Label()
        Me.lblHTFInCond = New System.Windows.Forms.Label()
        Me.lblHTFOutCond = New System.Windows.Forms.Label()
        Me.lblNumOfCircCond = New System.Windows.Forms.Label()
        Me.lblUALMTDCond = New System.Windows.Forms.Label()
        Me.TubeTypeLBL = New System.Windows.Forms.Label()
        Me.lblPressureDropCond = New System.Windows.Forms.Label()
        Me.lblSubcoolingCond = New System.Windows.Forms.Label()
        Me.lblTubeDiameterCond = New System.Windows.Forms.Label()
        Me.frameGasCooler = New System.Windows.Forms.GroupBox()
        Me.optGCOptimize = New System.Windows.Forms.RadioButton()
        Me.optGCPress = New System.Windows.Forms.RadioButton()
        Me.lblUnitGasCoolerT = New System.Windows.Forms.Label()
        Me.TxtExitTemperatureGasCooler = New System.Windows.Forms.TextBox()
        Me.LblExitTemp = New System.Windows.Forms.Label()
        Me.lblUnitGasCoolerP = New System.Windows.Forms.Label()
        Me.TxtImposePressureGasCooler = New System.Windows.Forms.TextBox()
        Me.txtEvapHTFAreaRatioRef = New System.Windows.Forms.TextBox()
        Me.txtCondHTFAreaRatioRef = New System.Windows.Forms.TextBox()
        Me.fraSystemCooling2 = New System.Windows.Forms.GroupBox()
        Me.txtCoolCap2 = New System.Windows.Forms.TextBox()
        Me.optCapacityMultiplier = New System.Windows.Forms.RadioButton()
        Me.optCoolingCapacity = New System.Windows.Forms.RadioButton()
        Me.lblCoolingCapacityUnit1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCoolCap1 = New System.Windows.Forms.TextBox()
        Me.frameComp3 = New System.Windows.Forms.GroupBox()
        Me.cmdcomp3 = New System.Windows.Forms.Button()
        Me.txtcomp2d = New System.Windows.Forms.TextBox()
        Me.lblcomp2d = New System.Windows.Forms.Label()
        Me.lblcomp2comp = New System.Windows.Forms.Label()
        Me.lblcomp2b = New System.Windows.Forms.Label()
        Me.txtcomp2b = New System.Windows.Forms.TextBox()
        Me.lblcomp2a = New System.Windows.Forms.Label()
        Me.lblcomp2frac = New System.Windows.Forms.Label()
        Me.txtcomp2c = New System.Windows.Forms.TextBox()
        Me.lblcomp2c = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtcomp2a = New System.Windows.Forms.TextBox()
        Me.cmdcomp2 = New System.Windows.Forms.Button()
        Me.txtcomp1d = New System.Windows.Forms.TextBox()
        Me.lblcomp1d = New System.Windows.Forms.Label()
        Me.lblcomp1comp = New System.Windows.Forms.Label()
        Me.lblcomp1b = New System.Windows.Forms.Label()
        Me.txtcomp1b = New System.Windows.Forms.TextBox()
        Me.lblcomp1a = New System.Windows.Forms.Label()
        Me.lblcomp1frac = New System.Windows.Forms.Label()
        Me.txtcomp1c = New System.Windows.Forms.TextBox()
        Me.lblcomp1c = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcomp1a = New System.Windows.Forms.TextBox()
        Me.frameComp2 = New System.Windows.Forms.GroupBox()
        Me.lblHighPressureComp2 = New System.Windows.Forms.Label()
        Me.lblVolEffHighPressure2 = New System.Windows.Forms.Label()
        Me.txtlVolEffHighPressure2 = New System.Windows.Forms.TextBox()
        Me.lblIsEffHighPressure2 = New System.Windows.Forms.Label()
        Me.lblFractionHPComp2 = New System.Windows.Forms.Label()
        Me.txtElecEffHighPressure2 = New System.Windows.Forms.TextBox()
        Me.lblElecEffHighPressure2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TexblIsEffHighPressure2 = New System.Windows.Forms.TextBox()
        Me.lblLowPressureComp2 = New System.Windows.Forms.Label()
        Me.lblVolEffLowPressure2 = New System.Windows.Forms.Label()
        Me.txtlVolEffLowPressure2 = New System.Windows.Forms.TextBox()
        Me.lblIsEffLowPressure2 = New System.Windows.Forms.Label()
        Me.lblFractionLPComp2 = New System.Windows.Forms.Label()
        Me.txtElecEffLowPressure2 = New System.Windows.Forms.TextBox()
        Me.lblElecEffLowPressure2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TexblIsEffLowPressure2 = New System.Windows.Forms.TextBox()
        Me.frameComp1 = New System.Windows.Forms.GroupBox()
        Me.cmdcomp1 = New System.Windows.Forms.Button()
        Me.txtIsEff2Stage1 = New System.Windows.Forms.TextBox()
        Me.lblIsEff2Stage1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblVolEff1 = New System.Windows.Forms.Label()
        Me.txtVolEff1 = New System.Windows.Forms.TextBox()
        Me.lblIsEff1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtElEff1 = New System.Windows.Forms.TextBox()
        Me.lblElEff1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtIsEff1 = New System.Windows.Forms.TextBox()
        Me.frmAuxiliaryPower = New System.Windows.Forms.GroupBox()
        Me.UnitInddorFan = New System.Windows.Forms.Label()
        Me.TxtIndoorFan = New System.Windows.Forms.TextBox()
        Me.lblPowerForControls = New System.Windows.Forms.Label()
        Me.UnitPowerForControls = New System.Windows.Forms.Label()
        Me.lblOutdoorFan = New System.Windows.Forms.Label()
        Me.lblIndoorFan = New System.Windows.Forms.Label()
        Me.UnitOutdoorFan = New System.Windows.Forms.Label()
        Me.TexPowerForControls = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtOutdoorFan = New System.Windows.Forms.TextBox()
        Me.fraVaporLine = New System.Windows.Forms.GroupBox()
        Me.lblDischarge = New System.Windows.Forms.Label()
        Me.UnitDischargelineDt = New System.Windows.Forms.Label()
        Me.lblSuction = New System.Windows.Forms.Label()
        Me.lblDewPointDt = New System.Windows.Forms.Label()
        Me.UnitSuctionlineDt = New System.Windows.Forms.Label()
        Me.TxtDischargeLineDt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSuctionLineDt = New System.Windows.Forms.TextBox()
        Me.FrameElecMotorComp1 = New System.Windows.Forms.GroupBox()
        Me.optElecMotor_2 = New System.Windows.Forms.RadioButton()
        Me.optElecMotor_1 = New System.Windows.Forms.RadioButton()
        Me.optElecMotor_0 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fraSystemCooling1 = New System.Windows.Forms.GroupBox()
        Me.lblCoolingCapacity = New System.Windows.Forms.Label()
        Me.lblCoolUnit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCoolCap = New System.Windows.Forms.TextBox()
        Me.ButGasCoolerSwitchToCond = New System.Windows.Forms.Button()
        Me.lblSelRefOutTabel = New System.Windows.Forms.Label()
        Me.lblRefNameOutTab = New System.Windows.Forms.Label()
        Me.ToolTip_UADp = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraChangeRefrigerant.SuspendLayout()
        Me.fraChangeRefrigerantCompMap.SuspendLayout()
        Me.frameRefrig.SuspendLayout()
        Me.frmComponents.SuspendLayout()
        CType(Me.GridComposition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.frmDiagram.SuspendLayout()
        CType(Me.imgDiagram_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.frmCycletype.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.frameComp0.SuspendLayout()
        Me.ReferenceOutpusGRP.SuspendLayout()
        Me.HeatExchangersGRP.SuspendLayout()
        Me.HeatTransferAreaGRP.SuspendLayout()
        Me.frameCond.SuspendLayout()
        Me.OptimizeCondPanel.SuspendLayout()
        Me.TubeTypeCondPanel.SuspendLayout()
        Me.TypeOfCondPanel.SuspendLayout()
        Me.frameEvap.SuspendLayout()
        Me.OptimizeEvapPanel.SuspendLayout()
        Me.TubeTypeEvapPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frameUAAndPressureDrop.SuspendLayout()
        Me.FameLMTDUAPanel.SuspendLayout()
        Me.frameGasCooler.SuspendLayout()
        Me.fraSystemCooling2.SuspendLayout()
        Me.frameComp3.SuspendLayout()
        Me.frameComp2.SuspendLayout()
        Me.frameComp1.SuspendLayout()
        Me.frmAuxiliaryPower.SuspendLayout()
        Me.fraVaporLine.SuspendLayout()
        Me.FrameElecMotorComp1.SuspendLayout()
        Me.fraSystemCooling1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSelRef
        '
        Me.lblSelRef.AutoSize = True
        Me.lblSelRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelRef.Location = New System.Drawing.Point(5, 28)
        Me.lblSelRef.Name = "lblSelRef"
        Me.lblSelRef.Size = New System.Drawing.Size(123, 13)
        Me.lblSelRef.TabIndex = 3
        Me.lblSelRef.Text = "Selected refrigerant:"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Controls.Add(Me.TabPage3)
        Me.tabMain.ItemSize = New System.Drawing.Size(62, 27)
        Me.tabMain.Location = New System.Drawing.Point(15, 30)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1030, 702)
        Me.tabMain.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.fraChangeRefrigerant)
        Me.TabPage1.Controls.Add(Me.fraChangeRefrigerantCompMap)
        Me.TabPage1.Controls.Add(Me.frameRefrig)
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1022, 667)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Refrigerant"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'fraChangeRefrigerant
        '
        Me.fraChangeRefrigerant.Controls.Add(Me.cmdDefineNewMixture)
        Me.fraChangeRefrigerant.Controls.Add(Me.cmdPredefinedMixture)
        Me.fraChangeRefrigerant.Controls.Add(Me.cmdPureFluid)
        Me.fraChangeRefrigerant.Location = New System.Drawing.Point(13, 13)
        Me.fraChangeRefrigerant.Name = "fraChangeRefrigerant"
        Me.fraChangeRefrigerant.Size = New System.Drawing.Size(288, 284)
        Me.fraChangeRefrigerant.TabIndex = 0
        Me.fraChangeRefrigerant.TabStop = False
        Me.fraChangeRefrigerant.Text = "Selection"
        '
        'cmdDefineNewMixture
        '
        Me.cmdDefineNewMixture.Location = New System.Drawing.Point(17, 218)
        Me.cmdDefineNewMixture.Name = "cmdDefineNewMixture"
        Me.cmdDefineNewMixture.Size = New System.Drawing.Size(196, 42)
        Me.cmdDefineNewMixture.TabIndex = 2
        Me.cmdDefineNewMixture.Text = "Define New Blend"
        Me.cmdDefineNewMixture.UseVisualStyleBackColor = True
        '
        'cmdPredefinedMixture
        '
        Me.cmdPredefinedMixture.Location = New System.Drawing.Point(17, 127)
        Me.cmdPredefinedMixture.Name = "cmdPredefinedMixture"
        Me.cmdPredefinedMixture.Size = New System.Drawing.Size(196, 42)
        Me.cmdPredefinedMixture.TabIndex = 1
        Me.cmdPredefinedMixture.Text = "Predefined Blend"
        Me.cmdPredefinedMixture.UseVisualStyleBackColor = True
        '
        'cmdPureFluid
        '
        Me.cmdPureFluid.Location = New System.Drawing.Point(17, 34)
        Me.cmdPureFluid.Name = "cmdPureFluid"
        Me.cmdPureFluid.Size = New System.Drawing.Size(196, 42)
        Me.cmdPureFluid.TabIndex = 0
        Me.cmdPureFluid.Text = "Single-Compound Fluid"
        Me.cmdPureFluid.UseVisualStyleBackColor = True
        '
        'fraChangeRefrigerantCompMap
        '
        Me.fraChangeRefrigerantCompMap.Controls.Add(Me.lblCompMap2)
        Me.fraChangeRefrigerantCompMap.Controls.Add(Me.lblCompMap1)
        Me.fraChangeRefrigerantCompMap.Location = New System.Drawing.Point(17, 12)
        Me.fraChangeRefrigerantCompMap.Name = "fraChangeRefrigerantCompMap"
        Me.fraChangeRefrigerantCompMap.Size = New System.Drawing.Size(282, 285)
        Me.fraChangeRefrigerantCompMap.TabIndex = 3
        Me.fraChangeRefrigerantCompMap.TabStop = False
        Me.fraChangeRefrigerantCompMap.Text = "Selection"
        '
        'lblCompMap2
        '
        Me.lblCompMap2.AutoSize = True
        Me.lblCompMap2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompMap2.Location = New System.Drawing.Point(24, 124)
        Me.lblCompMap2.Name = "lblCompMap2"
        Me.lblCompMap2.Size = New System.Drawing.Size(190, 51)
        Me.lblCompMap2.TabIndex = 1
        Me.lblCompMap2.Text = "Therefore, the refrigerant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is defined by the compressor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "map se" & _
            "lection."
        '
        'lblCompMap1
        '
        Me.lblCompMap1.AutoSize = True
        Me.lblCompMap1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompMap1.Location = New System.Drawing.Point(24, 54)
        Me.lblCompMap1.Name = "lblCompMap1"
        Me.lblCompMap1.Size = New System.Drawing.Size(189, 34)
        Me.lblCompMap1.TabIndex = 0
        Me.lblCompMap1.Text = "The compressor map option " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "has been chosen."
        '
        'frameRefrig
        '
        Me.frameRefrig.AutoSize = True
        Me.frameRefrig.Controls.Add(Me.REfNameLBL)
        Me.frameRefrig.Controls.Add(Me.CritPLBL)
        Me.frameRefrig.Controls.Add(Me.CritTLBL)
        Me.frameRefrig.Controls.Add(Me.lblSelRef)
        Me.frameRefrig.Controls.Add(Me.lblUnitPressure)
        Me.frameRefrig.Controls.Add(Me.lblUnitTemp)
        Me.frameRefrig.Controls.Add(Me.frmComponents)
        Me.frameRefrig.Controls.Add(Me.lblCritP)
        Me.frameRefrig.Controls.Add(Me.lblCriticalTemperature)
        Me.frameRefrig.Location = New System.Drawing.Point(312, 12)
        Me.frameRefrig.Name = "frameRefrig"
        Me.frameRefrig.Size = New System.Drawing.Size(524, 304)
        Me.frameRefrig.TabIndex = 3
        Me.frameRefrig.TabStop = False
        Me.frameRefrig.Text = "Information"
        '
        'REfNameLBL
        '
        Me.REfNameLBL.AutoSize = True
        Me.REfNameLBL.BackColor = System.Drawing.Color.Transparent
        Me.REfNameLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.REfNameLBL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.REfNameLBL.Location = New System.Drawing.Point(134, 28)
        Me.REfNameLBL.Name = "REfNameLBL"
        Me.REfNameLBL.Size = New System.Drawing.Size(0, 13)
        Me.REfNameLBL.TabIndex = 13
        Me.REfNameLBL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CritPLBL
        '
        Me.CritPLBL.BackColor = System.Drawing.Color.Transparent
        Me.CritPLBL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CritPLBL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CritPLBL.Location = New System.Drawing.Point(135, 77)
        Me.CritPLBL.Name = "CritPLBL"
        Me.CritPLBL.Size = New System.Drawing.Size(71, 20)
        Me.CritPLBL.TabIndex = 12
        Me.CritPLBL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CritTLBL
        '
        Me.CritTLBL.BackColor = System.Drawing.Color.Transparent
        Me.CritTLBL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CritTLBL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CritTLBL.Location = New System.Drawing.Point(135, 50)
        Me.CritTLBL.Name = "CritTLBL"
        Me.CritTLBL.Size = New System.Drawing.Size(71, 20)
        Me.CritTLBL.TabIndex = 11
        Me.CritTLBL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnitPressure
        '
        Me.lblUnitPressure.AccessibleDescription = " "
        Me.lblUnitPressure.AutoSize = True
        Me.lblUnitPressure.Location = New System.Drawing.Point(212, 81)
        Me.lblUnitPressure.Name = "lblUnitPressure"
        Me.lblUnitPressure.Size = New System.Drawing.Size(27, 13)
        Me.lblUnitPressure.TabIndex = 10
        Me.lblUnitPressure.Text = "KPa"
        '
        'lblUnitTemp
        '
        Me.lblUnitTemp.AutoSize = True
        Me.lblUnitTemp.Location = New System.Drawing.Point(212, 51)
        Me.lblUnitTemp.Name = "lblUnitTemp"
        Me.lblUnitTemp.Size = New System.Drawing.Size(18, 13)
        Me.lblUnitTemp.TabIndex = 9
        Me.lblUnitTemp.Text = "°C"
        '
        'frmComponents
        '
        Me.frmComponents.Controls.Add(Me.GridComposition)
        Me.frmComponents.Location = New System.Drawing.Point(9, 96)
        Me.frmComponents.Name = "frmComponents"
        Me.frmComponents.Size = New System.Drawing.Size(297, 168)
        Me.frmComponents.TabIndex = 8
        Me.frmComponents.TabStop = False
        Me.frmComponents.Text = "Breackdown"
        '
        'GridComposition
        '
        Me.GridComposition.AllowUserToAddRows = False
        Me.GridComposition.AllowUserToDeleteRows = False
        Me.GridComposition.AllowUserToResizeColumns = False
        Me.GridComposition.AllowUserToResizeRows = False
        Me.GridComposition.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridComposition.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridComposition.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GridComposition.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.Format = "N3"
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridComposition.DefaultCellStyle = DataGridViewCellStyle1
        Me.GridComposition.Enabled = False
        Me.GridComposition.Location = New System.Drawing.Point(16, 28)
        Me.GridComposition.Name = "GridComposition"
        Me.GridComposition.RowHeadersVisible = False
        Me.GridComposition.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.GridComposition.Size = New System.Drawing.Size(262, 130)
        Me.GridComposition.TabIndex = 1
        Me.GridComposition.TabStop = False
        '
        'lblCritP
        '
        Me.lblCritP.AutoSize = True
        Me.lblCritP.Location = New System.Drawing.Point(4, 77)
        Me.lblCritP.Name = "lblCritP"
        Me.lblCritP.Size = New System.Drawing.Size(84, 13)
        Me.lblCritP.TabIndex = 6
        Me.lblCritP.Text = "Critical pressure:"
        '
        'lblCriticalTemperature
        '
        Me.lblCriticalTemperature.AutoSize = True
        Me.lblCriticalTemperature.Location = New System.Drawing.Point(5, 51)
        Me.lblCriticalTemperature.Name = "lblCriticalTemperature"
        Me.lblCriticalTemperature.Size = New System.Drawing.Size(100, 13)
        Me.lblCriticalTemperature.TabIndex = 4
        Me.lblCriticalTemperature.Text = "Critical temperature:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.frmDiagram)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.frmCycletype)
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1022, 667)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cycle Options"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frmDiagram
        '
        Me.frmDiagram.Controls.Add(Me.imgDiagram_0)
        Me.frmDiagram.Location = New System.Drawing.Point(307, 6)
        Me.frmDiagram.Name = "frmDiagram"
        Me.frmDiagram.Size = New System.Drawing.Size(333, 270)
        Me.frmDiagram.TabIndex = 2
        Me.frmDiagram.TabStop = False
        Me.frmDiagram.Text = "Diagram"
        '
        'imgDiagram_0
        '
        Me.imgDiagram_0.ErrorImage = My.Resources.Resources.Two_Stage_Economizer
        Me.imgDiagram_0.Image = My.Resources.Resources.Single_Stage_with_IHX
        Me.imgDiagram_0.Location = New System.Drawing.Point(64, 16)
        Me.imgDiagram_0.Name = "imgDiagram_0"
        Me.imgDiagram_0.Size = New System.Drawing.Size(224, 248)
        Me.imgDiagram_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgDiagram_0.TabIndex = 0
        Me.imgDiagram_0.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMiscEff)
        Me.GroupBox1.Controls.Add(Me.opt3EconOptimize_1)
        Me.GroupBox1.Controls.Add(Me.lblIntermediatePressure)
        Me.GroupBox1.Controls.Add(Me.lblIntermediatePressureUnit)
        Me.GroupBox1.Controls.Add(Me.TextIntermediatePressure)
        Me.GroupBox1.Controls.Add(Me.lblIntermediatePressureHighStage)
        Me.GroupBox1.Controls.Add(Me.lblUnitMiscEff)
        Me.GroupBox1.Controls.Add(Me.opt3EconOptimize_0)
        Me.GroupBox1.Controls.Add(Me.lblIntermediatePressureLowStage)
        Me.GroupBox1.Controls.Add(Me.lblUnitIntermediatePressureLowStage)
        Me.GroupBox1.Controls.Add(Me.lblUnitIntermediatePressureHighStage)
        Me.GroupBox1.Controls.Add(Me.TextIntermediatePressureLowStage)
        Me.GroupBox1.Controls.Add(Me.TextIntermediatePressureHighStage)
        Me.GroupBox1.Controls.Add(Me.opt3EconOptimize_2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 165)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(295, 111)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'opt3EconOptimize_1
        '
        Me.opt3EconOptimize_1.AutoSize = True
        Me.opt3EconOptimize_1.Location = New System.Drawing.Point(6, 77)
        Me.opt3EconOptimize_1.Name = "opt3EconOptimize_1"
        Me.opt3EconOptimize_1.Size = New System.Drawing.Size(168, 17)
        Me.opt3EconOptimize_1.TabIndex = 1
        Me.opt3EconOptimize_1.TabStop = True
        Me.opt3EconOptimize_1.Text = "Optimize intermediate pressure"
        Me.opt3EconOptimize_1.UseVisualStyleBackColor = True
        '
        'lblIntermediatePressure
        '
        Me.lblIntermediatePressure.AutoSize = True
        Me.lblIntermediatePressure.Location = New System.Drawing.Point(26, 36)
        Me.lblIntermediatePressure.Name = "lblIntermediatePressure"
        Me.lblIntermediatePressure.Size = New System.Drawing.Size(111, 13)
        Me.lblIntermediatePressure.TabIndex = 18
        Me.lblIntermediatePressure.Text = "Intermediate pressure:"
        '
        'lblIntermediatePressureUnit
        '
        Me.lblIntermediatePressureUnit.AutoSize = True
        Me.lblIntermediatePressureUnit.Location = New System.Drawing.Point(263, 36)
        Me.lblIntermediatePressureUnit.Name = "lblIntermediatePressureUnit"
        Me.lblIntermediatePressureUnit.Size = New System.Drawing.Size(26, 13)
        Me.lblIntermediatePressureUnit.TabIndex = 17
        Me.lblIntermediatePressureUnit.Text = "kPa"
        '
        'TextIntermediatePressure
        '
        Me.TextIntermediatePressure.Location = New System.Drawing.Point(191, 33)
        Me.TextIntermediatePressure.Name = "TextIntermediatePressure"
        Me.TextIntermediatePressure.Size = New System.Drawing.Size(66, 20)
        Me.TextIntermediatePressure.TabIndex = 3
        '
        'lblIntermediatePressureHighStage
        '
        Me.lblIntermediatePressureHighStage.Location = New System.Drawing.Point(26, 19)
        Me.lblIntermediatePressureHighStage.Name = "lblIntermediatePressureHighStage"
        Me.lblIntermediatePressureHighStage.Size = New System.Drawing.Size(148, 27)
        Me.lblIntermediatePressureHighStage.TabIndex = 12
        Me.lblIntermediatePressureHighStage.Text = "Intermediate pressure for high-pressure stage:"
        '
        'lblUnitMiscEff
        '
        Me.lblUnitMiscEff.AutoSize = True
        Me.lblUnitMiscEff.Location = New System.Drawing.Point(262, 79)
        Me.lblUnitMiscEff.Name = "lblUnitMiscEff"
        Me.lblUnitMiscEff.Size = New System.Drawing.Size(26, 13)
        Me.lblUnitMiscEff.TabIndex = 15
        Me.lblUnitMiscEff.Text = "kPa"
        '
        'opt3EconOptimize_0
        '
        Me.opt3EconOptimize_0.Checked = True
        Me.opt3EconOptimize_0.Location = New System.Drawing.Point(6, 24)
        Me.opt3EconOptimize_0.Name = "opt3EconOptimize_0"
        Me.opt3EconOptimize_0.Size = New System.Drawing.Size(229, 37)
        Me.opt3EconOptimize_0.TabIndex = 0
        Me.opt3EconOptimize_0.TabStop = True
        Me.opt3EconOptimize_0.Text = "Do not include liq-line/suction-line heat exchanger (LLSL-HX)"
        Me.opt3EconOptimize_0.UseVisualStyleBackColor = True
        '
        'txtMiscEff
        '
        Me.txtMiscEff.Location = New System.Drawing.Point(206, 76)
        Me.txtMiscEff.Name = "txtMiscEff"
        Me.txtMiscEff.Size = New System.Drawing.Size(50, 20)
        Me.txtMiscEff.TabIndex = 5
        '
        'lblIntermediatePressureLowStage
        '
        Me.lblIntermediatePressureLowStage.Location = New System.Drawing.Point(26, 52)
        Me.lblIntermediatePressureLowStage.Name = "lblIntermediatePressureLowStage"
        Me.lblIntermediatePressureLowStage.Size = New System.Drawing.Size(122, 31)
        Me.lblIntermediatePressureLowStage.TabIndex = 13
        Me.lblIntermediatePressureLowStage.Text = "Intermediate pressure for low-pressure stage:"
        '
        'lblUnitIntermediatePressureLowStage
        '
        Me.lblUnitIntermediatePressureLowStage.AutoSize = True
        Me.lblUnitIntermediatePressureLowStage.Location = New System.Drawing.Point(263, 61)
        Me.lblUnitIntermediatePressureLowStage.Name = "lblUnitIntermediatePressureLowStage"
        Me.lblUnitIntermediatePressureLowStage.Size = New System.Drawing.Size(26, 13)
        Me.lblUnitIntermediatePressureLowStage.TabIndex = 11
        Me.lblUnitIntermediatePressureLowStage.Text = "kPa"
        '
        'lblUnitIntermediatePressureHighStage
        '
        Me.lblUnitIntermediatePressureHighStage.AutoSize = True
        Me.lblUnitIntermediatePressureHighStage.Location = New System.Drawing.Point(263, 24)
        Me.lblUnitIntermediatePressureHighStage.Name = "lblUnitIntermediatePressureHighStage"
        Me.lblUnitIntermediatePressureHighStage.Size = New System.Drawing.Size(26, 13)
        Me.lblUnitIntermediatePressureHighStage.TabIndex = 10
        Me.lblUnitIntermediatePressureHighStage.Text = "kPa"
        '
        'TextIntermediatePressureLowStage
        '
        Me.TextIntermediatePressureLowStage.Location = New System.Drawing.Point(190, 58)
        Me.TextIntermediatePressureLowStage.Name = "TextIntermediatePressureLowStage"
        Me.TextIntermediatePressureLowStage.Size = New System.Drawing.Size(66, 20)
        Me.TextIntermediatePressureLowStage.TabIndex = 4
        '
        'TextIntermediatePressureHighStage
        '
        Me.TextIntermediatePressureHighStage.Location = New System.Drawing.Point(190, 21)
        Me.TextIntermediatePressureHighStage.Name = "TextIntermediatePressureHighStage"
        Me.TextIntermediatePressureHighStage.Size = New System.Drawing.Size(66, 20)
        Me.TextIntermediatePressureHighStage.TabIndex = 2
        '
        'opt3EconOptimize_2
        '
        Me.opt3EconOptimize_2.AutoSize = True
        Me.opt3EconOptimize_2.Location = New System.Drawing.Point(6, 86)
        Me.opt3EconOptimize_2.Name = "opt3EconOptimize_2"
        Me.opt3EconOptimize_2.Size = New System.Drawing.Size(173, 17)
        Me.opt3EconOptimize_2.TabIndex = 1
        Me.opt3EconOptimize_2.TabStop = True
        Me.opt3EconOptimize_2.Text = "Optimize intermediate pressures"
        Me.opt3EconOptimize_2.UseVisualStyleBackColor = True
        '
        'frmCycletype
        '
        Me.frmCycletype.Controls.Add(Me.optCycleType_3)
        Me.frmCycletype.Controls.Add(Me.optCycleType_2)
        Me.frmCycletype.Controls.Add(Me.optCycleType_1)
        Me.frmCycletype.Controls.Add(Me.optCycleType_0)
        Me.frmCycletype.Location = New System.Drawing.Point(6, 6)
        Me.frmCycletype.Name = "frmCycletype"
        Me.frmCycletype.Size = New System.Drawing.Size(295, 153)
        Me.frmCycletype.TabIndex = 0
        Me.frmCycletype.TabStop = False
        Me.frmCycletype.Text = "Cycle Type"
        '
        'optCycleType_3
        '
        Me.optCycleType_3.AutoSize = True
        Me.optCycleType_3.Location = New System.Drawing.Point(6, 123)
        Me.optCycleType_3.Name = "optCycleType_3"
        Me.optCycleType_3.Size = New System.Drawing.Size(142, 17)
        Me.optCycleType_3.TabIndex = 3
        Me.optCycleType_3.TabStop = True
        Me.optCycleType_3.Text = "Three-Stage Economizer"
        Me.optCycleType_3.UseVisualStyleBackColor = True
        '
        'optCycleType_2
        '
        Me.optCycleType_2.AutoSize = True
        Me.optCycleType_2.Location = New System.Drawing.Point(6, 91)
        Me.optCycleType_2.Name = "optCycleType_2"
        Me.optCycleType_2.Size = New System.Drawing.Size(220, 17)
        Me.optCycleType_2.TabIndex = 2
        Me.optCycleType_2.TabStop = True
        Me.optCycleType_2.Text = "Two-Stage Compression with Intercooling"
        Me.optCycleType_2.UseVisualStyleBackColor = True
        '
        'optCycleType_1
        '
        Me.optCycleType_1.AutoSize = True
        Me.optCycleType_1.Location = New System.Drawing.Point(6, 60)
        Me.optCycleType_1.Name = "optCycleType_1"
        Me.optCycleType_1.Size = New System.Drawing.Size(135, 17)
        Me.optCycleType_1.TabIndex = 1
        Me.optCycleType_1.TabStop = True
        Me.optCycleType_1.Text = "Two-Stage Economizer"
        Me.optCycleType_1.UseVisualStyleBackColor = True
        '
        'optCycleType_0
        '
        Me.optCycleType_0.AutoSize = True
        Me.optCycleType_0.Checked = True
        Me.optCycleType_0.Location = New System.Drawing.Point(6, 27)
        Me.optCycleType_0.Name = "optCycleType_0"
        Me.optCycleType_0.Size = New System.Drawing.Size(85, 17)
        Me.optCycleType_0.TabIndex = 0
        Me.optCycleType_0.TabStop = True
        Me.optCycleType_0.Text = "Single Stage"
        Me.optCycleType_0.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.frameComp0)
        Me.TabPage3.Controls.Add(Me.ReferenceOutpusGRP)
        Me.TabPage3.Controls.Add(Me.HeatExchangersGRP)
        Me.TabPage3.Controls.Add(Me.fraSystemCooling2)
        Me.TabPage3.Controls.Add(Me.frameComp3)
        Me.TabPage3.Controls.Add(Me.frameComp2)
        Me.TabPage3.Controls.Add(Me.frameComp1)
        Me.TabPage3.Controls.Add(Me.frmAuxiliaryPower)
        Me.TabPage3.Controls.Add(Me.fraVaporLine)
        Me.TabPage3.Controls.Add(Me.FrameElecMotorComp1)
        Me.TabPage3.Controls.Add(Me.fraSystemCooling1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 31)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1022, 667)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = " Cycle Specifications"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'frameComp0
        '
        Me.frameComp0.Controls.Add(Me.ButDelMap)
        Me.frameComp0.Controls.Add(Me.PressureRatioCheck)
        Me.frameComp0.Controls.Add(Me.lblIsentropicEfficiency)
        Me.frameComp0.Controls.Add(Me.lblVolumetricEfficiency)
        Me.frameComp0.Controls.Add(Me.lblElectricEfficiency)
        Me.frameComp0.Controls.Add(Me.TextVolumetricEfficiency)
        Me.frameComp0.Controls.Add(Me.lblFract_SelectMap)
        Me.frameComp0.Controls.Add(Me.TextElectricEfficiency)
        Me.frameComp0.Controls.Add(Me.Label4)
        Me.frameComp0.Controls.Add(Me.TextIsentropicEfficiency)
        Me.frameComp0.Controls.Add(Me.cboCompMaps)
        Me.frameComp0.Controls.Add(Me.ButNewMap)
        Me.frameComp0.Controls.Add(Me.ButEditMap)
        Me.frameComp0.Controls.Add(Me.ButSwitchEfficiencyMaps)
        Me.frameComp0.Location = New System.Drawing.Point(521, 7)
        Me.frameComp0.Name = "frameComp0"
        Me.frameComp0.Size = New System.Drawing.Size(240, 181)
        Me.frameComp0.TabIndex = 4
        Me.frameComp0.TabStop = False
        Me.frameComp0.Text = "Compressor"
        '
        'ButDelMap
        '
        Me.ButDelMap.Location = New System.Drawing.Point(22, 122)
        Me.ButDelMap.Name = "ButDelMap"
        Me.ButDelMap.Size = New System.Drawing.Size(179, 23)
        Me.ButDelMap.TabIndex = 20
        Me.ButDelMap.Text = "Delete Selection"
        Me.ButDelMap.UseVisualStyleBackColor = True
        '
        'PressureRatioCheck
        '
        Me.PressureRatioCheck.AutoSize = True
        Me.PressureRatioCheck.Location = New System.Drawing.Point(11, 71)
        Me.PressureRatioCheck.Name = "PressureRatioCheck"
        Me.PressureRatioCheck.Size = New System.Drawing.Size(192, 17)
        Me.PressureRatioCheck.TabIndex = 19
        Me.PressureRatioCheck.Text = "Check to account for pressure ratio"
        Me.PressureRatioCheck.UseVisualStyleBackColor = True
        '
        'lblIsentropicEfficiency
        '
        Me.lblIsentropicEfficiency.AutoSize = True
        Me.lblIsentropicEfficiency.Location = New System.Drawing.Point(8, 44)
        Me.lblIsentropicEfficiency.Name = "lblIsentropicEfficiency"
        Me.lblIsentropicEfficiency.Size = New System.Drawing.Size(105, 13)
        Me.lblIsentropicEfficiency.TabIndex = 16
        Me.lblIsentropicEfficiency.Text = "Isentropic Efficiency:"
        '
        'lblVolumetricEfficiency
        '
        Me.lblVolumetricEfficiency.AutoSize = True
        Me.lblVolumetricEfficiency.Location = New System.Drawing.Point(8, 98)
        Me.lblVolumetricEfficiency.Name = "lblVolumetricEfficiency"
        Me.lblVolumetricEfficiency.Size = New System.Drawing.Size(105, 13)
        Me.lblVolumetricEfficiency.TabIndex = 18
        Me.lblVolumetricEfficiency.Text = "Volumetric Efficiency"
        '
        'lblElectricEfficiency
        '
        Me.lblElectricEfficiency.AutoSize = True
        Me.lblElectricEfficiency.Location = New System.Drawing.Point(8, 124)
        Me.lblElectricEfficiency.Name = "lblElectricEfficiency"
        Me.lblElectricEfficiency.Size = New System.Drawing.Size(124, 13)
        Me.lblElectricEfficiency.TabIndex = 11
        Me.lblElectricEfficiency.Text = "Electric Motor Efficiency:"
        '
        'TextVolumetricEfficiency
        '
        Me.TextVolumetricEfficiency.Location = New System.Drawing.Point(146, 95)
        Me.TextVolumetricEfficiency.Name = "TextVolumetricEfficiency"
        Me.TextVolumetricEfficiency.Size = New System.Drawing.Size(69, 20)
        Me.TextVolumetricEfficiency.TabIndex = 1
        '
        'lblFract_SelectMap
        '
        Me.lblFract_SelectMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFract_SelectMap.Location = New System.Drawing.Point(31, 20)
        Me.lblFract_SelectMap.Name = "lblFract_SelectMap"
        Me.lblFract_SelectMap.Size = New System.Drawing.Size(170, 18)
        Me.lblFract_SelectMap.TabIndex = 13
        Me.lblFract_SelectMap.Text = "Selected Compressor Map"
        Me.lblFract_SelectMap.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextElectricEfficiency
        '
        Me.TextElectricEfficiency.Location = New System.Drawing.Point(146, 126)
        Me.TextElectricEfficiency.Name = "TextElectricEfficiency"
        Me.TextElectricEfficiency.Size = New System.Drawing.Size(69, 20)
        Me.TextElectricEfficiency.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(196, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 10
        '
        'TextIsentropicEfficiency
        '
        Me.TextIsentropicEfficiency.Location = New System.Drawing.Point(146, 41)
        Me.TextIsentropicEfficiency.Name = "TextIsentropicEfficiency"
        Me.TextIsentropicEfficiency.Size = New System.Drawing.Size(69, 20)
        Me.TextIsentropicEfficiency.TabIndex = 0
        '
        'cboCompMaps
        '
        Me.cboCompMaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompMaps.Location = New System.Drawing.Point(22, 42)
        Me.cboCompMaps.Name = "cboCompMaps"
        Me.cboCompMaps.Size = New System.Drawing.Size(196, 21)
        Me.cboCompMaps.TabIndex = 5
        '
        'ButNewMap
        '
        Me.ButNewMap.Location = New System.Drawing.Point(22, 68)
        Me.ButNewMap.Name = "ButNewMap"
        Me.ButNewMap.Size = New System.Drawing.Size(179, 23)
        Me.ButNewMap.TabIndex = 6
        Me.ButNewMap.Text = "Create New"
        Me.ButNewMap.UseVisualStyleBackColor = True
        '
        'ButEditMap
        '
        Me.ButEditMap.Location = New System.Drawing.Point(22, 95)
        Me.ButEditMap.Name = "ButEditMap"
        Me.ButEditMap.Size = New System.Drawing.Size(179, 23)
        Me.ButEditMap.TabIndex = 7
        Me.ButEditMap.Text = "Edit Selection"
        Me.ButEditMap.UseVisualStyleBackColor = True
        '
        'ButSwitchEfficiencyMaps
        '
        Me.ButSwitchEfficiencyMaps.Location = New System.Drawing.Point(22, 149)
        Me.ButSwitchEfficiencyMaps.Name = "ButSwitchEfficiencyMaps"
        Me.ButSwitchEfficiencyMaps.Size = New System.Drawing.Size(179, 23)
        Me.ButSwitchEfficiencyMaps.TabIndex = 21
        Me.ButSwitchEfficiencyMaps.Text = "Swich to Maps"
        Me.ButSwitchEfficiencyMaps.UseVisualStyleBackColor = True
        '
        'ReferenceOutpusGRP
        '
        Me.ReferenceOutpusGRP.BackColor = System.Drawing.Color.Transparent
        Me.ReferenceOutpusGRP.Controls.Add(Me.refParametersLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.RefThermalResistanceCondLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.FrictionFactorEvapUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.FrictionFactorCondUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.Label9)
        Me.ReferenceOutpusGRP.Controls.Add(Me.Label8)
        Me.ReferenceOutpusGRP.Controls.Add(Me.FrictionFactorEvapTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.EvapMassFluxTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.HTFThermalResistanceEvapUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.RefThermalResistanceEvapTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.HTFThermalResistanceEvapTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.EvapMassFluxUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.CondMassFluxTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.RefThermalResistanceEvapUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.CondMassFluxUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.Label1)
        Me.ReferenceOutpusGRP.Controls.Add(Me.CondMassFluxLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.FrictionFactorCondTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.RefThermalResistanceCondTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.FrictionFactorCondLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.HTFThermalResistanceCondLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.HTFThermalResistanceCondUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.Label2)
        Me.ReferenceOutpusGRP.Controls.Add(Me.HTFThermalResistanceCondTXT)
        Me.ReferenceOutpusGRP.Controls.Add(Me.Label14)
        Me.ReferenceOutpusGRP.Controls.Add(Me.RefThermalResistanceCondUnitLBL)
        Me.ReferenceOutpusGRP.Controls.Add(Me.ShapeContainer1)
        Me.ReferenceOutpusGRP.Location = New System.Drawing.Point(517, 448)
        Me.ReferenceOutpusGRP.Name = "ReferenceOutpusGRP"
        Me.ReferenceOutpusGRP.Size = New System.Drawing.Size(491, 209)
        Me.ReferenceOutpusGRP.TabIndex = 97
        Me.ReferenceOutpusGRP.TabStop = False
        Me.ReferenceOutpusGRP.Text = "Heat Exchanger Parameters"
        '
        'refParametersLBL
        '
        Me.refParametersLBL.AutoSize = True
        Me.refParametersLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.refParametersLBL.Location = New System.Drawing.Point(6, 18)
        Me.refParametersLBL.Name = "refParametersLBL"
        Me.refParametersLBL.Size = New System.Drawing.Size(119, 13)
        Me.refParametersLBL.TabIndex = 110
        Me.refParametersLBL.Text = "Recent Simulation Run:"
        '
        'RefThermalResistanceCondLBL
        '
        Me.RefThermalResistanceCondLBL.Location = New System.Drawing.Point(6, 70)
        Me.RefThermalResistanceCondLBL.Name = "RefThermalResistanceCondLBL"
        Me.RefThermalResistanceCondLBL.Size = New System.Drawing.Size(165, 29)
        Me.RefThermalResistanceCondLBL.TabIndex = 80
        Me.RefThermalResistanceCondLBL.Text = "Refrigerant-SideThermal Resistance:"
        '
        'FrictionFactorEvapUnitLBL
        '
        Me.FrictionFactorEvapUnitLBL.AutoSize = True
        Me.FrictionFactorEvapUnitLBL.Location = New System.Drawing.Point(248, 176)
        Me.FrictionFactorEvapUnitLBL.Name = "FrictionFactorEvapUnitLBL"
        Me.FrictionFactorEvapUnitLBL.Size = New System.Drawing.Size(76, 13)
        Me.FrictionFactorEvapUnitLBL.TabIndex = 108
        Me.FrictionFactorEvapUnitLBL.Text = "m2.8 s0.30/kg"
        Me.FrictionFactorEvapUnitLBL.Visible = False
        '
        'FrictionFactorCondUnitLBL
        '
        Me.FrictionFactorCondUnitLBL.AutoSize = True
        Me.FrictionFactorCondUnitLBL.Location = New System.Drawing.Point(396, 177)
        Me.FrictionFactorCondUnitLBL.Name = "FrictionFactorCondUnitLBL"
        Me.FrictionFactorCondUnitLBL.Size = New System.Drawing.Size(88, 13)
        Me.FrictionFactorCondUnitLBL.TabIndex = 107
        Me.FrictionFactorCondUnitLBL.Text = "m2.84 s0.302/kg"
        Me.FrictionFactorCondUnitLBL.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(188, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Evaporator"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(333, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 104
        Me.Label8.Text = "Condenser"
        '
        'FrictionFactorEvapTXT
        '
        Me.FrictionFactorEvapTXT.Location = New System.Drawing.Point(191, 173)
        Me.FrictionFactorEvapTXT.Name = "FrictionFactorEvapTXT"
        Me.FrictionFactorEvapTXT.ReadOnly = True
        Me.FrictionFactorEvapTXT.Size = New System.Drawing.Size(51, 20)
        Me.FrictionFactorEvapTXT.TabIndex = 97
        '
        'EvapMassFluxTXT
        '
        Me.EvapMassFluxTXT.Location = New System.Drawing.Point(191, 40)
        Me.EvapMassFluxTXT.Name = "EvapMassFluxTXT"
        Me.EvapMassFluxTXT.ReadOnly = True
        Me.EvapMassFluxTXT.Size = New System.Drawing.Size(51, 20)
        Me.EvapMassFluxTXT.TabIndex = 99
        '
        'HTFThermalResistanceEvapUnitLBL
        '
        Me.HTFThermalResistanceEvapUnitLBL.AutoSize = True
        Me.HTFThermalResistanceEvapUnitLBL.Location = New System.Drawing.Point(248, 147)
        Me.HTFThermalResistanceEvapUnitLBL.Name = "HTFThermalResistanceEvapUnitLBL"
        Me.HTFThermalResistanceEvapUnitLBL.Size = New System.Drawing.Size(40, 13)
        Me.HTFThermalResistanceEvapUnitLBL.TabIndex = 84
        Me.HTFThermalResistanceEvapUnitLBL.Text = "kW/°C"
        '
        'RefThermalResistanceEvapTXT
        '
        Me.RefThermalResistanceEvapTXT.Location = New System.Drawing.Point(191, 72)
        Me.RefThermalResistanceEvapTXT.Name = "RefThermalResistanceEvapTXT"
        Me.RefThermalResistanceEvapTXT.ReadOnly = True
        Me.RefThermalResistanceEvapTXT.Size = New System.Drawing.Size(51, 20)
        Me.RefThermalResistanceEvapTXT.TabIndex = 0
        '
        'HTFThermalResistanceEvapTXT
        '
        Me.HTFThermalResistanceEvapTXT.Location = New System.Drawing.Point(191, 144)
        Me.HTFThermalResistanceEvapTXT.Name = "HTFThermalResistanceEvapTXT"
        Me.HTFThermalResistanceEvapTXT.ReadOnly = True
        Me.HTFThermalResistanceEvapTXT.Size = New System.Drawing.Size(51, 20)
        Me.HTFThermalResistanceEvapTXT.TabIndex = 2
        '
        'EvapMassFluxUnitLBL
        '
        Me.EvapMassFluxUnitLBL.AutoSize = True
        Me.EvapMassFluxUnitLBL.Location = New System.Drawing.Point(250, 43)
        Me.EvapMassFluxUnitLBL.Name = "EvapMassFluxUnitLBL"
        Me.EvapMassFluxUnitLBL.Size = New System.Drawing.Size(43, 13)
        Me.EvapMassFluxUnitLBL.TabIndex = 101
        Me.EvapMassFluxUnitLBL.Text = "kg/m2s"
        '
        'CondMassFluxTXT
        '
        Me.CondMassFluxTXT.Location = New System.Drawing.Point(336, 41)
        Me.CondMassFluxTXT.Name = "CondMassFluxTXT"
        Me.CondMassFluxTXT.ReadOnly = True
        Me.CondMassFluxTXT.Size = New System.Drawing.Size(51, 20)
        Me.CondMassFluxTXT.TabIndex = 99
        '
        'RefThermalResistanceEvapUnitLBL
        '
        Me.RefThermalResistanceEvapUnitLBL.AutoSize = True
        Me.RefThermalResistanceEvapUnitLBL.Location = New System.Drawing.Point(250, 75)
        Me.RefThermalResistanceEvapUnitLBL.Name = "RefThermalResistanceEvapUnitLBL"
        Me.RefThermalResistanceEvapUnitLBL.Size = New System.Drawing.Size(68, 13)
        Me.RefThermalResistanceEvapUnitLBL.TabIndex = 82
        Me.RefThermalResistanceEvapUnitLBL.Text = "(ft² °F hr)/Btu"
        '
        'CondMassFluxUnitLBL
        '
        Me.CondMassFluxUnitLBL.AutoSize = True
        Me.CondMassFluxUnitLBL.Location = New System.Drawing.Point(396, 44)
        Me.CondMassFluxUnitLBL.Name = "CondMassFluxUnitLBL"
        Me.CondMassFluxUnitLBL.Size = New System.Drawing.Size(43, 13)
        Me.CondMassFluxUnitLBL.TabIndex = 101
        Me.CondMassFluxUnitLBL.Text = "kg/m2s"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Reference Parameters:"
        '
        'CondMassFluxLBL
        '
        Me.CondMassFluxLBL.Location = New System.Drawing.Point(6, 42)
        Me.CondMassFluxLBL.Name = "CondMassFluxLBL"
        Me.CondMassFluxLBL.Size = New System.Drawing.Size(119, 24)
        Me.CondMassFluxLBL.TabIndex = 100
        Me.CondMassFluxLBL.Text = "Refrigerant Mass Flux:"
        '
        'FrictionFactorCondTXT
        '
        Me.FrictionFactorCondTXT.Location = New System.Drawing.Point(337, 174)
        Me.FrictionFactorCondTXT.Name = "FrictionFactorCondTXT"
        Me.FrictionFactorCondTXT.ReadOnly = True
        Me.FrictionFactorCondTXT.Size = New System.Drawing.Size(51, 20)
        Me.FrictionFactorCondTXT.TabIndex = 97
        '
        'RefThermalResistanceCondTXT
        '
        Me.RefThermalResistanceCondTXT.Location = New System.Drawing.Point(336, 73)
        Me.RefThermalResistanceCondTXT.Name = "RefThermalResistanceCondTXT"
        Me.RefThermalResistanceCondTXT.ReadOnly = True
        Me.RefThermalResistanceCondTXT.Size = New System.Drawing.Size(51, 20)
        Me.RefThermalResistanceCondTXT.TabIndex = 0
        '
        'FrictionFactorCondLBL
        '
        Me.FrictionFactorCondLBL.Location = New System.Drawing.Point(6, 177)
        Me.FrictionFactorCondLBL.Name = "FrictionFactorCondLBL"
        Me.FrictionFactorCondLBL.Size = New System.Drawing.Size(165, 18)
        Me.FrictionFactorCondLBL.TabIndex = 98
        Me.FrictionFactorCondLBL.Text = "(Imposed ΔP) / (Simulated ΔP): "
        Me.ToolTip_UADp.SetToolTip(Me.FrictionFactorCondLBL, "Ratio between the HTF area and the refrigerant side area.")
        '
        'HTFThermalResistanceCondLBL
        '
        Me.HTFThermalResistanceCondLBL.Location = New System.Drawing.Point(6, 148)
        Me.HTFThermalResistanceCondLBL.Name = "HTFThermalResistanceCondLBL"
        Me.HTFThermalResistanceCondLBL.Size = New System.Drawing.Size(164, 19)
        Me.HTFThermalResistanceCondLBL.TabIndex = 79
        Me.HTFThermalResistanceCondLBL.Text = "HTF-Side Thermal Resistance:"
        Me.ToolTip_UADp.SetToolTip(Me.HTFThermalResistanceCondLBL, "Ratio between the HTF area and the refrigerant side area.")
        '
        'HTFThermalResistanceCondUnitLBL
        '
        Me.HTFThermalResistanceCondUnitLBL.AutoSize = True
        Me.HTFThermalResistanceCondUnitLBL.Location = New System.Drawing.Point(396, 148)
        Me.HTFThermalResistanceCondUnitLBL.Name = "HTFThermalResistanceCondUnitLBL"
        Me.HTFThermalResistanceCondUnitLBL.Size = New System.Drawing.Size(40, 13)
        Me.HTFThermalResistanceCondUnitLBL.TabIndex = 84
        Me.HTFThermalResistanceCondUnitLBL.Text = "kW/°C"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(513, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "m2"
        '
        'HTFThermalResistanceCondTXT
        '
        Me.HTFThermalResistanceCondTXT.Location = New System.Drawing.Point(336, 145)
        Me.HTFThermalResistanceCondTXT.Name = "HTFThermalResistanceCondTXT"
        Me.HTFThermalResistanceCondTXT.ReadOnly = True
        Me.HTFThermalResistanceCondTXT.Size = New System.Drawing.Size(51, 20)
        Me.HTFThermalResistanceCondTXT.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(514, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "m2"
        '
        'RefThermalResistanceCondUnitLBL
        '
        Me.RefThermalResistanceCondUnitLBL.AutoSize = True
        Me.RefThermalResistanceCondUnitLBL.Location = New System.Drawing.Point(396, 76)
        Me.RefThermalResistanceCondUnitLBL.Name = "RefThermalResistanceCondUnitLBL"
        Me.RefThermalResistanceCondUnitLBL.Size = New System.Drawing.Size(68, 13)
        Me.RefThermalResistanceCondUnitLBL.TabIndex = 82
        Me.RefThermalResistanceCondUnitLBL.Text = "(ft² °F hr)/Btu"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(485, 190)
        Me.ShapeContainer1.TabIndex = 109
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlLight
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 0
        Me.LineShape1.X2 = 485
        Me.LineShape1.Y1 = 88
        Me.LineShape1.Y2 = 88
        '
        'HeatExchangersGRP
        '
        Me.HeatExchangersGRP.Controls.Add(Me.SuperheatEvapLBL)
        Me.HeatExchangersGRP.Controls.Add(Me.HeatTransferAreaGRP)
        Me.HeatExchangersGRP.Controls.Add(Me.frameCond)
        Me.HeatExchangersGRP.Controls.Add(Me.frameEvap)
        Me.HeatExchangersGRP.Controls.Add(Me.frameUAAndPressureDrop)
        Me.HeatExchangersGRP.Controls.Add(Me.lblCircuitTubesNumberCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lbl_HeatexchangertypeCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lbl_OptimizeCOPHoldingConstantCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblTubeLengthCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblHTFInCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblHTFOutCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblNumOfCircCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblUALMTDCond)
        Me.HeatExchangersGRP.Controls.Add(Me.TubeTypeLBL)
        Me.HeatExchangersGRP.Controls.Add(Me.lblPressureDropCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblSubcoolingCond)
        Me.HeatExchangersGRP.Controls.Add(Me.lblTubeDiameterCond)
        Me.HeatExchangersGRP.Controls.Add(Me.frameGasCooler)
        Me.HeatExchangersGRP.Controls.Add(Me.txtEvapHTFAreaRatioRef)
        Me.HeatExchangersGRP.Controls.Add(Me.txtCondHTFAreaRatioRef)
        Me.HeatExchangersGRP.Location = New System.Drawing.Point(16, 10)
        Me.HeatExchangersGRP.Name = "HeatExchangersGRP"
        Me.HeatExchangersGRP.Size = New System.Drawing.Size(487, 647)
        Me.HeatExchangersGRP.TabIndex = 0
        Me.HeatExchangersGRP.TabStop = False
        Me.HeatExchangersGRP.Text = "Heat Exchangers"
        '
        'SuperheatEvapLBL
        '
        Me.SuperheatEvapLBL.AutoSize = True
        Me.SuperheatEvapLBL.Location = New System.Drawing.Point(6, 360)
        Me.SuperheatEvapLBL.Name = "SuperheatEvapLBL"
        Me.SuperheatEvapLBL.Size = New System.Drawing.Size(59, 13)
        Me.SuperheatEvapLBL.TabIndex = 79
        Me.SuperheatEvapLBL.Text = "Superheat:"
        Me.ToolTip_UADp.SetToolTip(Me.SuperheatEvapLBL, "Subcooling for the Condenser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Superheat for the Evaporator.")
        '
        'HeatTransferAreaGRP
        '
        Me.HeatTransferAreaGRP.Controls.Add(Me.HTFEvapAreaTXTRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.RefrigerantAreaLBL)
        Me.HeatTransferAreaGRP.Controls.Add(Me.HTFEvapAreaUnitLBLRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.CondAreaUnitLBLRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.HTFCondAreaTXTRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.EvapAreaTXTRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.HTFCondAreaUnitLBLRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.CondAreaTXTRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.HTFAreaLBL)
        Me.HeatTransferAreaGRP.Controls.Add(Me.EvapAreaUnitLBLRef)
        Me.HeatTransferAreaGRP.Controls.Add(Me.lblHTFsideAreaRatioCond)
        Me.HeatTransferAreaGRP.Location = New System.Drawing.Point(6, 587)
        Me.HeatTransferAreaGRP.Name = "HeatTransferAreaGRP"
        Me.HeatTransferAreaGRP.Size = New System.Drawing.Size(470, 50)
        Me.HeatTransferAreaGRP.TabIndex = 4
        Me.HeatTransferAreaGRP.TabStop = False
        Me.HeatTransferAreaGRP.Text = "Heat Transfer Area"
        '
        'HTFEvapAreaTXTRef
        '
        Me.HTFEvapAreaTXTRef.Location = New System.Drawing.Point(120, 45)
        Me.HTFEvapAreaTXTRef.Name = "HTFEvapAreaTXTRef"
        Me.HTFEvapAreaTXTRef.ReadOnly = True
        Me.HTFEvapAreaTXTRef.Size = New System.Drawing.Size(51, 20)
        Me.HTFEvapAreaTXTRef.TabIndex = 6
        Me.HTFEvapAreaTXTRef.Visible = False
        '
        'RefrigerantAreaLBL
        '
        Me.RefrigerantAreaLBL.Location = New System.Drawing.Point(6, 22)
        Me.RefrigerantAreaLBL.Name = "RefrigerantAreaLBL"
        Me.RefrigerantAreaLBL.Size = New System.Drawing.Size(100, 17)
        Me.RefrigerantAreaLBL.TabIndex = 80
        Me.RefrigerantAreaLBL.Text = "Refrigerant Side:"
        '
        'HTFEvapAreaUnitLBLRef
        '
        Me.HTFEvapAreaUnitLBLRef.AutoSize = True
        Me.HTFEvapAreaUnitLBLRef.Location = New System.Drawing.Point(178, 48)
        Me.HTFEvapAreaUnitLBLRef.Name = "HTFEvapAreaUnitLBLRef"
        Me.HTFEvapAreaUnitLBLRef.Size = New System.Drawing.Size(21, 13)
        Me.HTFEvapAreaUnitLBLRef.TabIndex = 88
        Me.HTFEvapAreaUnitLBLRef.Text = "m2"
        Me.HTFEvapAreaUnitLBLRef.Visible = False
        '
        'CondAreaUnitLBLRef
        '
        Me.CondAreaUnitLBLRef.AutoSize = True
        Me.CondAreaUnitLBLRef.Location = New System.Drawing.Point(358, 22)
        Me.CondAreaUnitLBLRef.Name = "CondAreaUnitLBLRef"
        Me.CondAreaUnitLBLRef.Size = New System.Drawing.Size(21, 13)
        Me.CondAreaUnitLBLRef.TabIndex = 82
        Me.CondAreaUnitLBLRef.Text = "m2"
        '
        'HTFCondAreaTXTRef
        '
        Me.HTFCondAreaTXTRef.Location = New System.Drawing.Point(301, 45)
        Me.HTFCondAreaTXTRef.Name = "HTFCondAreaTXTRef"
        Me.HTFCondAreaTXTRef.ReadOnly = True
        Me.HTFCondAreaTXTRef.Size = New System.Drawing.Size(51, 20)
        Me.HTFCondAreaTXTRef.TabIndex = 2
        Me.HTFCondAreaTXTRef.Visible = False
        '
        'EvapAreaTXTRef
        '
        Me.EvapAreaTXTRef.Location = New System.Drawing.Point(120, 19)
        Me.EvapAreaTXTRef.Name = "EvapAreaTXTRef"
        Me.EvapAreaTXTRef.ReadOnly = True
        Me.EvapAreaTXTRef.Size = New System.Drawing.Size(51, 20)
        Me.EvapAreaTXTRef.TabIndex = 4
        '
        'HTFCondAreaUnitLBLRef
        '
        Me.HTFCondAreaUnitLBLRef.AutoSize = True
        Me.HTFCondAreaUnitLBLRef.Location = New System.Drawing.Point(359, 48)
        Me.HTFCondAreaUnitLBLRef.Name = "HTFCondAreaUnitLBLRef"
        Me.HTFCondAreaUnitLBLRef.Size = New System.Drawing.Size(21, 13)
        Me.HTFCondAreaUnitLBLRef.TabIndex = 84
        Me.HTFCondAreaUnitLBLRef.Text = "m2"
        Me.HTFCondAreaUnitLBLRef.Visible = False
        '
        'CondAreaTXTRef
        '
        Me.CondAreaTXTRef.Location = New System.Drawing.Point(301, 19)
        Me.CondAreaTXTRef.Name = "CondAreaTXTRef"
        Me.CondAreaTXTRef.ReadOnly = True
        Me.CondAreaTXTRef.Size = New System.Drawing.Size(51, 20)
        Me.CondAreaTXTRef.TabIndex = 0
        '
        'HTFAreaLBL
        '
        Me.HTFAreaLBL.Location = New System.Drawing.Point(6, 48)
        Me.HTFAreaLBL.Name = "HTFAreaLBL"
        Me.HTFAreaLBL.Size = New System.Drawing.Size(94, 17)
        Me.HTFAreaLBL.TabIndex = 79
        Me.HTFAreaLBL.Text = "HTF Side:"
        Me.ToolTip_UADp.SetToolTip(Me.HTFAreaLBL, "Ratio between the HTF area and the refrigerant side area.")
        Me.HTFAreaLBL.Visible = False
        '
        'EvapAreaUnitLBLRef
        '
        Me.EvapAreaUnitLBLRef.AutoSize = True
        Me.EvapAreaUnitLBLRef.Location = New System.Drawing.Point(178, 22)
        Me.EvapAreaUnitLBLRef.Name = "EvapAreaUnitLBLRef"
        Me.EvapAreaUnitLBLRef.Size = New System.Drawing.Size(21, 13)
        Me.EvapAreaUnitLBLRef.TabIndex = 86
        Me.EvapAreaUnitLBLRef.Text = "m2"
        '
        'lblHTFsideAreaRatioCond
        '
        Me.lblHTFsideAreaRatioCond.Location = New System.Drawing.Point(0, 45)
        Me.lblHTFsideAreaRatioCond.Name = "lblHTFsideAreaRatioCond"
        Me.lblHTFsideAreaRatioCond.Size = New System.Drawing.Size(94, 25)
        Me.lblHTFsideAreaRatioCond.TabIndex = 73
        Me.lblHTFsideAreaRatioCond.Text = "HTF/Refrigerant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Side Area:"
        Me.ToolTip_UADp.SetToolTip(Me.lblHTFsideAreaRatioCond, "Ratio between the HTF area and the refrigerant side area.")
        Me.lblHTFsideAreaRatioCond.Visible = False
        '
        'frameCond
        '
        Me.frameCond.Controls.Add(Me.txtCondDummy)
        Me.frameCond.Controls.Add(Me.OptimizeCondPanel)
        Me.frameCond.Controls.Add(Me.TubeTypeCondPanel)
        Me.frameCond.Controls.Add(Me.TypeOfCondPanel)
        Me.frameCond.Controls.Add(Me.txtCircuitTubesNumberCondRef)
        Me.frameCond.Controls.Add(Me.lblCondTubeLengthUnitRef)
        Me.frameCond.Controls.Add(Me.txtTubeLengthCondRef)
        Me.frameCond.Controls.Add(Me.txtNumOfCircCondRef)
        Me.frameCond.Controls.Add(Me.lblTubeDiameterCondUnitRef)
        Me.frameCond.Controls.Add(Me.txtCondDiaRef)
        Me.frameCond.Controls.Add(Me.lblSubcoolingCondUnitRef)
        Me.frameCond.Controls.Add(Me.txtCondSubRef)
        Me.frameCond.Controls.Add(Me.lblPressureDropCondUnitRef)
        Me.frameCond.Controls.Add(Me.txtCondDPRef)
        Me.frameCond.Controls.Add(Me.lblUACondUnitRef)
        Me.frameCond.Controls.Add(Me.txtCondUARef)
        Me.frameCond.Controls.Add(Me.lblHTFOutCondUnitRef)
        Me.frameCond.Controls.Add(Me.txtCondHTFoutRef)
        Me.frameCond.Controls.Add(Me.lblHTFInCondUnitRef)
        Me.frameCond.Controls.Add(Me.txtCondHTFinRef)
        Me.frameCond.Location = New System.Drawing.Point(303, 171)
        Me.frameCond.Name = "frameCond"
        Me.frameCond.Size = New System.Drawing.Size(173, 409)
        Me.frameCond.TabIndex = 2
        Me.frameCond.TabStop = False
        Me.frameCond.Text = "Condenser"
        '
        'txtCondDummy
        '
        Me.txtCondDummy.Enabled = False
        Me.txtCondDummy.Location = New System.Drawing.Point(8, 186)
        Me.txtCondDummy.Name = "txtCondDummy"
        Me.txtCondDummy.Size = New System.Drawing.Size(51, 20)
        Me.txtCondDummy.TabIndex = 63
        '
        'OptimizeCondPanel
        '
        Me.OptimizeCondPanel.Controls.Add(Me.optCondOptYesNo_0)
        Me.OptimizeCondPanel.Controls.Add(Me.optCondOptYesNo_1)
        Me.OptimizeCondPanel.Location = New System.Drawing.Point(8, 381)
        Me.OptimizeCondPanel.Name = "OptimizeCondPanel"
        Me.OptimizeCondPanel.Size = New System.Drawing.Size(155, 21)
        Me.OptimizeCondPanel.TabIndex = 2
        '
        'optCondOptYesNo_0
        '
        Me.optCondOptYesNo_0.AutoSize = True
        Me.optCondOptYesNo_0.Location = New System.Drawing.Point(3, 2)
        Me.optCondOptYesNo_0.Name = "optCondOptYesNo_0"
        Me.optCondOptYesNo_0.Size = New System.Drawing.Size(43, 17)
        Me.optCondOptYesNo_0.TabIndex = 5
        Me.optCondOptYesNo_0.TabStop = True
        Me.optCondOptYesNo_0.Text = "Yes"
        Me.optCondOptYesNo_0.UseVisualStyleBackColor = True
        '
        'optCondOptYesNo_1
        '
        Me.optCondOptYesNo_1.AutoSize = True
        Me.optCondOptYesNo_1.Location = New System.Drawing.Point(75, 2)
        Me.optCondOptYesNo_1.Name = "optCondOptYesNo_1"
        Me.optCondOptYesNo_1.Size = New System.Drawing.Size(39, 17)
        Me.optCondOptYesNo_1.TabIndex = 6
        Me.optCondOptYesNo_1.TabStop = True
        Me.optCondOptYesNo_1.Text = "No"
        Me.optCondOptYesNo_1.UseVisualStyleBackColor = True
        '
        'TubeTypeCondPanel
        '
        Me.TubeTypeCondPanel.Controls.Add(Me.SmoothCondRad)
        Me.TubeTypeCondPanel.Controls.Add(Me.EnhancedCondRad)
        Me.TubeTypeCondPanel.Location = New System.Drawing.Point(8, 238)
        Me.TubeTypeCondPanel.Name = "TubeTypeCondPanel"
        Me.TubeTypeCondPanel.Size = New System.Drawing.Size(155, 21)
        Me.TubeTypeCondPanel.TabIndex = 1
        '
        'SmoothCondRad
        '
        Me.SmoothCondRad.AutoSize = True
        Me.SmoothCondRad.Location = New System.Drawing.Point(3, 3)
        Me.SmoothCondRad.Name = "SmoothCondRad"
        Me.SmoothCondRad.Size = New System.Drawing.Size(61, 17)
        Me.SmoothCondRad.TabIndex = 3
        Me.SmoothCondRad.TabStop = True
        Me.SmoothCondRad.Text = "Smooth"
        Me.SmoothCondRad.UseVisualStyleBackColor = True
        '
        'EnhancedCondRad
        '
        Me.EnhancedCondRad.AutoSize = True
        Me.EnhancedCondRad.Location = New System.Drawing.Point(75, 3)
        Me.EnhancedCondRad.Name = "EnhancedCondRad"
        Me.EnhancedCondRad.Size = New System.Drawing.Size(74, 17)
        Me.EnhancedCondRad.TabIndex = 4
        Me.EnhancedCondRad.TabStop = True
        Me.EnhancedCondRad.Text = "Enhanced"
        Me.EnhancedCondRad.UseVisualStyleBackColor = True
        '
        'TypeOfCondPanel
        '
        Me.TypeOfCondPanel.Controls.Add(Me._optCondType_0)
        Me.TypeOfCondPanel.Controls.Add(Me._optCondType_1)
        Me.TypeOfCondPanel.Controls.Add(Me._optCondType_2)
        Me.TypeOfCondPanel.Location = New System.Drawing.Point(8, 27)
        Me.TypeOfCondPanel.Name = "TypeOfCondPanel"
        Me.TypeOfCondPanel.Size = New System.Drawing.Size(155, 46)
        Me.TypeOfCondPanel.TabIndex = 0
        '
        '_optCondType_0
        '
        Me._optCondType_0.AutoSize = True
        Me._optCondType_0.Location = New System.Drawing.Point(3, 5)
        Me._optCondType_0.Name = "_optCondType_0"
        Me._optCondType_0.Size = New System.Drawing.Size(62, 17)
        Me._optCondType_0.TabIndex = 0
        Me._optCondType_0.TabStop = True
        Me._optCondType_0.Text = "Counter"
        Me._optCondType_0.UseVisualStyleBackColor = True
        '
        '_optCondType_1
        '
        Me._optCondType_1.AutoSize = True
        Me._optCondType_1.Location = New System.Drawing.Point(75, 5)
        Me._optCondType_1.Name = "_optCondType_1"
        Me._optCondType_1.Size = New System.Drawing.Size(59, 17)
        Me._optCondType_1.TabIndex = 1
        Me._optCondType_1.TabStop = True
        Me._optCondType_1.Text = "Parallel"
        Me._optCondType_1.UseVisualStyleBackColor = True
        '
        '_optCondType_2
        '
        Me._optCondType_2.AutoSize = True
        Me._optCondType_2.Location = New System.Drawing.Point(3, 25)
        Me._optCondType_2.Name = "_optCondType_2"
        Me._optCondType_2.Size = New System.Drawing.Size(51, 17)
        Me._optCondType_2.TabIndex = 2
        Me._optCondType_2.TabStop = True
        Me._optCondType_2.Text = "Cross"
        Me._optCondType_2.UseVisualStyleBackColor = True
        '
        'txtCircuitTubesNumberCondRef
        '
        Me.txtCircuitTubesNumberCondRef.Location = New System.Drawing.Point(8, 322)
        Me.txtCircuitTubesNumberCondRef.Name = "txtCircuitTubesNumberCondRef"
        Me.txtCircuitTubesNumberCondRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCircuitTubesNumberCondRef.TabIndex = 14
        '
        'lblCondTubeLengthUnitRef
        '
        Me.lblCondTubeLengthUnitRef.AutoSize = True
        Me.lblCondTubeLengthUnitRef.Location = New System.Drawing.Point(65, 297)
        Me.lblCondTubeLengthUnitRef.Name = "lblCondTubeLengthUnitRef"
        Me.lblCondTubeLengthUnitRef.Size = New System.Drawing.Size(15, 13)
        Me.lblCondTubeLengthUnitRef.TabIndex = 62
        Me.lblCondTubeLengthUnitRef.Text = "m"
        '
        'txtTubeLengthCondRef
        '
        Me.txtTubeLengthCondRef.Location = New System.Drawing.Point(8, 294)
        Me.txtTubeLengthCondRef.Name = "txtTubeLengthCondRef"
        Me.txtTubeLengthCondRef.Size = New System.Drawing.Size(51, 20)
        Me.txtTubeLengthCondRef.TabIndex = 13
        '
        'txtNumOfCircCondRef
        '
        Me.txtNumOfCircCondRef.Location = New System.Drawing.Point(8, 352)
        Me.txtNumOfCircCondRef.Name = "txtNumOfCircCondRef"
        Me.txtNumOfCircCondRef.Size = New System.Drawing.Size(51, 20)
        Me.txtNumOfCircCondRef.TabIndex = 15
        '
        'lblTubeDiameterCondUnitRef
        '
        Me.lblTubeDiameterCondUnitRef.AutoSize = True
        Me.lblTubeDiameterCondUnitRef.Location = New System.Drawing.Point(65, 270)
        Me.lblTubeDiameterCondUnitRef.Name = "lblTubeDiameterCondUnitRef"
        Me.lblTubeDiameterCondUnitRef.Size = New System.Drawing.Size(15, 13)
        Me.lblTubeDiameterCondUnitRef.TabIndex = 57
        Me.lblTubeDiameterCondUnitRef.Text = "m"
        '
        'txtCondDiaRef
        '
        Me.txtCondDiaRef.Location = New System.Drawing.Point(8, 267)
        Me.txtCondDiaRef.Name = "txtCondDiaRef"
        Me.txtCondDiaRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondDiaRef.TabIndex = 12
        '
        'lblSubcoolingCondUnitRef
        '
        Me.lblSubcoolingCondUnitRef.AutoSize = True
        Me.lblSubcoolingCondUnitRef.Location = New System.Drawing.Point(66, 214)
        Me.lblSubcoolingCondUnitRef.Name = "lblSubcoolingCondUnitRef"
        Me.lblSubcoolingCondUnitRef.Size = New System.Drawing.Size(18, 13)
        Me.lblSubcoolingCondUnitRef.TabIndex = 47
        Me.lblSubcoolingCondUnitRef.Text = "°C"
        '
        'txtCondSubRef
        '
        Me.txtCondSubRef.Location = New System.Drawing.Point(8, 211)
        Me.txtCondSubRef.Name = "txtCondSubRef"
        Me.txtCondSubRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondSubRef.TabIndex = 11
        '
        'lblPressureDropCondUnitRef
        '
        Me.lblPressureDropCondUnitRef.AutoSize = True
        Me.lblPressureDropCondUnitRef.Location = New System.Drawing.Point(66, 164)
        Me.lblPressureDropCondUnitRef.Name = "lblPressureDropCondUnitRef"
        Me.lblPressureDropCondUnitRef.Size = New System.Drawing.Size(26, 13)
        Me.lblPressureDropCondUnitRef.TabIndex = 44
        Me.lblPressureDropCondUnitRef.Text = "kPa"
        '
        'txtCondDPRef
        '
        Me.txtCondDPRef.Location = New System.Drawing.Point(8, 161)
        Me.txtCondDPRef.Name = "txtCondDPRef"
        Me.txtCondDPRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondDPRef.TabIndex = 10
        '
        'lblUACondUnitRef
        '
        Me.lblUACondUnitRef.AutoSize = True
        Me.lblUACondUnitRef.Location = New System.Drawing.Point(64, 138)
        Me.lblUACondUnitRef.Name = "lblUACondUnitRef"
        Me.lblUACondUnitRef.Size = New System.Drawing.Size(40, 13)
        Me.lblUACondUnitRef.TabIndex = 41
        Me.lblUACondUnitRef.Text = "kW/°C"
        '
        'txtCondUARef
        '
        Me.txtCondUARef.Location = New System.Drawing.Point(8, 135)
        Me.txtCondUARef.Name = "txtCondUARef"
        Me.txtCondUARef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondUARef.TabIndex = 9
        '
        'lblHTFOutCondUnitRef
        '
        Me.lblHTFOutCondUnitRef.AutoSize = True
        Me.lblHTFOutCondUnitRef.Location = New System.Drawing.Point(66, 112)
        Me.lblHTFOutCondUnitRef.Name = "lblHTFOutCondUnitRef"
        Me.lblHTFOutCondUnitRef.Size = New System.Drawing.Size(18, 13)
        Me.lblHTFOutCondUnitRef.TabIndex = 38
        Me.lblHTFOutCondUnitRef.Text = "°C"
        '
        'txtCondHTFoutRef
        '
        Me.txtCondHTFoutRef.AllowDrop = True
        Me.txtCondHTFoutRef.Location = New System.Drawing.Point(8, 108)
        Me.txtCondHTFoutRef.Name = "txtCondHTFoutRef"
        Me.txtCondHTFoutRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondHTFoutRef.TabIndex = 8
        '
        'lblHTFInCondUnitRef
        '
        Me.lblHTFInCondUnitRef.AutoSize = True
        Me.lblHTFInCondUnitRef.Location = New System.Drawing.Point(66, 85)
        Me.lblHTFInCondUnitRef.Name = "lblHTFInCondUnitRef"
        Me.lblHTFInCondUnitRef.Size = New System.Drawing.Size(18, 13)
        Me.lblHTFInCondUnitRef.TabIndex = 35
        Me.lblHTFInCondUnitRef.Text = "°C"
        '
        'txtCondHTFinRef
        '
        Me.txtCondHTFinRef.Location = New System.Drawing.Point(8, 82)
        Me.txtCondHTFinRef.Name = "txtCondHTFinRef"
        Me.txtCondHTFinRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondHTFinRef.TabIndex = 7
        '
        'frameEvap
        '
        Me.frameEvap.Controls.Add(Me.txtEvapDummy)
        Me.frameEvap.Controls.Add(Me.OptimizeEvapPanel)
        Me.frameEvap.Controls.Add(Me.TubeTypeEvapPanel)
        Me.frameEvap.Controls.Add(Me.Panel1)
        Me.frameEvap.Controls.Add(Me.txtCircuitTubesNumberEvapRef)
        Me.frameEvap.Controls.Add(Me.txtNumOfCircEvapRef)
        Me.frameEvap.Controls.Add(Me.lblEvapTubeLengthUnitRef)
        Me.frameEvap.Controls.Add(Me.txtTubeLengthEvapRef)
        Me.frameEvap.Controls.Add(Me.txtEvapHTFinRef)
        Me.frameEvap.Controls.Add(Me.lblHTFInEvapUnitRef)
        Me.frameEvap.Controls.Add(Me.txtEVAPHTFoutRef)
        Me.frameEvap.Controls.Add(Me.lblHTFOutEvapUnitRef)
        Me.frameEvap.Controls.Add(Me.lblTubeDiameterEvapUnitRef)
        Me.frameEvap.Controls.Add(Me.txtEVAPUARef)
        Me.frameEvap.Controls.Add(Me.txtEvapDiaRef)
        Me.frameEvap.Controls.Add(Me.lblUAEvapUnitRef)
        Me.frameEvap.Controls.Add(Me.txtEvapDPRef)
        Me.frameEvap.Controls.Add(Me.lblPressureDropEvapUnitRef)
        Me.frameEvap.Controls.Add(Me.txtEvapSupRef)
        Me.frameEvap.Controls.Add(Me.lblSuperheatEvapUnitRef)
        Me.frameEvap.Location = New System.Drawing.Point(124, 171)
        Me.frameEvap.Name = "frameEvap"
        Me.frameEvap.Size = New System.Drawing.Size(173, 409)
        Me.frameEvap.TabIndex = 3
        Me.frameEvap.TabStop = False
        Me.frameEvap.Text = "Evaporator"
        '
        'txtEvapDummy
        '
        Me.txtEvapDummy.Enabled = False
        Me.txtEvapDummy.Location = New System.Drawing.Point(6, 210)
        Me.txtEvapDummy.Name = "txtEvapDummy"
        Me.txtEvapDummy.Size = New System.Drawing.Size(51, 20)
        Me.txtEvapDummy.TabIndex = 64
        '
        'OptimizeEvapPanel
        '
        Me.OptimizeEvapPanel.Controls.Add(Me.optEvapOptYesNo_0)
        Me.OptimizeEvapPanel.Controls.Add(Me.optEvapOptYesNo_1)
        Me.OptimizeEvapPanel.Location = New System.Drawing.Point(6, 381)
        Me.OptimizeEvapPanel.Name = "OptimizeEvapPanel"
        Me.OptimizeEvapPanel.Size = New System.Drawing.Size(155, 21)
        Me.OptimizeEvapPanel.TabIndex = 2
        '
        'optEvapOptYesNo_0
        '
        Me.optEvapOptYesNo_0.AutoSize = True
        Me.optEvapOptYesNo_0.Location = New System.Drawing.Point(4, 1)
        Me.optEvapOptYesNo_0.Name = "optEvapOptYesNo_0"
        Me.optEvapOptYesNo_0.Size = New System.Drawing.Size(43, 17)
        Me.optEvapOptYesNo_0.TabIndex = 5
        Me.optEvapOptYesNo_0.TabStop = True
        Me.optEvapOptYesNo_0.Text = "Yes"
        Me.optEvapOptYesNo_0.UseVisualStyleBackColor = True
        '
        'optEvapOptYesNo_1
        '
        Me.optEvapOptYesNo_1.AutoSize = True
        Me.optEvapOptYesNo_1.Location = New System.Drawing.Point(78, 2)
        Me.optEvapOptYesNo_1.Name = "optEvapOptYesNo_1"
        Me.optEvapOptYesNo_1.Size = New System.Drawing.Size(39, 17)
        Me.optEvapOptYesNo_1.TabIndex = 6
        Me.optEvapOptYesNo_1.TabStop = True
        Me.optEvapOptYesNo_1.Text = "No"
        Me.optEvapOptYesNo_1.UseVisualStyleBackColor = True
        '
        'TubeTypeEvapPanel
        '
        Me.TubeTypeEvapPanel.Controls.Add(Me.SmoothEvapRad)
        Me.TubeTypeEvapPanel.Controls.Add(Me.EnhancedEvapRad)
        Me.TubeTypeEvapPanel.Location = New System.Drawing.Point(6, 237)
        Me.TubeTypeEvapPanel.Name = "TubeTypeEvapPanel"
        Me.TubeTypeEvapPanel.Size = New System.Drawing.Size(155, 21)
        Me.TubeTypeEvapPanel.TabIndex = 1
        '
        'SmoothEvapRad
        '
        Me.SmoothEvapRad.AutoSize = True
        Me.SmoothEvapRad.Location = New System.Drawing.Point(4, 2)
        Me.SmoothEvapRad.Name = "SmoothEvapRad"
        Me.SmoothEvapRad.Size = New System.Drawing.Size(61, 17)
        Me.SmoothEvapRad.TabIndex = 3
        Me.SmoothEvapRad.TabStop = True
        Me.SmoothEvapRad.Text = "Smooth"
        Me.SmoothEvapRad.UseVisualStyleBackColor = True
        '
        'EnhancedEvapRad
        '
        Me.EnhancedEvapRad.AutoSize = True
        Me.EnhancedEvapRad.Location = New System.Drawing.Point(78, 2)
        Me.EnhancedEvapRad.Name = "EnhancedEvapRad"
        Me.EnhancedEvapRad.Size = New System.Drawing.Size(74, 17)
        Me.EnhancedEvapRad.TabIndex = 4
        Me.EnhancedEvapRad.TabStop = True
        Me.EnhancedEvapRad.Text = "Enhanced"
        Me.EnhancedEvapRad.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me._optEvapType_0)
        Me.Panel1.Controls.Add(Me._optEvapType_1)
        Me.Panel1.Controls.Add(Me._optEvapType_2)
        Me.Panel1.Location = New System.Drawing.Point(6, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(155, 46)
        Me.Panel1.TabIndex = 0
        '
        '_optEvapType_0
        '
        Me._optEvapType_0.AutoSize = True
        Me._optEvapType_0.Location = New System.Drawing.Point(4, 3)
        Me._optEvapType_0.Name = "_optEvapType_0"
        Me._optEvapType_0.Size = New System.Drawing.Size(62, 17)
        Me._optEvapType_0.TabIndex = 0
        Me._optEvapType_0.TabStop = True
        Me._optEvapType_0.Text = "Counter"
        Me._optEvapType_0.UseVisualStyleBackColor = True
        '
        '_optEvapType_1
        '
        Me._optEvapType_1.AutoSize = True
        Me._optEvapType_1.Location = New System.Drawing.Point(78, 3)
        Me._optEvapType_1.Name = "_optEvapType_1"
        Me._optEvapType_1.Size = New System.Drawing.Size(59, 17)
        Me._optEvapType_1.TabIndex = 1
        Me._optEvapType_1.TabStop = True
        Me._optEvapType_1.Text = "Parallel"
        Me._optEvapType_1.UseVisualStyleBackColor = True
        '
        '_optEvapType_2
        '
        Me._optEvapType_2.AutoSize = True
        Me._optEvapType_2.Location = New System.Drawing.Point(4, 23)
        Me._optEvapType_2.Name = "_optEvapType_2"
        Me._optEvapType_2.Size = New System.Drawing.Size(51, 17)
        Me._optEvapType_2.TabIndex = 2
        Me._optEvapType_2.TabStop = True
        Me._optEvapType_2.Text = "Cross"
        Me._optEvapType_2.UseVisualStyleBackColor = True
        '
        'txtCircuitTubesNumberEvapRef
        '
        Me.txtCircuitTubesNumberEvapRef.Location = New System.Drawing.Point(6, 321)
        Me.txtCircuitTubesNumberEvapRef.Name = "txtCircuitTubesNumberEvapRef"
        Me.txtCircuitTubesNumberEvapRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCircuitTubesNumberEvapRef.TabIndex = 14
        '
        'txtNumOfCircEvapRef
        '
        Me.txtNumOfCircEvapRef.Location = New System.Drawing.Point(6, 351)
        Me.txtNumOfCircEvapRef.Name = "txtNumOfCircEvapRef"
        Me.txtNumOfCircEvapRef.Size = New System.Drawing.Size(51, 20)
        Me.txtNumOfCircEvapRef.TabIndex = 15
        '
        'lblEvapTubeLengthUnitRef
        '
        Me.lblEvapTubeLengthUnitRef.AutoSize = True
        Me.lblEvapTubeLengthUnitRef.Location = New System.Drawing.Point(63, 296)
        Me.lblEvapTubeLengthUnitRef.Name = "lblEvapTubeLengthUnitRef"
        Me.lblEvapTubeLengthUnitRef.Size = New System.Drawing.Size(15, 13)
        Me.lblEvapTubeLengthUnitRef.TabIndex = 83
        Me.lblEvapTubeLengthUnitRef.Text = "m"
        '
        'txtTubeLengthEvapRef
        '
        Me.txtTubeLengthEvapRef.Location = New System.Drawing.Point(6, 293)
        Me.txtTubeLengthEvapRef.Name = "txtTubeLengthEvapRef"
        Me.txtTubeLengthEvapRef.Size = New System.Drawing.Size(51, 20)
        Me.txtTubeLengthEvapRef.TabIndex = 13
        '
        'txtEvapHTFinRef
        '
        Me.txtEvapHTFinRef.Location = New System.Drawing.Point(6, 82)
        Me.txtEvapHTFinRef.Name = "txtEvapHTFinRef"
        Me.txtEvapHTFinRef.Size = New System.Drawing.Size(51, 20)
        Me.txtEvapHTFinRef.TabIndex = 7
        '
        'lblHTFInEvapUnitRef
        '
        Me.lblHTFInEvapUnitRef.AutoSize = True
        Me.lblHTFInEvapUnitRef.Location = New System.Drawing.Point(63, 85)
        Me.lblHTFInEvapUnitRef.Name = "lblHTFInEvapUnitRef"
        Me.lblHTFInEvapUnitRef.Size = New System.Drawing.Size(18, 13)
        Me.lblHTFInEvapUnitRef.TabIndex = 75
        Me.lblHTFInEvapUnitRef.Text = "°C"
        '
        'txtEVAPHTFoutRef
        '
        Me.txtEVAPHTFoutRef.Location = New System.Drawing.Point(6, 108)
        Me.txtEVAPHTFoutRef.Name = "txtEVAPHTFoutRef"
        Me.txtEVAPHTFoutRef.Size = New System.Drawing.Size(51, 20)
        Me.txtEVAPHTFoutRef.TabIndex = 8
        '
        'lblHTFOutEvapUnitRef
        '
        Me.lblHTFOutEvapUnitRef.AutoSize = True
        Me.lblHTFOutEvapUnitRef.Location = New System.Drawing.Point(63, 111)
        Me.lblHTFOutEvapUnitRef.Name = "lblHTFOutEvapUnitRef"
        Me.lblHTFOutEvapUnitRef.Size = New System.Drawing.Size(18, 13)
        Me.lblHTFOutEvapUnitRef.TabIndex = 76
        Me.lblHTFOutEvapUnitRef.Text = "°C"
        '
        'lblTubeDiameterEvapUnitRef
        '
        Me.lblTubeDiameterEvapUnitRef.AutoSize = True
        Me.lblTubeDiameterEvapUnitRef.Location = New System.Drawing.Point(63, 269)
        Me.lblTubeDiameterEvapUnitRef.Name = "lblTubeDiameterEvapUnitRef"
        Me.lblTubeDiameterEvapUnitRef.Size = New System.Drawing.Size(15, 13)
        Me.lblTubeDiameterEvapUnitRef.TabIndex = 81
        Me.lblTubeDiameterEvapUnitRef.Text = "m"
        '
        'txtEVAPUARef
        '
        Me.txtEVAPUARef.Location = New System.Drawing.Point(6, 134)
        Me.txtEVAPUARef.Name = "txtEVAPUARef"
        Me.txtEVAPUARef.Size = New System.Drawing.Size(51, 20)
        Me.txtEVAPUARef.TabIndex = 9
        '
        'txtEvapDiaRef
        '
        Me.txtEvapDiaRef.Location = New System.Drawing.Point(6, 266)
        Me.txtEvapDiaRef.Name = "txtEvapDiaRef"
        Me.txtEvapDiaRef.Size = New System.Drawing.Size(51, 20)
        Me.txtEvapDiaRef.TabIndex = 12
        '
        'lblUAEvapUnitRef
        '
        Me.lblUAEvapUnitRef.AutoSize = True
        Me.lblUAEvapUnitRef.Location = New System.Drawing.Point(63, 137)
        Me.lblUAEvapUnitRef.Name = "lblUAEvapUnitRef"
        Me.lblUAEvapUnitRef.Size = New System.Drawing.Size(40, 13)
        Me.lblUAEvapUnitRef.TabIndex = 77
        Me.lblUAEvapUnitRef.Text = "kW/°C"
        '
        'txtEvapDPRef
        '
        Me.txtEvapDPRef.Location = New System.Drawing.Point(6, 160)
        Me.txtEvapDPRef.Name = "txtEvapDPRef"
        Me.txtEvapDPRef.Size = New System.Drawing.Size(51, 20)
        Me.txtEvapDPRef.TabIndex = 10
        '
        'lblPressureDropEvapUnitRef
        '
        Me.lblPressureDropEvapUnitRef.AutoSize = True
        Me.lblPressureDropEvapUnitRef.Location = New System.Drawing.Point(63, 163)
        Me.lblPressureDropEvapUnitRef.Name = "lblPressureDropEvapUnitRef"
        Me.lblPressureDropEvapUnitRef.Size = New System.Drawing.Size(26, 13)
        Me.lblPressureDropEvapUnitRef.TabIndex = 78
        Me.lblPressureDropEvapUnitRef.Text = "kPa"
        '
        'txtEvapSupRef
        '
        Me.txtEvapSupRef.Location = New System.Drawing.Point(6, 185)
        Me.txtEvapSupRef.Name = "txtEvapSupRef"
        Me.txtEvapSupRef.Size = New System.Drawing.Size(51, 20)
        Me.txtEvapSupRef.TabIndex = 11
        '
        'lblSuperheatEvapUnitRef
        '
        Me.lblSuperheatEvapUnitRef.AutoSize = True
        Me.lblSuperheatEvapUnitRef.Location = New System.Drawing.Point(64, 188)
        Me.lblSuperheatEvapUnitRef.Name = "lblSuperheatEvapUnitRef"
        Me.lblSuperheatEvapUnitRef.Size = New System.Drawing.Size(18, 13)
        Me.lblSuperheatEvapUnitRef.TabIndex = 79
        Me.lblSuperheatEvapUnitRef.Text = "°C"
        '
        'frameUAAndPressureDrop
        '
        Me.frameUAAndPressureDrop.Controls.Add(Me.lblEstablishReference)
        Me.frameUAAndPressureDrop.Controls.Add(Me.FameLMTDUAPanel)
        Me.frameUAAndPressureDrop.Controls.Add(Me._optSimulate_1Check)
        Me.frameUAAndPressureDrop.Controls.Add(Me._optSimulate_0)
        Me.frameUAAndPressureDrop.Controls.Add(Me._optSimulate_2)
        Me.frameUAAndPressureDrop.Controls.Add(Me.lblVersionHX)
        Me.frameUAAndPressureDrop.Controls.Add(Me.lbl_UAAndPressureDropCond)
        Me.frameUAAndPressureDrop.Location = New System.Drawing.Point(6, 8)
        Me.frameUAAndPressureDrop.Name = "frameUAAndPressureDrop"
        Me.frameUAAndPressureDrop.Size = New System.Drawing.Size(470, 155)
        Me.frameUAAndPressureDrop.TabIndex = 0
        Me.frameUAAndPressureDrop.TabStop = False
        '
        'lblEstablishReference
        '
        Me.lblEstablishReference.AutoSize = True
        Me.lblEstablishReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstablishReference.Location = New System.Drawing.Point(1, 107)
        Me.lblEstablishReference.Name = "lblEstablishReference"
        Me.lblEstablishReference.Size = New System.Drawing.Size(161, 13)
        Me.lblEstablishReference.TabIndex = 4
        Me.lblEstablishReference.Text = "Establish Reference Parameters:"
        '
        'FameLMTDUAPanel
        '
        Me.FameLMTDUAPanel.Controls.Add(Me.optLMTD)
        Me.FameLMTDUAPanel.Controls.Add(Me.optUA)
        Me.FameLMTDUAPanel.Location = New System.Drawing.Point(4, 76)
        Me.FameLMTDUAPanel.Name = "FameLMTDUAPanel"
        Me.FameLMTDUAPanel.Size = New System.Drawing.Size(150, 24)
        Me.FameLMTDUAPanel.TabIndex = 2
        '
        'optLMTD
        '
        Me.optLMTD.AutoSize = True
        Me.optLMTD.Location = New System.Drawing.Point(3, 4)
        Me.optLMTD.Name = "optLMTD"
        Me.optLMTD.Size = New System.Drawing.Size(39, 17)
        Me.optLMTD.TabIndex = 0
        Me.optLMTD.TabStop = True
        Me.optLMTD.Text = "ΔT"
        Me.optLMTD.UseVisualStyleBackColor = True
        '
        'optUA
        '
        Me.optUA.AutoSize = True
        Me.optUA.Location = New System.Drawing.Point(89, 4)
        Me.optUA.Name = "optUA"
        Me.optUA.Size = New System.Drawing.Size(40, 17)
        Me.optUA.TabIndex = 1
        Me.optUA.TabStop = True
        Me.optUA.Text = "UA"
        Me.optUA.UseVisualStyleBackColor = True
        '
        '_optSimulate_1Check
        '
        Me._optSimulate_1Check.AutoSize = True
        Me._optSimulate_1Check.Location = New System.Drawing.Point(4, 129)
        Me._optSimulate_1Check.Name = "_optSimulate_1Check"
        Me._optSimulate_1Check.Size = New System.Drawing.Size(93, 17)
        Me._optSimulate_1Check.TabIndex = 3
        Me._optSimulate_1Check.Text = "Check for Yes"
        Me._optSimulate_1Check.UseVisualStyleBackColor = True
        '
        '_optSimulate_0
        '
        Me._optSimulate_0.AutoSize = True
        Me._optSimulate_0.Location = New System.Drawing.Point(6, 32)
        Me._optSimulate_0.Name = "_optSimulate_0"
        Me._optSimulate_0.Size = New System.Drawing.Size(59, 17)
        Me._optSimulate_0.TabIndex = 0
        Me._optSimulate_0.Text = "Impose"
        Me._optSimulate_0.UseVisualStyleBackColor = True
        '
        '_optSimulate_2
        '
        Me._optSimulate_2.AutoSize = True
        Me._optSimulate_2.Location = New System.Drawing.Point(307, 32)
        Me._optSimulate_2.Name = "_optSimulate_2"
        Me._optSimulate_2.Size = New System.Drawing.Size(65, 17)
        Me._optSimulate_2.TabIndex = 1
        Me._optSimulate_2.TabStop = True
        Me._optSimulate_2.Text = "Simulate"
        Me.ToolTip_UADp.SetToolTip(Me._optSimulate_2, "Before choosing this option, a reference simulation first must be performed.")
        Me._optSimulate_2.UseVisualStyleBackColor = True
        '
        'lblVersionHX
        '
        Me.lblVersionHX.AutoSize = True
        Me.lblVersionHX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionHX.Location = New System.Drawing.Point(3, 55)
        Me.lblVersionHX.Name = "lblVersionHX"
        Me.lblVersionHX.Size = New System.Drawing.Size(162, 13)
        Me.lblVersionHX.TabIndex = 0
        Me.lblVersionHX.Text = "Heat Exchanger Representation:"
        '
        'lbl_UAAndPressureDropCond
        '
        Me.lbl_UAAndPressureDropCond.AutoSize = True
        Me.lbl_UAAndPressureDropCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_UAAndPressureDropCond.Location = New System.Drawing.Point(3, 13)
        Me.lbl_UAAndPressureDropCond.Name = "lbl_UAAndPressureDropCond"
        Me.lbl_UAAndPressureDropCond.Size = New System.Drawing.Size(354, 13)
        Me.lbl_UAAndPressureDropCond.TabIndex = 0
        Me.lbl_UAAndPressureDropCond.Text = "ΔT/UA and Pressure Drop:                                                                         "
        '
        'lblCircuitTubesNumberCond
        '
        Me.lblCircuitTubesNumberCond.Location = New System.Drawing.Point(6, 487)
        Me.lblCircuitTubesNumberCond.Name = "lblCircuitTubesNumberCond"
        Me.lblCircuitTubesNumberCond.Size = New System.Drawing.Size(94, 30)
        Me.lblCircuitTubesNumberCond.TabIndex = 78
        Me.lblCircuitTubesNumberCond.Text = "Number of Tubes per Circuit:"
        '
        'lbl_HeatexchangertypeCond
        '
        Me.lbl_HeatexchangertypeCond.AutoSize = True
        Me.lbl_HeatexchangertypeCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HeatexchangertypeCond.Location = New System.Drawing.Point(6, 211)
        Me.lbl_HeatexchangertypeCond.Name = "lbl_HeatexchangertypeCond"
        Me.lbl_HeatexchangertypeCond.Size = New System.Drawing.Size(111, 13)
        Me.lbl_HeatexchangertypeCond.TabIndex = 65
        Me.lbl_HeatexchangertypeCond.Text = "Heat Exchanger Type"
        '
        'lbl_OptimizeCOPHoldingConstantCond
        '
        Me.lbl_OptimizeCOPHoldingConstantCond.AutoSize = True
        Me.lbl_OptimizeCOPHoldingConstantCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OptimizeCOPHoldingConstantCond.Location = New System.Drawing.Point(6, 547)
        Me.lbl_OptimizeCOPHoldingConstantCond.Name = "lbl_OptimizeCOPHoldingConstantCond"
        Me.lbl_OptimizeCOPHoldingConstantCond.Size = New System.Drawing.Size(102, 26)
        Me.lbl_OptimizeCOPHoldingConstantCond.TabIndex = 66
        Me.lbl_OptimizeCOPHoldingConstantCond.Text = "Optimize Number of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Circuits:"
        '
        'lblTubeLengthCond
        '
        Me.lblTubeLengthCond.Location = New System.Drawing.Point(6, 465)
        Me.lblTubeLengthCond.Name = "lblTubeLengthCond"
        Me.lblTubeLengthCond.Size = New System.Drawing.Size(78, 13)
        Me.lblTubeLengthCond.TabIndex = 77
        Me.lblTubeLengthCond.Text = "Tube Length:"
        Me.ToolTip_UADp.SetToolTip(Me.lblTubeLengthCond, "Length of one tube in the heat exchanger coil.")
        '
        'lblHTFInCond
        '
        Me.lblHTFInCond.Location = New System.Drawing.Point(6, 255)
        Me.lblHTFInCond.Name = "lblHTFInCond"
        Me.lblHTFInCond.Size = New System.Drawing.Size(73, 13)
        Me.lblHTFInCond.TabIndex = 71
        Me.lblHTFInCond.Text = "HTF Temp In:"
        '
        'lblHTFOutCond
        '
        Me.lblHTFOutCond.AutoSize = True
        Me.lblHTFOutCond.Location = New System.Drawing.Point(6, 283)
        Me.lblHTFOutCond.Name = "lblHTFOutCond"
        Me.lblHTFOutCond.Size = New System.Drawing.Size(81, 13)
        Me.lblHTFOutCond.TabIndex = 69
        Me.lblHTFOutCond.Text = "HTF Temp Out:"
        '
        'lblNumOfCircCond
        '
        Me.lblNumOfCircCond.Location = New System.Drawing.Point(6, 524)
        Me.lblNumOfCircCond.Name = "lblNumOfCircCond"
        Me.lblNumOfCircCond.Size = New System.Drawing.Size(100, 16)
        Me.lblNumOfCircCond.TabIndex = 76
        Me.lblNumOfCircCond.Text = "Number of Circuits:"
        '
        'lblUALMTDCond
        '
        Me.lblUALMTDCond.Location = New System.Drawing.Point(7, 308)
        Me.lblUALMTDCond.Name = "lblUALMTDCond"
        Me.lblUALMTDCond.Size = New System.Drawing.Size(75, 13)
        Me.lblUALMTDCond.TabIndex = 70
        Me.lblUALMTDCond.Text = "UA:"
        '
        'TubeTypeLBL
        '
        Me.TubeTypeLBL.AutoSize = True
        Me.TubeTypeLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TubeTypeLBL.Location = New System.Drawing.Point(7, 414)
        Me.TubeTypeLBL.Name = "TubeTypeLBL"
        Me.TubeTypeLBL.Size = New System.Drawing.Size(102, 13)
        Me.TubeTypeLBL.TabIndex = 68
        Me.TubeTypeLBL.Text = "Tube Inner Surface:"
        '
        'lblPressureDropCond
        '
        Me.lblPressureDropCond.AutoSize = True
        Me.lblPressureDropCond.Location = New System.Drawing.Point(6, 334)
        Me.lblPressureDropCond.Name = "lblPressureDropCond"
        Me.lblPressureDropCond.Size = New System.Drawing.Size(96, 13)
        Me.lblPressureDropCond.TabIndex = 74
        Me.lblPressureDropCond.Text = "Temperature Drop:"
        '
        'lblSubcoolingCond
        '
        Me.lblSubcoolingCond.AutoSize = True
        Me.lblSubcoolingCond.Location = New System.Drawing.Point(6, 384)
        Me.lblSubcoolingCond.Name = "lblSubcoolingCond"
        Me.lblSubcoolingCond.Size = New System.Drawing.Size(63, 13)
        Me.lblSubcoolingCond.TabIndex = 72
        Me.lblSubcoolingCond.Text = "Subcooling:"
        Me.ToolTip_UADp.SetToolTip(Me.lblSubcoolingCond, "Subcooling for the Condenser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Superheat for the Evaporator.")
        '
        'lblTubeDiameterCond
        '
        Me.lblTubeDiameterCond.Location = New System.Drawing.Point(7, 440)
        Me.lblTubeDiameterCond.Name = "lblTubeDiameterCond"
        Me.lblTubeDiameterCond.Size = New System.Drawing.Size(111, 18)
        Me.lblTubeDiameterCond.TabIndex = 75
        Me.lblTubeDiameterCond.Text = "Tube Inner Diameter:"
        Me.ToolTip_UADp.SetToolTip(Me.lblTubeDiameterCond, "For enhanced tubes, root diameter.")
        '
        'frameGasCooler
        '
        Me.frameGasCooler.Controls.Add(Me.optGCOptimize)
        Me.frameGasCooler.Controls.Add(Me.optGCPress)
        Me.frameGasCooler.Controls.Add(Me.lblUnitGasCoolerT)
        Me.frameGasCooler.Controls.Add(Me.TxtExitTemperatureGasCooler)
        Me.frameGasCooler.Controls.Add(Me.LblExitTemp)
        Me.frameGasCooler.Controls.Add(Me.lblUnitGasCoolerP)
        Me.frameGasCooler.Controls.Add(Me.TxtImposePressureGasCooler)
        Me.frameGasCooler.Location = New System.Drawing.Point(6, 21)
        Me.frameGasCooler.Name = "frameGasCooler"
        Me.frameGasCooler.Size = New System.Drawing.Size(229, 131)
        Me.frameGasCooler.TabIndex = 1
        Me.frameGasCooler.TabStop = False
        Me.frameGasCooler.Text = "Gas Cooler"
        '
        'optGCOptimize
        '
        Me.optGCOptimize.AutoSize = True
        Me.optGCOptimize.Location = New System.Drawing.Point(9, 47)
        Me.optGCOptimize.Name = "optGCOptimize"
        Me.optGCOptimize.Size = New System.Drawing.Size(111, 17)
        Me.optGCOptimize.TabIndex = 0
        Me.optGCOptimize.Text = "Optimize pressure:"
        Me.optGCOptimize.UseVisualStyleBackColor = True
        '
        'optGCPress
        '
        Me.optGCPress.AutoSize = True
        Me.optGCPress.Checked = True
        Me.optGCPress.Location = New System.Drawing.Point(9, 21)
        Me.optGCPress.Name = "optGCPress"
        Me.optGCPress.Size = New System.Drawing.Size(105, 17)
        Me.optGCPress.TabIndex = 1
        Me.optGCPress.TabStop = True
        Me.optGCPress.Text = "Impose pressure:"
        Me.optGCPress.UseVisualStyleBackColor = True
        '
        'lblUnitGasCoolerT
        '
        Me.lblUnitGasCoolerT.AutoSize = True
        Me.lblUnitGasCoolerT.Location = New System.Drawing.Point(194, 75)
        Me.lblUnitGasCoolerT.Name = "lblUnitGasCoolerT"
        Me.lblUnitGasCoolerT.Size = New System.Drawing.Size(18, 13)
        Me.lblUnitGasCoolerT.TabIndex = 6
        Me.lblUnitGasCoolerT.Text = "°C"
        '
        'TxtExitTemperatureGasCooler
        '
        Me.TxtExitTemperatureGasCooler.Location = New System.Drawing.Point(139, 72)
        Me.TxtExitTemperatureGasCooler.Name = "TxtExitTemperatureGasCooler"
        Me.TxtExitTemperatureGasCooler.Size = New System.Drawing.Size(49, 20)
        Me.TxtExitTemperatureGasCooler.TabIndex = 5
        '
        'LblExitTemp
        '
        Me.LblExitTemp.AutoSize = True
        Me.LblExitTemp.Location = New System.Drawing.Point(6, 75)
        Me.LblExitTemp.Name = "LblExitTemp"
        Me.LblExitTemp.Size = New System.Drawing.Size(86, 13)
        Me.LblExitTemp.TabIndex = 4
        Me.LblExitTemp.Text = "Exit temperature:"
        '
        'lblUnitGasCoolerP
        '
        Me.lblUnitGasCoolerP.AutoSize = True
        Me.lblUnitGasCoolerP.Location = New System.Drawing.Point(194, 23)
        Me.lblUnitGasCoolerP.Name = "lblUnitGasCoolerP"
        Me.lblUnitGasCoolerP.Size = New System.Drawing.Size(27, 13)
        Me.lblUnitGasCoolerP.TabIndex = 3
        Me.lblUnitGasCoolerP.Text = "KPa"
        '
        'TxtImposePressureGasCooler
        '
        Me.TxtImposePressureGasCooler.Location = New System.Drawing.Point(139, 20)
        Me.TxtImposePressureGasCooler.Name = "TxtImposePressureGasCooler"
        Me.TxtImposePressureGasCooler.Size = New System.Drawing.Size(51, 20)
        Me.TxtImposePressureGasCooler.TabIndex = 2
        '
        'txtEvapHTFAreaRatioRef
        '
        Me.txtEvapHTFAreaRatioRef.Location = New System.Drawing.Point(127, 618)
        Me.txtEvapHTFAreaRatioRef.Name = "txtEvapHTFAreaRatioRef"
        Me.txtEvapHTFAreaRatioRef.Size = New System.Drawing.Size(51, 20)
        Me.txtEvapHTFAreaRatioRef.TabIndex = 16
        Me.txtEvapHTFAreaRatioRef.Visible = False
        '
        'txtCondHTFAreaRatioRef
        '
        Me.txtCondHTFAreaRatioRef.Location = New System.Drawing.Point(307, 618)
        Me.txtCondHTFAreaRatioRef.Name = "txtCondHTFAreaRatioRef"
        Me.txtCondHTFAreaRatioRef.Size = New System.Drawing.Size(51, 20)
        Me.txtCondHTFAreaRatioRef.TabIndex = 16
        Me.txtCondHTFAreaRatioRef.Visible = False
        '
        'fraSystemCooling2
        '
        Me.fraSystemCooling2.Controls.Add(Me.txtCoolCap2)
        Me.fraSystemCooling2.Controls.Add(Me.optCapacityMultiplier)
        Me.fraSystemCooling2.Controls.Add(Me.optCoolingCapacity)
        Me.fraSystemCooling2.Controls.Add(Me.lblCoolingCapacityUnit1)
        Me.fraSystemCooling2.Controls.Add(Me.Label6)
        Me.fraSystemCooling2.Controls.Add(Me.txtCoolCap1)
        Me.fraSystemCooling2.Location = New System.Drawing.Point(771, 9)
        Me.fraSystemCooling2.Name = "fraSystemCooling2"
        Me.fraSystemCooling2.Size = New System.Drawing.Size(237, 68)
        Me.fraSystemCooling2.TabIndex = 27
        Me.fraSystemCooling2.TabStop = False
        Me.fraSystemCooling2.Text = "System Cooling"
        '
        'txtCoolCap2
        '
        Me.txtCoolCap2.Location = New System.Drawing.Point(135, 44)
        Me.txtCoolCap2.Name = "txtCoolCap2"
        Me.txtCoolCap2.Size = New System.Drawing.Size(55, 20)
        Me.txtCoolCap2.TabIndex = 3
        '
        'optCapacityMultiplier
        '
        Me.optCapacityMultiplier.AutoSize = True
        Me.optCapacityMultiplier.Location = New System.Drawing.Point(9, 45)
        Me.optCapacityMultiplier.Name = "optCapacityMultiplier"
        Me.optCapacityMultiplier.Size = New System.Drawing.Size(111, 17)
        Me.optCapacityMultiplier.TabIndex = 2
        Me.optCapacityMultiplier.TabStop = True
        Me.optCapacityMultiplier.Text = "Capacity Mutiplier:"
        Me.optCapacityMultiplier.UseVisualStyleBackColor = True
        '
        'optCoolingCapacity
        '
        Me.optCoolingCapacity.AutoSize = True
        Me.optCoolingCapacity.Location = New System.Drawing.Point(9, 19)
        Me.optCoolingCapacity.Name = "optCoolingCapacity"
        Me.optCoolingCapacity.Size = New System.Drawing.Size(107, 17)
        Me.optCoolingCapacity.TabIndex = 0
        Me.optCoolingCapacity.TabStop = True
        Me.optCoolingCapacity.Text = "Cooling Capacity:"
        Me.optCoolingCapacity.UseVisualStyleBackColor = True
        '
        'lblCoolingCapacityUnit1
        '
        Me.lblCoolingCapacityUnit1.AutoSize = True
        Me.lblCoolingCapacityUnit1.Location = New System.Drawing.Point(196, 21)
        Me.lblCoolingCapacityUnit1.Name = "lblCoolingCapacityUnit1"
        Me.lblCoolingCapacityUnit1.Size = New System.Drawing.Size(24, 13)
        Me.lblCoolingCapacityUnit1.TabIndex = 18
        Me.lblCoolingCapacityUnit1.Text = "kW"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(196, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 10
        '
        'txtCoolCap1
        '
        Me.txtCoolCap1.Location = New System.Drawing.Point(135, 18)
        Me.txtCoolCap1.Name = "txtCoolCap1"
        Me.txtCoolCap1.Size = New System.Drawing.Size(55, 20)
        Me.txtCoolCap1.TabIndex = 1
        '
        'frameComp3
        '
        Me.frameComp3.Controls.Add(Me.cmdcomp3)
        Me.frameComp3.Controls.Add(Me.txtcomp2d)
        Me.frameComp3.Controls.Add(Me.lblcomp2d)
        Me.frameComp3.Controls.Add(Me.lblcomp2comp)
        Me.frameComp3.Controls.Add(Me.lblcomp2b)
        Me.frameComp3.Controls.Add(Me.txtcomp2b)
        Me.frameComp3.Controls.Add(Me.lblcomp2a)
        Me.frameComp3.Controls.Add(Me.lblcomp2frac)
        Me.frameComp3.Controls.Add(Me.txtcomp2c)
        Me.frameComp3.Controls.Add(Me.lblcomp2c)
        Me.frameComp3.Controls.Add(Me.Label15)
        Me.frameComp3.Controls.Add(Me.txtcomp2a)
        Me.frameComp3.Controls.Add(Me.cmdcomp2)
        Me.frameComp3.Controls.Add(Me.txtcomp1d)
        Me.frameComp3.Controls.Add(Me.lblcomp1d)
        Me.frameComp3.Controls.Add(Me.lblcomp1comp)
        Me.frameComp3.Controls.Add(Me.lblcomp1b)
        Me.frameComp3.Controls.Add(Me.txtcomp1b)
        Me.frameComp3.Controls.Add(Me.lblcomp1a)
        Me.frameComp3.Controls.Add(Me.lblcomp1frac)
        Me.frameComp3.Controls.Add(Me.txtcomp1c)
        Me.frameComp3.Controls.Add(Me.lblcomp1c)
        Me.frameComp3.Controls.Add(Me.Label12)
        Me.frameComp3.Controls.Add(Me.txtcomp1a)
        Me.frameComp3.Location = New System.Drawing.Point(523, 10)
        Me.frameComp3.Name = "frameComp3"
        Me.frameComp3.Size = New System.Drawing.Size(242, 376)
        Me.frameComp3.TabIndex = 6
        Me.frameComp3.TabStop = False
        Me.frameComp3.Text = "Compressor"
        Me.ToolTip_UADp.SetToolTip(Me.frameComp3, "Refrigerant Side Surface.")
        '
        'cmdcomp3
        '
        Me.cmdcomp3.Location = New System.Drawing.Point(24, 327)
        Me.cmdcomp3.Name = "cmdcomp3"
        Me.cmdcomp3.Size = New System.Drawing.Size(193, 43)
        Me.cmdcomp3.TabIndex = 9
        Me.cmdcomp3.Text = "Swich isentropic efficiency"
        Me.cmdcomp3.UseVisualStyleBackColor = True
        '
        'txtcomp2d
        '
        Me.txtcomp2d.Location = New System.Drawing.Point(183, 299)
        Me.txtcomp2d.Name = "txtcomp2d"
        Me.txtcomp2d.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp2d.TabIndex = 8
        '
        'lblcomp2d
        '
        Me.lblcomp2d.AutoSize = True
        Me.lblcomp2d.Location = New System.Drawing.Point(8, 302)
        Me.lblcomp2d.Name = "lblcomp2d"
        Me.lblcomp2d.Size = New System.Drawing.Size(98, 13)
        Me.lblcomp2d.TabIndex = 32
        Me.lblcomp2d.Text = "2nd Stage Isen Eff:"
        '
        'lblcomp2comp
        '
        Me.lblcomp2comp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcomp2comp.AutoSize = True
        Me.lblcomp2comp.Location = New System.Drawing.Point(33, 198)
        Me.lblcomp2comp.Name = "lblcomp2comp"
        Me.lblcomp2comp.Size = New System.Drawing.Size(103, 13)
        Me.lblcomp2comp.TabIndex = 31
        Me.lblcomp2comp.Text = "High-Pressure Comp"
        '
        'lblcomp2b
        '
        Me.lblcomp2b.AutoSize = True
        Me.lblcomp2b.Location = New System.Drawing.Point(8, 248)
        Me.lblcomp2b.Name = "lblcomp2b"
        Me.lblcomp2b.Size = New System.Drawing.Size(89, 13)
        Me.lblcomp2b.TabIndex = 30
        Me.lblcomp2b.Text = "1st Stage Vol Eff:"
        '
        'txtcomp2b
        '
        Me.txtcomp2b.Location = New System.Drawing.Point(183, 245)
        Me.txtcomp2b.Name = "txtcomp2b"
        Me.txtcomp2b.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp2b.TabIndex = 6
        '
        'lblcomp2a
        '
        Me.lblcomp2a.AutoSize = True
        Me.lblcomp2a.Location = New System.Drawing.Point(8, 221)
        Me.lblcomp2a.Name = "lblcomp2a"
        Me.lblcomp2a.Size = New System.Drawing.Size(94, 13)
        Me.lblcomp2a.TabIndex = 27
        Me.lblcomp2a.Text = "1st Stage Isen Eff:"
        '
        'lblcomp2frac
        '
        Me.lblcomp2frac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcomp2frac.Location = New System.Drawing.Point(181, 197)
        Me.lblcomp2frac.Name = "lblcomp2frac"
        Me.lblcomp2frac.Size = New System.Drawing.Size(56, 18)
        Me.lblcomp2frac.TabIndex = 26
        Me.lblcomp2frac.Text = "(Fractions)"
        '
        'txtcomp2c
        '
        Me.txtcomp2c.Location = New System.Drawing.Point(183, 271)
        Me.txtcomp2c.Name = "txtcomp2c"
        Me.txtcomp2c.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp2c.TabIndex = 7
        '
        'lblcomp2c
        '
        Me.lblcomp2c.AutoSize = True
        Me.lblcomp2c.Location = New System.Drawing.Point(6, 274)
        Me.lblcomp2c.Name = "lblcomp2c"
        Me.lblcomp2c.Size = New System.Drawing.Size(177, 13)
        Me.lblcomp2c.TabIndex = 24
        Me.lblcomp2c.Text = "1st Stage Elec Motor Eff: Efficiency:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(196, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 13)
        Me.Label15.TabIndex = 23
        '
        'txtcomp2a
        '
        Me.txtcomp2a.Location = New System.Drawing.Point(183, 218)
        Me.txtcomp2a.Name = "txtcomp2a"
        Me.txtcomp2a.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp2a.TabIndex = 5
        '
        'cmdcomp2
        '
        Me.cmdcomp2.Location = New System.Drawing.Point(24, 146)
        Me.cmdcomp2.Name = "cmdcomp2"
        Me.cmdcomp2.Size = New System.Drawing.Size(193, 43)
        Me.cmdcomp2.TabIndex = 4
        Me.cmdcomp2.Text = "Assign 2nd Stage Isentropic Efficiency Independently of 1st Stage"
        Me.cmdcomp2.UseVisualStyleBackColor = True
        '
        'txtcomp1d
        '
        Me.txtcomp1d.Location = New System.Drawing.Point(183, 122)
        Me.txtcomp1d.Name = "txtcomp1d"
        Me.txtcomp1d.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp1d.TabIndex = 3
        '
        'lblcomp1d
        '
        Me.lblcomp1d.AutoSize = True
        Me.lblcomp1d.Location = New System.Drawing.Point(8, 125)
        Me.lblcomp1d.Name = "lblcomp1d"
        Me.lblcomp1d.Size = New System.Drawing.Size(98, 13)
        Me.lblcomp1d.TabIndex = 20
        Me.lblcomp1d.Text = "2nd Stage Isen Eff:"
        '
        'lblcomp1comp
        '
        Me.lblcomp1comp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcomp1comp.AutoSize = True
        Me.lblcomp1comp.Location = New System.Drawing.Point(33, 21)
        Me.lblcomp1comp.Name = "lblcomp1comp"
        Me.lblcomp1comp.Size = New System.Drawing.Size(101, 13)
        Me.lblcomp1comp.TabIndex = 19
        Me.lblcomp1comp.Text = "Low-Pressure Comp"
        '
        'lblcomp1b
        '
        Me.lblcomp1b.AutoSize = True
        Me.lblcomp1b.Location = New System.Drawing.Point(8, 71)
        Me.lblcomp1b.Name = "lblcomp1b"
        Me.lblcomp1b.Size = New System.Drawing.Size(89, 13)
        Me.lblcomp1b.TabIndex = 18
        Me.lblcomp1b.Text = "1st Stage Vol Eff:"
        '
        'txtcomp1b
        '
        Me.txtcomp1b.Location = New System.Drawing.Point(183, 68)
        Me.txtcomp1b.Name = "txtcomp1b"
        Me.txtcomp1b.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp1b.TabIndex = 1
        '
        'lblcomp1a
        '
        Me.lblcomp1a.AutoSize = True
        Me.lblcomp1a.Location = New System.Drawing.Point(8, 45)
        Me.lblcomp1a.Name = "lblcomp1a"
        Me.lblcomp1a.Size = New System.Drawing.Size(94, 13)
        Me.lblcomp1a.TabIndex = 16
        Me.lblcomp1a.Text = "1st Stage Isen Eff:"
        '
        'lblcomp1frac
        '
        Me.lblcomp1frac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcomp1frac.Location = New System.Drawing.Point(181, 20)
        Me.lblcomp1frac.Name = "lblcomp1frac"
        Me.lblcomp1frac.Size = New System.Drawing.Size(56, 18)
        Me.lblcomp1frac.TabIndex = 13
        Me.lblcomp1frac.Text = "(Fractions)"
        '
        'txtcomp1c
        '
        Me.txtcomp1c.Location = New System.Drawing.Point(183, 94)
        Me.txtcomp1c.Name = "txtcomp1c"
        Me.txtcomp1c.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp1c.TabIndex = 2
        '
        'lblcomp1c
        '
        Me.lblcomp1c.AutoSize = True
        Me.lblcomp1c.Location = New System.Drawing.Point(6, 97)
        Me.lblcomp1c.Name = "lblcomp1c"
        Me.lblcomp1c.Size = New System.Drawing.Size(177, 13)
        Me.lblcomp1c.TabIndex = 11
        Me.lblcomp1c.Text = "1st Stage Elec Motor Eff: Efficiency:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(196, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 13)
        Me.Label12.TabIndex = 10
        '
        'txtcomp1a
        '
        Me.txtcomp1a.Location = New System.Drawing.Point(183, 41)
        Me.txtcomp1a.Name = "txtcomp1a"
        Me.txtcomp1a.Size = New System.Drawing.Size(51, 20)
        Me.txtcomp1a.TabIndex = 0
        '
        'frameComp2
        '
        Me.frameComp2.Controls.Add(Me.lblHighPressureComp2)
        Me.frameComp2.Controls.Add(Me.lblVolEffHighPressure2)
        Me.frameComp2.Controls.Add(Me.txtlVolEffHighPressure2)
        Me.frameComp2.Controls.Add(Me.lblIsEffHighPressure2)
        Me.frameComp2.Controls.Add(Me.lblFractionHPComp2)
        Me.frameComp2.Controls.Add(Me.txtElecEffHighPressure2)
        Me.frameComp2.Controls.Add(Me.lblElecEffHighPressure2)
        Me.frameComp2.Controls.Add(Me.Label17)
        Me.frameComp2.Controls.Add(Me.TexblIsEffHighPressure2)
        Me.frameComp2.Controls.Add(Me.lblLowPressureComp2)
        Me.frameComp2.Controls.Add(Me.lblVolEffLowPressure2)
        Me.frameComp2.Controls.Add(Me.txtlVolEffLowPressure2)
        Me.frameComp2.Controls.Add(Me.lblIsEffLowPressure2)
        Me.frameComp2.Controls.Add(Me.lblFractionLPComp2)
        Me.frameComp2.Controls.Add(Me.txtElecEffLowPressure2)
        Me.frameComp2.Controls.Add(Me.lblElecEffLowPressure2)
        Me.frameComp2.Controls.Add(Me.Label13)
        Me.frameComp2.Controls.Add(Me.TexblIsEffLowPressure2)
        Me.frameComp2.Location = New System.Drawing.Point(518, 7)
        Me.frameComp2.Name = "frameComp2"
        Me.frameComp2.Size = New System.Drawing.Size(242, 250)
        Me.frameComp2.TabIndex = 5
        Me.frameComp2.TabStop = False
        Me.frameComp2.Text = "Compressor"
        '
        'lblHighPressureComp2
        '
        Me.lblHighPressureComp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHighPressureComp2.AutoSize = True
        Me.lblHighPressureComp2.Location = New System.Drawing.Point(6, 143)
        Me.lblHighPressureComp2.Name = "lblHighPressureComp2"
        Me.lblHighPressureComp2.Size = New System.Drawing.Size(103, 13)
        Me.lblHighPressureComp2.TabIndex = 30
        Me.lblHighPressureComp2.Text = "High-Pressure Comp"
        '
        'lblVolEffHighPressure2
        '
        Me.lblVolEffHighPressure2.AutoSize = True
        Me.lblVolEffHighPressure2.Location = New System.Drawing.Point(8, 194)
        Me.lblVolEffHighPressure2.Name = "lblVolEffHighPressure2"
        Me.lblVolEffHighPressure2.Size = New System.Drawing.Size(108, 13)
        Me.lblVolEffHighPressure2.TabIndex = 29
        Me.lblVolEffHighPressure2.Text = "Volumetric Efficiency:"
        '
        'txtlVolEffHighPressure2
        '
        Me.txtlVolEffHighPressure2.Location = New System.Drawing.Point(183, 191)
        Me.txtlVolEffHighPressure2.Name = "txtlVolEffHighPressure2"
        Me.txtlVolEffHighPressure2.Size = New System.Drawing.Size(51, 20)
        Me.txtlVolEffHighPressure2.TabIndex = 4
        '
        'lblIsEffHighPressure2
        '
        Me.lblIsEffHighPressure2.AutoSize = True
        Me.lblIsEffHighPressure2.Location = New System.Drawing.Point(8, 168)
        Me.lblIsEffHighPressure2.Name = "lblIsEffHighPressure2"
        Me.lblIsEffHighPressure2.Size = New System.Drawing.Size(105, 13)
        Me.lblIsEffHighPressure2.TabIndex = 27
        Me.lblIsEffHighPressure2.Text = "Isentropic Efficiency:"
        '
        'lblFractionHPComp2
        '
        Me.lblFractionHPComp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFractionHPComp2.Location = New System.Drawing.Point(181, 143)
        Me.lblFractionHPComp2.Name = "lblFractionHPComp2"
        Me.lblFractionHPComp2.Size = New System.Drawing.Size(56, 18)
        Me.lblFractionHPComp2.TabIndex = 26
        Me.lblFractionHPComp2.Text = "(Fractions)"
        '
        'txtElecEffHighPressure2
        '
        Me.txtElecEffHighPressure2.Location = New System.Drawing.Point(183, 217)
        Me.txtElecEffHighPressure2.Name = "txtElecEffHighPressure2"
        Me.txtElecEffHighPressure2.Size = New System.Drawing.Size(51, 20)
        Me.txtElecEffHighPressure2.TabIndex = 5
        '
        'lblElecEffHighPressure2
        '
        Me.lblElecEffHighPressure2.AutoSize = True
        Me.lblElecEffHighPressure2.Location = New System.Drawing.Point(6, 220)
        Me.lblElecEffHighPressure2.Name = "lblElecEffHighPressure2"
        Me.lblElecEffHighPressure2.Size = New System.Drawing.Size(124, 13)
        Me.lblElecEffHighPressure2.TabIndex = 24
        Me.lblElecEffHighPressure2.Text = "Electric Motor Efficiency:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(196, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 13)
        Me.Label17.TabIndex = 23
        '
        'TexblIsEffHighPressure2
        '
        Me.TexblIsEffHighPressure2.Location = New System.Drawing.Point(183, 164)
        Me.TexblIsEffHighPressure2.Name = "TexblIsEffHighPressure2"
        Me.TexblIsEffHighPressure2.Size = New System.Drawing.Size(51, 20)
        Me.TexblIsEffHighPressure2.TabIndex = 3
        '
        'lblLowPressureComp2
        '
        Me.lblLowPressureComp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLowPressureComp2.Location = New System.Drawing.Point(6, 20)
        Me.lblLowPressureComp2.Name = "lblLowPressureComp2"
        Me.lblLowPressureComp2.Size = New System.Drawing.Size(101, 13)
        Me.lblLowPressureComp2.TabIndex = 19
        Me.lblLowPressureComp2.Text = "Low-Pressure Comp"
        '
        'lblVolEffLowPressure2
        '
        Me.lblVolEffLowPressure2.AutoSize = True
        Me.lblVolEffLowPressure2.Location = New System.Drawing.Point(8, 71)
        Me.lblVolEffLowPressure2.Name = "lblVolEffLowPressure2"
        Me.lblVolEffLowPressure2.Size = New System.Drawing.Size(108, 13)
        Me.lblVolEffLowPressure2.TabIndex = 18
        Me.lblVolEffLowPressure2.Text = "Volumetric Efficiency:"
        '
        'txtlVolEffLowPressure2
        '
        Me.txtlVolEffLowPressure2.Location = New System.Drawing.Point(183, 68)
        Me.txtlVolEffLowPressure2.Name = "txtlVolEffLowPressure2"
        Me.txtlVolEffLowPressure2.Size = New System.Drawing.Size(51, 20)
        Me.txtlVolEffLowPressure2.TabIndex = 1
        '
        'lblIsEffLowPressure2
        '
        Me.lblIsEffLowPressure2.AutoSize = True
        Me.lblIsEffLowPressure2.Location = New System.Drawing.Point(8, 44)
        Me.lblIsEffLowPressure2.Name = "lblIsEffLowPressure2"
        Me.lblIsEffLowPressure2.Size = New System.Drawing.Size(105, 13)
        Me.lblIsEffLowPressure2.TabIndex = 16
        Me.lblIsEffLowPressure2.Text = "Isentropic Efficiency:"
        '
        'lblFractionLPComp2
        '
        Me.lblFractionLPComp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFractionLPComp2.Location = New System.Drawing.Point(181, 20)
        Me.lblFractionLPComp2.Name = "lblFractionLPComp2"
        Me.lblFractionLPComp2.Size = New System.Drawing.Size(56, 18)
        Me.lblFractionLPComp2.TabIndex = 13
        Me.lblFractionLPComp2.Text = "(Fractions)"
        '
        'txtElecEffLowPressure2
        '
        Me.txtElecEffLowPressure2.Location = New System.Drawing.Point(183, 94)
        Me.txtElecEffLowPressure2.Name = "txtElecEffLowPressure2"
        Me.txtElecEffLowPressure2.Size = New System.Drawing.Size(51, 20)
        Me.txtElecEffLowPressure2.TabIndex = 2
        '
        'lblElecEffLowPressure2
        '
        Me.lblElecEffLowPressure2.AutoSize = True
        Me.lblElecEffLowPressure2.Location = New System.Drawing.Point(6, 97)
        Me.lblElecEffLowPressure2.Name = "lblElecEffLowPressure2"
        Me.lblElecEffLowPressure2.Size = New System.Drawing.Size(124, 13)
        Me.lblElecEffLowPressure2.TabIndex = 11
        Me.lblElecEffLowPressure2.Text = "Electric Motor Efficiency:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(196, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 13)
        Me.Label13.TabIndex = 10
        '
        'TexblIsEffLowPressure2
        '
        Me.TexblIsEffLowPressure2.Location = New System.Drawing.Point(183, 41)
        Me.TexblIsEffLowPressure2.Name = "TexblIsEffLowPressure2"
        Me.TexblIsEffLowPressure2.Size = New System.Drawing.Size(51, 20)
        Me.TexblIsEffLowPressure2.TabIndex = 0
        '
        'frameComp1
        '
        Me.frameComp1.Controls.Add(Me.cmdcomp1)
        Me.frameComp1.Controls.Add(Me.txtIsEff2Stage1)
        Me.frameComp1.Controls.Add(Me.lblIsEff2Stage1)
        Me.frameComp1.Controls.Add(Me.Label16)
        Me.frameComp1.Controls.Add(Me.lblVolEff1)
        Me.frameComp1.Controls.Add(Me.txtVolEff1)
        Me.frameComp1.Controls.Add(Me.lblIsEff1)
        Me.frameComp1.Controls.Add(Me.Label19)
        Me.frameComp1.Controls.Add(Me.txtElEff1)
        Me.frameComp1.Controls.Add(Me.lblElEff1)
        Me.frameComp1.Controls.Add(Me.Label21)
        Me.frameComp1.Controls.Add(Me.txtIsEff1)
        Me.frameComp1.Location = New System.Drawing.Point(519, 7)
        Me.frameComp1.Name = "frameComp1"
        Me.frameComp1.Size = New System.Drawing.Size(242, 202)
        Me.frameComp1.TabIndex = 4
        Me.frameComp1.TabStop = False
        Me.frameComp1.Text = "Compressor"
        '
        'cmdcomp1
        '
        Me.cmdcomp1.Location = New System.Drawing.Point(24, 146)
        Me.cmdcomp1.Name = "cmdcomp1"
        Me.cmdcomp1.Size = New System.Drawing.Size(193, 43)
        Me.cmdcomp1.TabIndex = 4
        Me.cmdcomp1.Text = "Assign 2nd Stage Isentropic Efficiency Independently of 1st Stage"
        Me.cmdcomp1.UseVisualStyleBackColor = True
        '
        'txtIsEff2Stage1
        '
        Me.txtIsEff2Stage1.Location = New System.Drawing.Point(183, 122)
        Me.txtIsEff2Stage1.Name = "txtIsEff2Stage1"
        Me.txtIsEff2Stage1.Size = New System.Drawing.Size(51, 20)
        Me.txtIsEff2Stage1.TabIndex = 3
        '
        'lblIsEff2Stage1
        '
        Me.lblIsEff2Stage1.AutoSize = True
        Me.lblIsEff2Stage1.Location = New System.Drawing.Point(8, 125)
        Me.lblIsEff2Stage1.Name = "lblIsEff2Stage1"
        Me.lblIsEff2Stage1.Size = New System.Drawing.Size(96, 13)
        Me.lblIsEff2Stage1.TabIndex = 20
        Me.lblIsEff2Stage1.Text = "2nd stage Isen Eff:"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(33, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Low-Pressure Comp"
        '
        'lblVolEff1
        '
        Me.lblVolEff1.AutoSize = True
        Me.lblVolEff1.Location = New System.Drawing.Point(8, 71)
        Me.lblVolEff1.Name = "lblVolEff1"
        Me.lblVolEff1.Size = New System.Drawing.Size(89, 13)
        Me.lblVolEff1.TabIndex = 18
        Me.lblVolEff1.Text = "1st Stage Vol Eff:"
        '
        'txtVolEff1
        '
        Me.txtVolEff1.Location = New System.Drawing.Point(183, 68)
        Me.txtVolEff1.Name = "txtVolEff1"
        Me.txtVolEff1.Size = New System.Drawing.Size(51, 20)
        Me.txtVolEff1.TabIndex = 1
        '
        'lblIsEff1
        '
        Me.lblIsEff1.AutoSize = True
        Me.lblIsEff1.Location = New System.Drawing.Point(8, 45)
        Me.lblIsEff1.Name = "lblIsEff1"
        Me.lblIsEff1.Size = New System.Drawing.Size(94, 13)
        Me.lblIsEff1.TabIndex = 16
        Me.lblIsEff1.Text = "1st Stage Isen Eff:"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.Location = New System.Drawing.Point(181, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 18)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "(Fractions)"
        '
        'txtElEff1
        '
        Me.txtElEff1.Location = New System.Drawing.Point(183, 94)
        Me.txtElEff1.Name = "txtElEff1"
        Me.txtElEff1.Size = New System.Drawing.Size(51, 20)
        Me.txtElEff1.TabIndex = 2
        '
        'lblElEff1
        '
        Me.lblElEff1.AutoSize = True
        Me.lblElEff1.Location = New System.Drawing.Point(6, 97)
        Me.lblElEff1.Name = "lblElEff1"
        Me.lblElEff1.Size = New System.Drawing.Size(177, 13)
        Me.lblElEff1.TabIndex = 11
        Me.lblElEff1.Text = "1st Stage Elec Motor Eff: Efficiency:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(196, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(0, 13)
        Me.Label21.TabIndex = 10
        '
        'txtIsEff1
        '
        Me.txtIsEff1.Location = New System.Drawing.Point(183, 41)
        Me.txtIsEff1.Name = "txtIsEff1"
        Me.txtIsEff1.Size = New System.Drawing.Size(51, 20)
        Me.txtIsEff1.TabIndex = 0
        '
        'frmAuxiliaryPower
        '
        Me.frmAuxiliaryPower.Controls.Add(Me.UnitInddorFan)
        Me.frmAuxiliaryPower.Controls.Add(Me.TxtIndoorFan)
        Me.frmAuxiliaryPower.Controls.Add(Me.lblPowerForControls)
        Me.frmAuxiliaryPower.Controls.Add(Me.UnitPowerForControls)
        Me.frmAuxiliaryPower.Controls.Add(Me.lblOutdoorFan)
        Me.frmAuxiliaryPower.Controls.Add(Me.lblIndoorFan)
        Me.frmAuxiliaryPower.Controls.Add(Me.UnitOutdoorFan)
        Me.frmAuxiliaryPower.Controls.Add(Me.TexPowerForControls)
        Me.frmAuxiliaryPower.Controls.Add(Me.Label11)
        Me.frmAuxiliaryPower.Controls.Add(Me.TxtOutdoorFan)
        Me.frmAuxiliaryPower.Location = New System.Drawing.Point(772, 189)
        Me.frmAuxiliaryPower.Name = "frmAuxiliaryPower"
        Me.frmAuxiliaryPower.Size = New System.Drawing.Size(237, 98)
        Me.frmAuxiliaryPower.TabIndex = 9
        Me.frmAuxiliaryPower.TabStop = False
        Me.frmAuxiliaryPower.Text = "Auxiliary Power"
        '
        'UnitInddorFan
        '
        Me.UnitInddorFan.AutoSize = True
        Me.UnitInddorFan.Location = New System.Drawing.Point(196, 21)
        Me.UnitInddorFan.Name = "UnitInddorFan"
        Me.UnitInddorFan.Size = New System.Drawing.Size(24, 13)
        Me.UnitInddorFan.TabIndex = 27
        Me.UnitInddorFan.Text = "kW"
        '
        'TxtIndoorFan
        '
        Me.TxtIndoorFan.Location = New System.Drawing.Point(121, 18)
        Me.TxtIndoorFan.Name = "TxtIndoorFan"
        Me.TxtIndoorFan.Size = New System.Drawing.Size(69, 20)
        Me.TxtIndoorFan.TabIndex = 0
        '
        'lblPowerForControls
        '
        Me.lblPowerForControls.AutoSize = True
        Me.lblPowerForControls.Location = New System.Drawing.Point(8, 70)
        Me.lblPowerForControls.Name = "lblPowerForControls"
        Me.lblPowerForControls.Size = New System.Drawing.Size(96, 13)
        Me.lblPowerForControls.TabIndex = 25
        Me.lblPowerForControls.Text = "Power for Controls:"
        '
        'UnitPowerForControls
        '
        Me.UnitPowerForControls.AutoSize = True
        Me.UnitPowerForControls.Location = New System.Drawing.Point(196, 70)
        Me.UnitPowerForControls.Name = "UnitPowerForControls"
        Me.UnitPowerForControls.Size = New System.Drawing.Size(24, 13)
        Me.UnitPowerForControls.TabIndex = 24
        Me.UnitPowerForControls.Text = "kW"
        '
        'lblOutdoorFan
        '
        Me.lblOutdoorFan.AutoSize = True
        Me.lblOutdoorFan.Location = New System.Drawing.Point(8, 47)
        Me.lblOutdoorFan.Name = "lblOutdoorFan"
        Me.lblOutdoorFan.Size = New System.Drawing.Size(69, 13)
        Me.lblOutdoorFan.TabIndex = 23
        Me.lblOutdoorFan.Text = "Outdoor Fan:"
        '
        'lblIndoorFan
        '
        Me.lblIndoorFan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIndoorFan.Location = New System.Drawing.Point(8, 21)
        Me.lblIndoorFan.Name = "lblIndoorFan"
        Me.lblIndoorFan.Size = New System.Drawing.Size(74, 18)
        Me.lblIndoorFan.TabIndex = 22
        Me.lblIndoorFan.Text = "Indoor Fan:"
        '
        'UnitOutdoorFan
        '
        Me.UnitOutdoorFan.AutoSize = True
        Me.UnitOutdoorFan.Location = New System.Drawing.Point(196, 47)
        Me.UnitOutdoorFan.Name = "UnitOutdoorFan"
        Me.UnitOutdoorFan.Size = New System.Drawing.Size(24, 13)
        Me.UnitOutdoorFan.TabIndex = 18
        Me.UnitOutdoorFan.Text = "kW"
        '
        'TexPowerForControls
        '
        Me.TexPowerForControls.Location = New System.Drawing.Point(121, 67)
        Me.TexPowerForControls.Name = "TexPowerForControls"
        Me.TexPowerForControls.Size = New System.Drawing.Size(69, 20)
        Me.TexPowerForControls.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(196, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 13)
        Me.Label11.TabIndex = 10
        '
        'TxtOutdoorFan
        '
        Me.TxtOutdoorFan.Location = New System.Drawing.Point(121, 44)
        Me.TxtOutdoorFan.Name = "TxtOutdoorFan"
        Me.TxtOutdoorFan.Size = New System.Drawing.Size(69, 20)
        Me.TxtOutdoorFan.TabIndex = 1
        '
        'fraVaporLine
        '
        Me.fraVaporLine.Controls.Add(Me.lblDischarge)
        Me.fraVaporLine.Controls.Add(Me.UnitDischargelineDt)
        Me.fraVaporLine.Controls.Add(Me.lblSuction)
        Me.fraVaporLine.Controls.Add(Me.lblDewPointDt)
        Me.fraVaporLine.Controls.Add(Me.UnitSuctionlineDt)
        Me.fraVaporLine.Controls.Add(Me.TxtDischargeLineDt)
        Me.fraVaporLine.Controls.Add(Me.Label3)
        Me.fraVaporLine.Controls.Add(Me.TxtSuctionLineDt)
        Me.fraVaporLine.Location = New System.Drawing.Point(772, 83)
        Me.fraVaporLine.Name = "fraVaporLine"
        Me.fraVaporLine.Size = New System.Drawing.Size(237, 98)
        Me.fraVaporLine.TabIndex = 8
        Me.fraVaporLine.TabStop = False
        Me.fraVaporLine.Text = "Vapor Lines Pressure Drop"
        '
        'lblDischarge
        '
        Me.lblDischarge.AutoSize = True
        Me.lblDischarge.Location = New System.Drawing.Point(8, 70)
        Me.lblDischarge.Name = "lblDischarge"
        Me.lblDischarge.Size = New System.Drawing.Size(81, 13)
        Me.lblDischarge.TabIndex = 25
        Me.lblDischarge.Text = "Discharge Line:"
        '
        'UnitDischargelineDt
        '
        Me.UnitDischargelineDt.AutoSize = True
        Me.UnitDischargelineDt.Location = New System.Drawing.Point(196, 70)
        Me.UnitDischargelineDt.Name = "UnitDischargelineDt"
        Me.UnitDischargelineDt.Size = New System.Drawing.Size(18, 13)
        Me.UnitDischargelineDt.TabIndex = 24
        Me.UnitDischargelineDt.Text = "°C"
        '
        'lblSuction
        '
        Me.lblSuction.AutoSize = True
        Me.lblSuction.Location = New System.Drawing.Point(8, 47)
        Me.lblSuction.Name = "lblSuction"
        Me.lblSuction.Size = New System.Drawing.Size(69, 13)
        Me.lblSuction.TabIndex = 23
        Me.lblSuction.Text = "Suction Line:"
        '
        'lblDewPointDt
        '
        Me.lblDewPointDt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDewPointDt.Location = New System.Drawing.Point(20, 21)
        Me.lblDewPointDt.Name = "lblDewPointDt"
        Me.lblDewPointDt.Size = New System.Drawing.Size(170, 18)
        Me.lblDewPointDt.TabIndex = 22
        Me.lblDewPointDt.Text = "(Dew Point Temperature Drop)"
        Me.lblDewPointDt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UnitSuctionlineDt
        '
        Me.UnitSuctionlineDt.AutoSize = True
        Me.UnitSuctionlineDt.Location = New System.Drawing.Point(196, 47)
        Me.UnitSuctionlineDt.Name = "UnitSuctionlineDt"
        Me.UnitSuctionlineDt.Size = New System.Drawing.Size(18, 13)
        Me.UnitSuctionlineDt.TabIndex = 18
        Me.UnitSuctionlineDt.Text = "°C"
        '
        'TxtDischargeLineDt
        '
        Me.TxtDischargeLineDt.Location = New System.Drawing.Point(121, 67)
        Me.TxtDischargeLineDt.Name = "TxtDischargeLineDt"
        Me.TxtDischargeLineDt.Size = New System.Drawing.Size(69, 20)
        Me.TxtDischargeLineDt.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(196, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 10
        '
        'TxtSuctionLineDt
        '
        Me.TxtSuctionLineDt.Location = New System.Drawing.Point(121, 44)
        Me.TxtSuctionLineDt.Name = "TxtSuctionLineDt"
        Me.TxtSuctionLineDt.Size = New System.Drawing.Size(69, 20)
        Me.TxtSuctionLineDt.TabIndex = 0
        '
        'FrameElecMotorComp1
        '
        Me.FrameElecMotorComp1.Controls.Add(Me.optElecMotor_2)
        Me.FrameElecMotorComp1.Controls.Add(Me.optElecMotor_1)
        Me.FrameElecMotorComp1.Controls.Add(Me.optElecMotor_0)
        Me.FrameElecMotorComp1.Controls.Add(Me.Label5)
        Me.FrameElecMotorComp1.Location = New System.Drawing.Point(771, 291)
        Me.FrameElecMotorComp1.Name = "FrameElecMotorComp1"
        Me.FrameElecMotorComp1.Size = New System.Drawing.Size(237, 90)
        Me.FrameElecMotorComp1.TabIndex = 10
        Me.FrameElecMotorComp1.TabStop = False
        Me.FrameElecMotorComp1.Text = "Electric Motor Waste Heat"
        Me.FrameElecMotorComp1.Visible = False
        '
        'optElecMotor_2
        '
        Me.optElecMotor_2.AutoSize = True
        Me.optElecMotor_2.Location = New System.Drawing.Point(11, 66)
        Me.optElecMotor_2.Name = "optElecMotor_2"
        Me.optElecMotor_2.Size = New System.Drawing.Size(167, 17)
        Me.optElecMotor_2.TabIndex = 2
        Me.optElecMotor_2.TabStop = True
        Me.optElecMotor_2.Text = "Allocate as a Condenser Load"
        Me.optElecMotor_2.UseVisualStyleBackColor = True
        '
        'optElecMotor_1
        '
        Me.optElecMotor_1.AutoSize = True
        Me.optElecMotor_1.Location = New System.Drawing.Point(11, 43)
        Me.optElecMotor_1.Name = "optElecMotor_1"
        Me.optElecMotor_1.Size = New System.Drawing.Size(174, 17)
        Me.optElecMotor_1.TabIndex = 1
        Me.optElecMotor_1.TabStop = True
        Me.optElecMotor_1.Text = "Allocate as an Evaporator Load"
        Me.optElecMotor_1.UseVisualStyleBackColor = True
        '
        'optElecMotor_0
        '
        Me.optElecMotor_0.AutoSize = True
        Me.optElecMotor_0.Location = New System.Drawing.Point(11, 19)
        Me.optElecMotor_0.Name = "optElecMotor_0"
        Me.optElecMotor_0.Size = New System.Drawing.Size(136, 17)
        Me.optElecMotor_0.TabIndex = 0
        Me.optElecMotor_0.TabStop = True
        Me.optElecMotor_0.Text = "Allocate to Suction Gas"
        Me.optElecMotor_0.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(196, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 10
        '
        'fraSystemCooling1
        '
        Me.fraSystemCooling1.Controls.Add(Me.lblCoolingCapacity)
        Me.fraSystemCooling1.Controls.Add(Me.lblCoolUnit)
        Me.fraSystemCooling1.Controls.Add(Me.Label7)
        Me.fraSystemCooling1.Controls.Add(Me.txtCoolCap)
        Me.fraSystemCooling1.Location = New System.Drawing.Point(771, 8)
        Me.fraSystemCooling1.Name = "fraSystemCooling1"
        Me.fraSystemCooling1.Size = New System.Drawing.Size(237, 49)
        Me.fraSystemCooling1.TabIndex = 7
        Me.fraSystemCooling1.TabStop = False
        Me.fraSystemCooling1.Text = "System Cooling"
        '
        'lblCoolingCapacity
        '
        Me.lblCoolingCapacity.AutoSize = True
        Me.lblCoolingCapacity.Location = New System.Drawing.Point(8, 21)
        Me.lblCoolingCapacity.Name = "lblCoolingCapacity"
        Me.lblCoolingCapacity.Size = New System.Drawing.Size(89, 13)
        Me.lblCoolingCapacity.TabIndex = 26
        Me.lblCoolingCapacity.Text = "Cooling Capacity:"
        '
        'lblCoolUnit
        '
        Me.lblCoolUnit.AutoSize = True
        Me.lblCoolUnit.Location = New System.Drawing.Point(196, 21)
        Me.lblCoolUnit.Name = "lblCoolUnit"
        Me.lblCoolUnit.Size = New System.Drawing.Size(24, 13)
        Me.lblCoolUnit.TabIndex = 18
        Me.lblCoolUnit.Text = "kW"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(196, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 13)
        Me.Label7.TabIndex = 10
        '
        'txtCoolCap
        '
        Me.txtCoolCap.Location = New System.Drawing.Point(121, 18)
        Me.txtCoolCap.Name = "txtCoolCap"
        Me.txtCoolCap.Size = New System.Drawing.Size(69, 20)
        Me.txtCoolCap.TabIndex = 1
        '
        'ButGasCoolerSwitchToCond
        '
        Me.ButGasCoolerSwitchToCond.Location = New System.Drawing.Point(909, 14)
        Me.ButGasCoolerSwitchToCond.Name = "ButGasCoolerSwitchToCond"
        Me.ButGasCoolerSwitchToCond.Size = New System.Drawing.Size(96, 23)
        Me.ButGasCoolerSwitchToCond.TabIndex = 7
        Me.ButGasCoolerSwitchToCond.Text = "Swich to Condenser"
        Me.ButGasCoolerSwitchToCond.UseVisualStyleBackColor = True
        Me.ButGasCoolerSwitchToCond.Visible = False
        '
        'lblSelRefOutTabel
        '
        Me.lblSelRefOutTabel.AutoSize = True
        Me.lblSelRefOutTabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelRefOutTabel.Location = New System.Drawing.Point(12, 9)
        Me.lblSelRefOutTabel.Name = "lblSelRefOutTabel"
        Me.lblSelRefOutTabel.Size = New System.Drawing.Size(123, 13)
        Me.lblSelRefOutTabel.TabIndex = 4
        Me.lblSelRefOutTabel.Text = "Selected refrigerant:"
        '
        'lblRefNameOutTab
        '
        Me.lblRefNameOutTab.AutoSize = True
        Me.lblRefNameOutTab.BackColor = System.Drawing.Color.Transparent
        Me.lblRefNameOutTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefNameOutTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefNameOutTab.Location = New System.Drawing.Point(141, 9)
        Me.lblRefNameOutTab.Name = "lblRefNameOutTab"
        Me.lblRefNameOutTab.Size = New System.Drawing.Size(0, 13)
        Me.lblRefNameOutTab.TabIndex = 14
        Me.lblRefNameOutTab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolTip_UADp
        '
        Me.ToolTip_UADp.AutoPopDelay = 5000
        Me.ToolTip_UADp.InitialDelay = 200
        Me.ToolTip_UADp.ReshowDelay = 100
        '
        'frmInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 748)
        Me.Controls.Add(Me.lblRefNameOutTab)
        Me.Controls.Add(Me.lblSelRefOutTabel)
        Me.Controls.Add(Me.ButGasCoolerSwitchToCond)
        Me.Controls.Add(Me.tabMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " "
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.fraChangeRefrigerant.ResumeLayout(False)
        Me.fraChangeRefrigerantCompMap.ResumeLayout(False)
        Me.fraChangeRefrigerantCompMap.PerformLayout()
        Me.frameRefrig.ResumeLayout(False)
        Me.frameRefrig.PerformLayout()
        Me.frmComponents.ResumeLayout(False)
        CType(Me.GridComposition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.frmDiagram.ResumeLayout(False)
        CType(Me.imgDiagram_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.frmCycletype.ResumeLayout(False)
        Me.frmCycletype.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.frameComp0.ResumeLayout(False)
        Me.frameComp0.PerformLayout()
        Me.ReferenceOutpusGRP.ResumeLayout(False)
        Me.ReferenceOutpusGRP.PerformLayout()
        Me.HeatExchangersGRP.ResumeLayout(False)
        Me.HeatExchangersGRP.PerformLayout()
        Me.HeatTransferAreaGRP.ResumeLayout(False)
        Me.HeatTransferAreaGRP.PerformLayout()
        Me.frameCond.ResumeLayout(False)
        Me.frameCond.PerformLayout()
        Me.OptimizeCondPanel.ResumeLayout(False)
        Me.OptimizeCondPanel.PerformLayout()
        Me.TubeTypeCondPanel.ResumeLayout(False)
        Me.TubeTypeCondPanel.PerformLayout()
        Me.TypeOfCondPanel.ResumeLayout(False)
        Me.TypeOfCondPanel.PerformLayout()
        Me.frameEvap.ResumeLayout(False)
        Me.frameEvap.PerformLayout()
        Me.OptimizeEvapPanel.ResumeLayout(False)
        Me.OptimizeEvapPanel.PerformLayout()
        Me.TubeTypeEvapPanel.ResumeLayout(False)
        Me.TubeTypeEvapPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frameUAAndPressureDrop.ResumeLayout(False)
        Me.frameUAAndPressureDrop.PerformLayout()
        Me.FameLMTDUAPanel.ResumeLayout(False)
        Me.FameLMTDUAPanel.PerformLayout()
        Me.frameGasCooler.ResumeLayout(False)
        Me.frameGasCooler.PerformLayout()
        Me.fraSystemCooling2.ResumeLayout(False)
        Me.fraSystemCooling2.PerformLayout()
        Me.frameComp3.ResumeLayout(False)
        Me.frameComp3.PerformLayout()
        Me.frameComp2.ResumeLayout(False)
        Me.frameComp2.PerformLayout()
        Me.frameComp1.ResumeLayout(False)
        Me.frameComp1.PerformLayout()
        Me.frmAuxiliaryPower.ResumeLayout(False)
        Me.frmAuxiliaryPower.PerformLayout()
        Me.fraVaporLine.ResumeLayout(False)
        Me.fraVaporLine.PerformLayout()
        Me.FrameElecMotorComp1.ResumeLayout(False)
        Me.FrameElecMotorComp1.PerformLayout()
        Me.fraSystemCooling1.ResumeLayout(False)
        Me.fraSystemCooling1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
