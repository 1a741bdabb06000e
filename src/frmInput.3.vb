Imports System.Math

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FlagPrimoGiro stays True while controls and unit tables are set up, and is cleared before
    ''' the starting options are checked, so the CheckedChanged handlers fired by those later
    ''' assignments run with it False.
    ''' </summary>
    Private Sub frmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set a variable to determine if any changes are being made when this subroutine executes
        FlagPrimoGiro = True

        'set flag variable designating how the cooling system is specified
        FlagSystemCoolingPosition = False

        'management of all the combo-boxes interacting with the compressors
        CompressorControlsManagement()
        SetUnitLabels()

        'populate the data for combo in the frames related to the compressor
        PopulateCompressorCombo()

        'setting up the string formatting for units and the design 
        'dataset associated with units conversions
        SetUnitsStringFormat()
        BuildTheDSForUnits()
        SetTextBoxes_Unit()
        SetNameTextDP()

        'set a variable to determine if any changes are being made when this subroutine executes
        FlagPrimoGiro = False

        'Reference to simulate calculations turned off
        FlagReferenceToSimulate = False

        'declare the starting options
        _optSimulate_0.Checked = True

        'set up the total heat exchande area option
        optLMTD.Checked = True

        'as soon as is loaded set the efficiency as not modified
        flagLastReferenceEff = flagLastReferenceEffFunc()

    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, the current fluid, labels and grid are left as they were and the
    ''' form is only re-enabled.
    ''' </summary>
    Private Sub cmdPureFluid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPureFluid.Click

        'disbale form until the conclusion of procedure
        Me.Enabled() = False

        'new local instance of the form
        Dim pureForm As New FormPure()

        'check if coming from a pure fluid
        'in case that is the situations brings in all the info on the current fluid
        If TypeRefrigerant = 0 Then
            ' The previous selection is passed in only when the current fluid is pure
            ' (TypeRefrigerant 0). A mixture's index means nothing in the pure list, so the dialog
            ' starts at 0 instead.
            pureForm.SelectedFluiIndex = SelectedFluiIndex
            ' Array.Copy throws if the dialog's SelectedFluidName array is shorter than the
            ' current one.
            Array.Copy(SelectedFluidName, pureForm.SelectedFluidName, SelectedFluidName.Length)
        Else
            pureForm.SelectedFluiIndex = 0
        End If

        'run the form to capture the desired info
        pureForm.ShowDialog()

        'check if push OK to bhing in the properties
        If pureForm.PushOk Then

            'set the properties of the pure fluid
            PureFluidFeatureLocalIstance.SetProperties(pureForm.FluidFeature)

            'set the toggle that indicate that the fluid used is pure
            TypeRefrigerant = 0

            'exchange name of fluid on the OpenCycle form and Coil Data form
            REfNameLBL.Text = pureForm.FluidFeature.fluid
            lblRefNameOutTab.Text = pureForm.FluidFeature.fluid

            SelectedFluiIndex = pureForm.SelectedFluiIndex
            ' Arrays are reference types, so this shares the dialog's array rather than copying
            ' it.
            SelectedFluidName = pureForm.SelectedFluidName

            'sets the temperature and preesure units for critical point
            SetCritT_PUnit()

            'set the datasource of the grid 
            GridComposition.DataSource = FormPure.CrateTBPerSummaryinFormInput(pureForm.FluidFeature).Copy()

            'set the height of the data grid box
            SetGridCompositionHeigh()

            ' The intercooling cycle is allowed only with a pure fluid, so choosing one re-enables
            ' it.
            optCycleType_2.Enabled = True

        End If

        pureForm.Dispose()

        'enable the form when finished showing
        Me.Enabled() = True

    End Sub

    ''' <summary>
    ''' A blend is refused while the intercooling cycle is selected, and the dialog is never opened.
    ''' </summary>
    Private Sub cmdPredefinedMixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPredefinedMixture.Click
        'first check hat no intercooler is being used
        If optCycleType_2.Checked Then
            MsgBox("The intercooling cycle cannot be used with a blend.  Either change the cycle or use a single-compound fluid.")
            Exit Sub
        End If

        'disbale form until the conclusion of procedure
        Me.Enabled() = False

        'new local instance of the form
        Dim predefinedForm As New FormPredefined()

        ''check if coming from a mixture
        ''in case that is the situations brings in all the info on the current fluid
        If TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            ' TypeRefrigerant 1 (predefined) and 2 (new mixture) both count as a mixture here, so
            ' either one's selection is passed to the predefined dialog.
            predefinedForm.SelectedFluiIndex = SelectedFluiIndex
            Array.Copy(SelectedFluidName, predefinedForm.SelectedFluidName, SelectedFluidName.Length)
        Else
            predefinedForm.SelectedFluiIndex = 0
        End If

        ''run the form to capture the desired info
        predefinedForm.ShowDialog()

        ''check if push OK to bhing in the properties
        If predefinedForm.PushOk Then

            'set the toggle that indicate that the fluid used is predefined mixture
            TypeRefrigerant = 1

            'update the values in the routine
            MixtureFeatureLocalIstance.SetProperties(TypeRefrigerant,
                                                     predefinedForm.MixtureComponents,
                                                     predefinedForm.MixtureFeature)


            REfNameLBL.Text = predefinedForm.MixtureFeature.fluid
            lblRefNameOutTab.Text = predefinedForm.MixtureFeature.fluid

            SelectedFluiIndex = predefinedForm.SelectedFluiIndex
            SelectedFluidName = predefinedForm.SelectedFluidName

            'sets the temperature and preesure units for critical point
            SetCritT_PUnit()

            'set the datasource of the grid 
            GridComposition.DataSource = FormPredefined.CreateTBPerSummaryinFormInput(predefinedForm.MixtureFeature,
                                                                                      predefinedForm.MixtureComponents).Copy()

            'set the height of the data grid box
            SetGridCompositionHeigh()

            ' With a blend loaded the intercooling cycle is disabled, to match the check at the
            ' top of this handler.
            optCycleType_2.Enabled = False

        End If

        predefinedForm.Dispose()

        'enable the form when finished showing
        Me.Enabled() = True


    End Sub

    ''' <summary>
    ''' Unlike the other fluid buttons, the current selection is not passed to this dialog.
    ''' </summary>
    Private Sub cmdDefineNewMixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefineNewMixture.Click
        'first check hat no intercooler is being used
        If optCycleType_2.Checked Then
            MsgBox("The intercooling cycle cannot be used with a blend.  Either change the cycle or use a single-compound fluid.")
            Exit Sub
        End If

        'disbale form until the conclusion of procedure
        Me.Enabled() = False

        'new local instance of the form
        Dim defineForm As New formDefine

        ''run the form to capture the desired info
        defineForm.ShowDialog()

        ''check if push OK to bhing in the properties
        If defineForm.PushOk Then

            'set the toggle that indicate that the fluid used is a new mixture
            TypeRefrigerant = 2

            'update the values in the routine
            MixtureFeatureLocalIstance.SetProperties(TypeRefrigerant,
                                                     defineForm.MixtureComponents,
                                                     defineForm.MixtureFeature)

            REfNameLBL.Text = defineForm.MixtureFeature.fluid
            lblRefNameOutTab.Text = defineForm.MixtureFeature.fluid

            lblRefNameOutTab.Text = defineForm.MixtureFeature.fluid

            SelectedFluiIndex = defineForm.SelectedFluiIndex
            SelectedFluidName = defineForm.SelectedFluidName

            'sets the temperature and preesure units for critical point
            SetCritT_PUnit()

            'set the datasource of the grid 
            GridComposition.DataSource = defineForm.CrateTBPerSummary().Copy()

            'set the height of the data grid box
            SetGridCompositionHeigh()

            ' Same rule as for predefined blends: intercooling stays unavailable while a blend is
            ' in use.
            optCycleType_2.Enabled = False

        End If

        defineForm.Dispose()

        'enable the form when finished showing
        Me.Enabled() = True


    End Sub

    Private Sub SetGridCompositionHeigh()

        ' Sorting is turned off so the rows keep the order in which the summary table was built.
        For j As Integer = 0 To GridComposition.Columns.Count - 1
            GridComposition.Columns.Item(j).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' One extra row height leaves room for the header. For example, 3 rows with a 22 px
        ' template gives 22 × 4 = 88 px.
        GridComposition.Height = GridComposition.RowTemplate.Height * (GridComposition.Rows.Count + 1)

    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking. ChangeSingleStage acts only while
    ''' optCycleType_0 is checked, but the rest of this handler runs on either change.
    ''' </summary>
    Private Sub optCycleType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCycleType_0.CheckedChanged

        ChangeSingleStage()
        opt3EconOptimize_0.Show()
        opt3EconOptimize_1.Show()
        opt3EconOptimize_2.Hide()
        TextIntermediatePressure.Hide()
        lblIntermediatePressure.Hide()
        lblIntermediatePressureUnit.Hide()
        lblIntermediatePressureHighStage.Hide()
        TextIntermediatePressureHighStage.Hide()
        lblUnitIntermediatePressureHighStage.Hide()
        lblIntermediatePressureLowStage.Hide()
        TextIntermediatePressureLowStage.Hide()
        lblUnitIntermediatePressureLowStage.Hide()
        lblUnitMiscEff.Show()
        txtMiscEff.Show()
        lblUnitMiscEff.Hide()
        opt3EconOptimize_0.Text = "Do not include liq-line/suction-line heat exchanger (LLSL-HX)"
        opt3EconOptimize_1.Text = "Effectiveness of LLSL-HX (fraction):"
        CompressorEfficienciesSelected = True

        CompressorControlsManagement()

        ' Single stage is not transcritical, so the condenser frame is shown and the gas cooler
        ' frame is hidden.
        FlagTranscritical = False
        frameCond.Show()
        frameGasCooler.Hide()
        SetElectricWasteFrame()
        frameComp0.Show()
        frameComp1.Hide()
        frameComp2.Hide()
        frameComp3.Hide()
        ' opt3EconOptimize_2 is hidden for this cycle, so this makes sure one of the two visible
        ' LLSL-HX options is selected.
        If Not (opt3EconOptimize_0.Checked) And Not (opt3EconOptimize_1.Checked) Then
            opt3EconOptimize_0.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' With no LLSL-HX the plain diagram is shown and the effectiveness box is disabled. Any other
    ''' choice shows the IHX diagram and enables it. Nothing changes unless the single-stage cycle
    ''' is checked.
    ''' </summary>
    Private Sub ChangeSingleStage()

        If optCycleType_0.Checked And opt3EconOptimize_0.Checked Then
            imgDiagram_0.Image = My.Resources.Single_Stage
            txtMiscEff.Enabled = False
        ElseIf optCycleType_0.Checked And Not opt3EconOptimize_0.Checked Then
            imgDiagram_0.Image = My.Resources.Single_Stage_with_IHX
            txtMiscEff.Enabled = True

        End If

    End Sub

End Class
