' Fills the input form from saved simulation settings, handles the form closing inside its main
' window, and checks a simulation's output arrays before they are shown. ReadControlVariables
' copies the fields of BordConditionsLocalIstance into radio buttons and text boxes. Wherever a
' choice depends on a handler, it sets the option and then calls that handler directly. PostData
' adjusts the arrays it is given in place and rejects drop specifications that the results cannot
' meet. It reports the outcome through FlagControlPostDataOk, FlagMustControlPostDataFalse and
' blnError. FormClosed resets the main window's run controls when the last input form closes.
Imports System.IO.Directory
Imports System.IO
Imports System.Security.Permissions
Imports System.EventArgs
Imports System.Windows.Forms.Form
Imports System.Object
Imports System.Math
Imports System.ComponentModel.CancelEventArgs
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts every saved setting back on screen in a fixed order: refrigerant, cycle type,
    ''' simulation mode, condenser or gas cooler, evaporator, compressor, capacity, line losses and
    ''' waste heat. Later steps depend on controls that earlier handlers have set up, so the order
    ''' matters.
    ''' </summary>
    Friend Sub ReadControlVariables()

        ' Stays True for the whole time the controls are being filled from the saved state. It is
        ' cleared only after the last control has been set.
        FlagRadingASavedFile = True
        With BordConditionsLocalIstance
            TypeRefrigerant = .TypeRefrigerant
            SelectedFluiIndex = .SelectedIndex
            SelectedFluidName = .SelectedFluidName
            ' Only the pure, predefined-mixture and zeotropic-mixture types load a composition.
            ' For any other type, the grid and name labels keep their current contents.
            If .TypeRefrigerant = RefrigerantTypeValues.Pure Then
                PureFluidFeatureLocalIstance.SetProperties(.PureFluidFeatureIstance.FluidFeature)
                ' The grid is bound to a Copy of the summary DataTable, so edits made in the grid
                ' do not reach the table the summary method returned.
                GridComposition.DataSource = FormPure.CrateTBPerSummaryinFormInput((PureFluidFeatureLocalIstance.FluidFeature)).Copy
                REfNameLBL.Text = PureFluidFeatureLocalIstance.FluidFeature.fluid
                lblRefNameOutTab.Text = PureFluidFeatureLocalIstance.FluidFeature.fluid
            Else
                If .TypeRefrigerant = RefrigerantTypeValues.predefinedmixture Or .TypeRefrigerant = RefrigerantTypeValues.zeotropicmixture Then
                    MixtureFeatureLocalIstance.SetProperties(.TypeRefrigerant, .MixtureFeatureIstance.FluidsFeature, .MixtureFeatureIstance.MixtureFeature)
                    GridComposition.DataSource = FormPredefined.CreateTBPerSummaryinFormInput(.MixtureFeatureIstance.MixtureFeature, .MixtureFeatureIstance.FluidsFeature).Copy
                    REfNameLBL.Text = MixtureFeatureLocalIstance.MixtureFeature.fluid
                    lblRefNameOutTab.Text = MixtureFeatureLocalIstance.MixtureFeature.fluid
                End If
            End If
        End With
        ' Runs only after the fluid features and grid source are in place, because both calls
        ' follow the refrigerant just loaded.
        SetCritT_PUnit()
        SetGridCompositionHeigh()
        With BordConditionsLocalIstance
            ' Each cycle case first checks its radio button and then calls the matching
            ' CheckedChanged handler itself. Setting Checked raises the event only when the value
            ' actually changes, so a form already on that cycle would otherwise skip the handler's
            ' setup.
            Select Case .CycleType
                Case CYCLES.single_stage
                    optCycleType_0.Checked = True
                    ' In a single-stage cycle the shared opt3EconOptimize options mean "include
                    ' IHX" (option 0) or not (option 1). The IHX effectiveness text is written
                    ' only in the option 1 branch.
                    If .IncludeLquidVaporIHX Then
                        Me.opt3EconOptimize_0.Checked = True
                        Me.opt3EconOptimize_0_CheckedChanged(Nothing, Nothing)
                    Else
                        If Not .IncludeLquidVaporIHX Then
                            Me.opt3EconOptimize_1.Checked = True
                            Me.opt3EconOptimize_1_CheckedChanged(Nothing, Nothing)
                            txtMiscEff.Text = string.Format(FormatEfficiencyStrings, .IHXEffectiveness)
                        End If
                    End If
                    optCycleType_0_CheckedChanged(Nothing, Nothing)
                Case CYCLES.two_stage_flash_tank_
                    optCycleType_1.Checked = True
                    If .ImposeIntermediatePressure Then
                        Me.opt3EconOptimize_0.Checked = True
                        Me.opt3EconOptimize_0_CheckedChanged(Nothing, Nothing)
                        ' The pressure is written twice. The text box gets the formatted value.
                        ' UpdateUnitsValue gets the control name and the quantity kind "Pressure",
                        ' and PostData uses that same name as a column key in DataSetUnit.
                        Me.TextIntermediatePressure.Text = string.Format(FormatPDisp, .IntermediatePressure)
                        Me.UpdateUnitsValue(TextIntermediatePressure.Name, "Pressure", .IntermediatePressure, -1)
                    Else
                        If Not .ImposeIntermediatePressure Then
                            Me.opt3EconOptimize_1.Checked = True
                            Me.opt3EconOptimize_1_CheckedChanged(Nothing, Nothing)
                        End If
                    End If
                    optCycleType_1_CheckedChanged(Nothing, Nothing)
                Case CYCLES.two_stage_with_subcooler
                    optCycleType_2.Checked = True
                    Me.TextIntermediatePressure.Text = string.Format(FormatPDisp, .IntermediatePressure)
                    Me.UpdateUnitsValue(TextIntermediatePressure.Name, "Pressure", .IntermediatePressure, -1)
                    ' Here the intermediate pressure is always loaded, with no impose/optimize
                    ' choice, before the handler runs.
                    optCycleType_2_CheckedChanged(Nothing, Nothing) 'it sets the two auto checks and instantiate compressors and text boxes
                Case CYCLES.cascade_cycles
                    optCycleType_3.Checked = True
                    ' In a cascade cycle an imposed intermediate pressure loads separate
                    ' high-stage and low-stage values. Otherwise option 2 is checked, and no
                    ' handler is called for it.
                    If .ImposeIntermediatePressure Then
                        Me.opt3EconOptimize_0.Checked = True
                        Me.opt3EconOptimize_0_CheckedChanged(Nothing, Nothing)
                        Me.TextIntermediatePressureHighStage.Text = string.Format(FormatPDisp, .IntermediatePressureHP)
                        Me.UpdateUnitsValue(TextIntermediatePressureHighStage.Name, "Pressure", .IntermediatePressureHP, -1)
                        Me.TextIntermediatePressureLowStage.Text = string.Format(FormatPDisp, .IntermediatePressureLP)
                        Me.UpdateUnitsValue(TextIntermediatePressureLowStage.Name, "Pressure", .IntermediatePressureLP, -1)
                    Else
                        If Not .ImposeIntermediatePressure Then
                            Me.opt3EconOptimize_2.Checked = True
                        End If
                    End If
                    optCycleType_3_CheckedChanged(Nothing, Nothing) 'it sets the two auto checks and instantiate compressors and text boxes
            End Select
            FlagTranscritical = .Transcritical
            ' HXUARefSimChoice maps onto two controls. With 0, option 0 is set and the check is
            ' cleared. With 1, option 0 is set and the check is set. With 2, option 2 is set and
            ' the check is cleared. Any other value leaves both as they were.
            If .HXUARefSimChoice = 0 Then
                _optSimulate_0.Checked = True
                _optSimulate_1Check.Checked = False
            Else
                If .HXUARefSimChoice = 1 Then
                    _optSimulate_0.Checked = True
                    _optSimulate_1Check.Checked = True
                Else
                    If .HXUARefSimChoice = 2 Then
                        _optSimulate_2.Checked = True
                        _optSimulate_1Check.Checked = False
                    End If
                End If
            End If
            ' HXVersion chooses between the UA and LMTD options. The same value later decides how
            ' the condenser and evaporator UA boxes are formatted and converted.
            If .HXVersion = 0 Then
                Me.optUA.Checked = True
            Else
                If .HXVersion = 1 Then
                    Me.optLMTD.Checked = True
                End If
            End If
            FlagReferenceToSimulate = .FlagReferenceToSimulate
            ' For a non-transcritical cycle the condenser click handler runs first and the
            ' condenser fields are filled after it. A transcritical cycle switches to the
            ' gas-cooler controls and loads only the imposed pressure and exit temperature.
            If Not .Transcritical Then
                ButGasCoolerSwitchToCond_Click(Nothing, Nothing)
                ' CondOptmizeChoice 0 or 1 turns AutoCheck on and selects Yes or No. A value of -1
                ' turns AutoCheck off and clears both options, so neither can be picked by
                ' clicking. LastCircOptYesCond is True only for 0.
                If .CondOptmizeChoice = 0 Then
                    optCondOptYesNo_0.AutoCheck = True
                    optCondOptYesNo_1.AutoCheck = True
                    optCondOptYesNo_0.Checked = True
                    LastCircOptYesCond = True
                Else
                    If .CondOptmizeChoice = 1 Then
                        optCondOptYesNo_0.AutoCheck = True
                        optCondOptYesNo_1.AutoCheck = True
                        optCondOptYesNo_1.Checked = True
                        LastCircOptYesCond = False
                    Else
                        If .CondOptmizeChoice = -1 Then
                            optCondOptYesNo_0.AutoCheck = False
                            optCondOptYesNo_1.AutoCheck = False
                            optCondOptYesNo_0.Checked = False
                            optCondOptYesNo_1.Checked = False
                            LastCircOptYesCond = False
                        End If
                    End If
                End If
                If .CondHeatExchangerType = 0 Then
                    Me._optCondType_0.Checked = True
                Else
                    If .CondHeatExchangerType = 1 Then
                        Me._optCondType_1.Checked = True
                    Else
                        If .CondHeatExchangerType = 2 Then
                            Me._optCondType_2.Checked = True
                        End If
                    End If
                End If
                If .CondTubeType = 0 Then
                    SmoothCondRad.Checked = True
                Else
                    If .CondTubeType = 1 Then
                        EnhancedCondRad.Checked = True
                    End If
                End If
                txtCondHTFinRef.Text = string.Format(FormatTDisp, .CondHTFinRef)
                Me.UpdateUnitsValue(txtCondHTFinRef.Name, "Temperature", .CondHTFinRef, -1)
                txtCondHTFoutRef.Text = string.Format(FormatTDisp, .CondHTFoutRef)
                Me.UpdateUnitsValue(txtCondHTFoutRef.Name, "Temperature", .CondHTFoutRef, -1)
                txtCondSubRef.Text = string.Format(FormatTDisp, .CondSubRef)
                Me.UpdateUnitsValue(txtCondSubRef.Name, "DTemperature", .CondSubRef, -1)
                ' With HXVersion 0 the box holds a UA value converted as "UA". With 1 the same
                ' field is shown with the LMTD format and converted as a temperature difference
                ' ("DTemperature").
                If .HXVersion = 0 Then
                    Me.txtCondUARef.Text = string.Format(FormatUADisp, .CondUARef)
                    Me.UpdateUnitsValue(txtCondUARef.Name, "UA", .CondUARef, -1)
                Else
                    If .HXVersion = 1 Then
                        Me.txtCondUARef.Text = string.Format(FormatLMTDDisp, .CondUARef)
                        Me.UpdateUnitsValue(txtCondUARef.Name, "DTemperature", .CondUARef, -1)
                    End If
                End If
                ' The drop mode is read from BordConditions, not from the local instance. Mode 0
                ' treats the drop as a temperature difference and mode 1 as a pressure. PostData
                ' checks the drop with the same mode.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    Me.txtCondDPRef.Text = string.Format(FormatTDisp, .CondDPRef)
                    Me.UpdateUnitsValue(txtCondDPRef.Name, "DTemperature", .CondDPRef, -1)
                Else
                    If BordConditions.InputTypeEvCondSat = 1 Then
                        Me.txtCondDPRef.Text = string.Format(FormatPDisp, .CondDPRef)
                        Me.UpdateUnitsValue(txtCondDPRef.Name, "Pressure", .CondDPRef, -1)
                    End If
                End If
                Me.txtCondDiaRef.Text = string.Format(FormatLengthDisp, .CondDiamRef)
                Me.UpdateUnitsValue(txtCondDiaRef.Name, "Length_1", .CondDiamRef, -1)
                Me.txtTubeLengthCondRef.Text = string.Format(FormatLengthDisp, .CondTubeLengthRef)
                Me.UpdateUnitsValue(txtTubeLengthCondRef.Name, "Length", .CondTubeLengthRef, -1)
                ' Tube and circuit counts, and the area ratio below, get no UpdateUnitsValue call,
                ' so they are kept only as the text shown.
                Me.txtCircuitTubesNumberCondRef.Text = string.Format(FormatNumOfCircDisp, .CondNumOfTubePerCircRef)
                Me.txtNumOfCircCondRef.Text = string.Format(FormatNumOfCircDisp, .CondNumOfCircRef)
                Me.CondAreaTXTRef.Text = string.Format(FormatLengthDisp, .CondRefSideAreaRef)
                Me.UpdateUnitsValue(CondAreaTXTRef.Name, "Area", .CondRefSideAreaRef, -1)
                Me.txtCondHTFAreaRatioRef.Text = string.Format(FormatAreaRatio, .CondHTFAreaRatioRef)
                Me.CondMassFluxTXT.Text = string.Format(FormatMassFluxDisp, .CondMassFluxRef)
                Me.UpdateUnitsValue(CondMassFluxTXT.Name, "MassFlux", .CondMassFluxRef, -1)
                Me.RefThermalResistanceCondTXT.Text = string.Format(FormatThResDisp, .CondRefSideThResistanceRef)
                Me.UpdateUnitsValue(RefThermalResistanceCondTXT.Name, "ThResistance", .CondRefSideThResistanceRef, -1)
                Me.HTFThermalResistanceCondTXT.Text = string.Format(FormatThResDisp, .CondHTFSideThResistanceRef)
                Me.UpdateUnitsValue(HTFThermalResistanceCondTXT.Name, "ThResistance", .CondHTFSideThResistanceRef, -1)
                Me.FrictionFactorCondTXT.Text = string.Format(FormatFricFactDisp, .CondFricFacotrRef)
                Me.UpdateUnitsValue(FrictionFactorCondTXT.Name, "FrictionParameter", .CondFricFacotrRef, -1)
            Else
                ButSwitchToGasCooler_Click(Nothing, Nothing)
                ' An imposed gas-cooler pressure fills the pressure box. Otherwise the optimize
                ' option and its handler are applied, and the pressure box is left untouched.
                If .GasCoolerImposePressure Then
                    Me.optGCPress.Checked = True
                    Me.optGCPress_CheckedChanged(Nothing, Nothing)
                    Me.TxtImposePressureGasCooler.Text = string.Format(FormatPDisp, .ImposedPressureGasCooler)
                    Me.UpdateUnitsValue(TxtImposePressureGasCooler.Name, "Pressure", .ImposedPressureGasCooler, -1)
                Else
                    If Not .GasCoolerImposePressure Then
                        optGCOptimize.Checked = True
                        optGCOptimize_CheckedChanged(Nothing, Nothing)
                    End If
                End If
                Me.TxtExitTemperatureGasCooler.Text = string.Format(FormatTDisp, .ExitTemperatureGasCooler)
                Me.UpdateUnitsValue(TxtExitTemperatureGasCooler.Name, "Temperature", .ExitTemperatureGasCooler, -1)
            End If
            ' Follows the same 0 / 1 / -1 pattern as the condenser optimize choice, this time for
            ' the evaporator options and LastCircOptYesEvap.
            If .EvapOptmizeChoice = 0 Then
                optEvapOptYesNo_0.AutoCheck = True
                optEvapOptYesNo_1.AutoCheck = True
                optEvapOptYesNo_0.Checked = True
                LastCircOptYesEvap = True
            Else
                If .EvapOptmizeChoice = 1 Then
                    optEvapOptYesNo_0.AutoCheck = True
                    optEvapOptYesNo_1.AutoCheck = True
                    optEvapOptYesNo_1.Checked = True
                    LastCircOptYesEvap = False
                Else
                    If .EvapOptmizeChoice = -1 Then
                        optEvapOptYesNo_0.AutoCheck = False
                        optEvapOptYesNo_1.AutoCheck = False
                        optEvapOptYesNo_0.Checked = False
                        optEvapOptYesNo_1.Checked = False
                        LastCircOptYesEvap = False
                    End If
                End If
            End If

            If .EvapHeatExchangerType = 0 Then
                Me._optEvapType_0.Checked = True
            Else
                If .EvapHeatExchangerType = 1 Then
                    Me._optEvapType_1.Checked = True
                Else
                    If .EvapHeatExchangerType = 2 Then
                        Me._optEvapType_2.Checked = True
                    End If
                End If
            End If
            If .EvapTubeType = 0 Then
                SmoothEvapRad.Checked = True
            Else
                If .EvapTubeType = 1 Then
                    EnhancedEvapRad.Checked = True
                End If
            End If
            txtEvapHTFinRef.Text = string.Format(FormatTDisp, .EvapHTFinRef)
            Me.UpdateUnitsValue(txtEvapHTFinRef.Name, "Temperature", .EvapHTFinRef, -1)
            txtEVAPHTFoutRef.Text = string.Format(FormatTDisp, .EvapHTFoutRef)
            Me.UpdateUnitsValue(txtEVAPHTFoutRef.Name, "Temperature", .EvapHTFoutRef, -1)
            txtEvapSupRef.Text = string.Format(FormatTDisp, .EvapSupRef)
            Me.UpdateUnitsValue(txtEvapSupRef.Name, "DTemperature", .EvapSupRef, -1)
            ' The evaporator UA box follows the same HXVersion rule as the condenser, giving
            ' either a UA value or an LMTD temperature difference.
            If .HXVersion = 0 Then
                Me.txtEVAPUARef.Text = string.Format(FormatUADisp, .EvapUARef)
                Me.UpdateUnitsValue(txtEVAPUARef.Name, "UA", .EvapUARef, -1)
            Else
                If .HXVersion = 1 Then
                    Me.txtEVAPUARef.Text = string.Format(FormatLMTDDisp, .EvapUARef)
                    Me.UpdateUnitsValue(txtEVAPUARef.Name, "DTemperature", .EvapUARef, -1)
                End If
            End If
            If BordConditions.InputTypeEvCondSat = 0 Then
                Me.txtEvapDPRef.Text = string.Format(FormatTDisp, .EvapDPRef)
                Me.UpdateUnitsValue(txtEvapDPRef.Name, "DTemperature", .EvapDPRef, -1)
            Else
                If BordConditions.InputTypeEvCondSat = 1 Then
                    Me.txtEvapDPRef.Text = string.Format(FormatPDisp, .EvapDPRef)
                    Me.UpdateUnitsValue(txtEvapDPRef.Name, "Pressure", .EvapDPRef, -1)
                End If
            End If
            Me.txtEvapDiaRef.Text = string.Format(FormatLengthDisp, .EvapDiamRef)
            Me.UpdateUnitsValue(txtEvapDiaRef.Name, "Length_1", .EvapDiamRef, -1)
            Me.txtTubeLengthEvapRef.Text = string.Format(FormatLengthDisp, .EvapTubeLengthRef)
            Me.UpdateUnitsValue(txtTubeLengthEvapRef.Name, "Length", .EvapTubeLengthRef, -1)
            Me.txtCircuitTubesNumberEvapRef.Text = string.Format(FormatNumOfCircDisp, .EvapNumOfTubePerCircRef)
            Me.txtNumOfCircEvapRef.Text = string.Format(FormatNumOfCircDisp, .EvapNumOfCircRef)
            Me.EvapAreaTXTRef.Text = string.Format(FormatLengthDisp, .EvapRefSideAreaRef)
            Me.UpdateUnitsValue(EvapAreaTXTRef.Name, "Area", .EvapRefSideAreaRef, -1)
            Me.txtEvapHTFAreaRatioRef.Text = string.Format(FormatAreaRatio, .EvapHTFAreaRatioRef)
            Me.EvapMassFluxTXT.Text = string.Format(FormatMassFluxDisp, .EvapMassFluxRef)
            Me.UpdateUnitsValue(EvapMassFluxTXT.Name, "MassFlux", .EvapMassFluxRef, -1)
            Me.RefThermalResistanceEvapTXT.Text = string.Format(FormatThResDisp, .EvapRefSideThResistanceRef)
            Me.UpdateUnitsValue(RefThermalResistanceEvapTXT.Name, "ThResistance", .EvapRefSideThResistanceRef, -1)
            Me.HTFThermalResistanceEvapTXT.Text = string.Format(FormatThResDisp, .EvapHTFSideThResistanceRef)
            Me.UpdateUnitsValue(HTFThermalResistanceEvapTXT.Name, "ThResistance", .EvapHTFSideThResistanceRef, -1)
            Me.FrictionFactorEvapTXT.Text = string.Format(FormatFricFactDisp, .EvapFricFacotrRef)
            Me.UpdateUnitsValue(FrictionFactorEvapTXT.Name, "FrictionParameter", .EvapFricFacotrRef, -1)
            ' The efficiency mode is stored and CompressorControlsManagement is run before any
            ' efficiency box is filled. That way the boxes for the chosen mode are the ones set up
            ' when the values arrive.
            Me.CompressorEfficienciesSelected = .FlagCompEfficiencies
            CompressorControlsManagement()
            If .FlagCompEfficiencies Then
                Select Case .CycleType
                    Case CYCLES.single_stage
                        Me.TextIsentropicEfficiency.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffLP)
                        Me.PressureRatioCheck.Checked = .FlagPressureRatioCheck
                        Me.TextVolumetricEfficiency.Text = string.Format(FormatEfficiencyStrings, .VolEffLP)
                        Me.TextElectricEfficiency.Text = string.Format(FormatEfficiencyStrings, .ElectEffLP)
                    Case CYCLES.two_stage_flash_tank_
                        ' The flag is stored before SetFistStageAssignEfficiency2 runs. This lets
                        ' the routine set up the second-stage isentropic box of the first
                        ' compressor for that flag.
                        CompAssignSecStageIsEfficiency_TwoStage = .FirstCompressorAssignSecStageIsEfficiency
                        SetFistStageAssignEfficiency2()
                        Me.txtIsEff1.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffLP)
                        Me.txtVolEff1.Text = string.Format(FormatEfficiencyStrings, .VolEffLP)
                        Me.txtElEff1.Text = string.Format(FormatEfficiencyStrings, .ElectEffLP)
                        ' When the flag is False, the second-stage box repeats the first-stage
                        ' isentropic value. For example, with IsFirsEffLP 0.70 and
                        ' SecondStageIsEffLP 0.65, the box shows 0.65 if the flag is True and 0.70
                        ' if it is False.
                        If .FirstCompressorAssignSecStageIsEfficiency Then
                            Me.txtIsEff2Stage1.Text = string.Format(FormatEfficiencyStrings, .SecondStageIsEffLP)
                        Else
                            Me.txtIsEff2Stage1.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffLP)
                        End If

                    Case CYCLES.two_stage_with_subcooler
                        ' The subcooler cycle stores the flag but fills only separate low-pressure
                        ' and high-pressure sets of isentropic, volumetric and electric
                        ' efficiency.
                        CompAssignSecStageIsEfficiency_TwoStage = .FirstCompressorAssignSecStageIsEfficiency
                        Me.TexblIsEffLowPressure2.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffLP)
                        Me.txtlVolEffLowPressure2.Text = string.Format(FormatEfficiencyStrings, .VolEffLP)
                        Me.txtElecEffLowPressure2.Text = string.Format(FormatEfficiencyStrings, .ElectEffLP)
                        Me.TexblIsEffHighPressure2.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffHP)
                        Me.txtlVolEffHighPressure2.Text = string.Format(FormatEfficiencyStrings, .VolEffHP)
                        Me.txtElecEffHighPressure2.Text = string.Format(FormatEfficiencyStrings, .ElectEffHP)
                    Case CYCLES.cascade_cycles
                        CompAssignSecStageIsEfficiency_1 = .FirstCompressorAssignSecStageIsEfficiency
                        CompAssignSecStageIsEfficiency_2 = .SecondCompressorAssignSecStageIsEfficiency
                        SetFistStageAssignEfficiency3()
                        SetSecondStageAssignEfficiency3()
                        Me.txtcomp1a.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffLP)
                        Me.txtcomp1b.Text = string.Format(FormatEfficiencyStrings, .VolEffLP)
                        Me.txtcomp1c.Text = string.Format(FormatEfficiencyStrings, .ElectEffLP)
                        ' Each cascade compressor applies the same fallback independently. Its "d"
                        ' box shows the second-stage value only if that compressor's own flag is
                        ' set, and otherwise shows its first-stage isentropic value.
                        If .FirstCompressorAssignSecStageIsEfficiency Then
                            Me.txtcomp1d.Text = string.Format(FormatEfficiencyStrings, .SecondStageIsEffLP)
                        Else
                            Me.txtcomp1d.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffLP)
                        End If
                        Me.txtcomp2a.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffHP)
                        Me.txtcomp2b.Text = string.Format(FormatEfficiencyStrings, .VolEffHP)
                        Me.txtcomp2c.Text = string.Format(FormatEfficiencyStrings, .ElectEffHP)
                        If .SecondCompressorAssignSecStageIsEfficiency Then
                            Me.txtcomp2d.Text = string.Format(FormatEfficiencyStrings, .SecondStageIsEffHP)
                        Else
                            Me.txtcomp2d.Text = string.Format(FormatEfficiencyStrings, .IsFirsEffHP)
                        End If
                End Select
            Else
                ' The handler is called explicitly so the map selection is applied even if
                ' SelectedValue did not change. The list's ids are Int64, so the value is too.
                Me.cboCompMaps.SelectedValue = CLng(.CompressorMapSelectedValue)
                cboCompMaps_SelectedIndexChanged(Nothing, Nothing)
            End If

            ' In efficiency mode the capacity goes into txtCoolCap. In map mode it goes into
            ' txtCoolCap1 (power units), or the multiplier goes into txtCoolCap2 without unit
            ' conversion, depending on OptMultiplerCapacity being 0 or 1.
            If .FlagCompEfficiencies Then
                .FlagCompEfficiencies = True
                Me.txtCoolCap.Text = string.Format(FormatPowerDisp, .CoolingCapacity)
                Me.UpdateUnitsValue(txtCoolCap.Name, "Power", .CoolingCapacity, -1)
            Else
                If .OptMultiplerCapacity = 0 Then
                    Me.optCoolingCapacity.Checked = True
                    optCoolingCapacity_CheckedChanged(Nothing, Nothing)
                    Me.txtCoolCap1.Text = string.Format(FormatPowerDisp, .CoolingCapacity)
                    Me.UpdateUnitsValue(txtCoolCap1.Name, "Power", .CoolingCapacity, -1)
                Else
                    If .OptMultiplerCapacity = 1 Then
                        Me.optCapacityMultiplier.Checked = True
                        Me.optCapacityMultiplier_CheckedChanged(Nothing, Nothing)
                        Me.txtCoolCap2.Text = string.Format(FormatPowerDisp, .CapacityMultiplier)
                    End If
                End If

            End If
            Me.TxtSuctionLineDt.Text = string.Format(FormatTDisp, .SuctionLineDT)
            Me.UpdateUnitsValue(TxtSuctionLineDt.Name, "DTemperature", .SuctionLineDT, -1)
            Me.TxtDischargeLineDt.Text = string.Format(FormatTDisp, .DischargeLineDt)
            Me.UpdateUnitsValue(TxtDischargeLineDt.Name, "DTemperature", .DischargeLineDt, -1)
            ' The fan and control powers use the efficiency format and get no unit conversion.
            Me.TxtIndoorFan.Text = string.Format(FormatEfficiencyStrings, .IndoorFanPower)
            Me.TxtOutdoorFan.Text = string.Format(FormatEfficiencyStrings, .OutdoorFanPower)
            Me.TexPowerForControls.Text = string.Format(FormatEfficiencyStrings, .PowerForControls)
            ' ElectricMotorWasterHeat 0, 1 or 2 selects one of the three motor waste-heat options,
            ' and SetElectricWasteFrame then runs with that selection in place.
            If .ElectricMotorWasterHeat = 0 Then
                Me.optElecMotor_0.Checked = True
            Else
                If .ElectricMotorWasterHeat = 1 Then
                    Me.optElecMotor_1.Checked = True
                Else
                    If .ElectricMotorWasterHeat = 2 Then
                        Me.optElecMotor_2.Checked = True
                    End If
                End If
            End If

            Call SetElectricWasteFrame()
        End With
        FlagRadingASavedFile = False
    End Sub

    ''' <summary>
    ''' When an input form closes inside FormMain, counts the input forms still listed as MDI
    ''' children. If exactly one is counted, the main window's run controls are reset.
    ''' </summary>
    Private Sub frmInput_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Cont As Integer
        Me.tabMain.Select()
        Cont = 0
        ' MdiParent is read directly, so the form must be shown as an MDI child. The reset happens
        ' only when the parent's Name is "FormMain".
        If Me.MdiParent.Name = "FormMain" Then
            Dim Form As Form
            For Each Form In Me.MdiParent.MdiChildren
                If TypeOf Form Is frmInput Then
                    Cont = Cont + 1
                End If
            Next
            If Cont = 1 Then
                Dim winForm As FormMain
                ' Assigns the parent Form to a FormMain variable. The name test above is the only
                ' check before FormMain members are called.
                winForm = Me.MdiParent
                winForm.SetControlsAsBeforeRunnigSimulation()
                winForm.FlagOPenNewChildren = False
            End If
        End If

    End Sub 'frmInput_FormClosed

    ''' <summary>
    ''' The arrays are reference types, so every assignment here changes the caller's arrays even
    ''' though they are passed ByVal. Each of hout, sout and vOut must be at least as long as tout,
    ''' because the loop indexes them with tout's bounds.
    ''' </summary>
    Private Sub PostData(ByVal tout() As Double, ByVal pout() As Double, ByVal vOut() As Double, ByVal hout() As Double, ByVal sout() As Double, ByVal RefDataOut() As Double)
        Dim tCrit, DTDeltaT As Double
        Dim pcrit As Double
        Dim Mm As Double
        Dim i As Integer
        'Post the data to the screen
        On Error GoTo err_
        ' Starts True, and every failed check below sets it False. The early Exit Sub paths
        ' therefore return with False and leave blnError unchanged.
        FlagControlPostDataOk = True

        ' If point 4 has a higher enthalpy than point 3, point 4 takes point 3's whole state in
        ' all five arrays. For example, hout(3)=250 and hout(4)=260 make point 4 an exact copy of
        ' point 3.
        If hout(4) > hout(3) Then
            tout(4) = tout(3)
            pout(4) = pout(3)
            hout(4) = hout(3)
            sout(4) = sout(3)
            vOut(4) = vOut(3)
        End If
        For i = 0 To tout.Length - 1

            ' Only in cascade cycles, values after index 10 in hout, sout and vOut are divided by
            ' the fluid's wm. Temperatures and pressures stay as they are. For example,
            ' hout(12)=20000 with wm=100 becomes 200.
            If i > 10 And BordConditionsLocalIstance.CycleType = CYCLES.cascade_cycles Then

                If BordConditionsLocalIstance.TypeRefrigerant = RefrigerantTypeValues.Pure Then
                    Mm = BordConditionsLocalIstance.PureFluidFeatureIstance.FluidFeature.wm
                Else
                    If BordConditionsLocalIstance.TypeRefrigerant = RefrigerantTypeValues.predefinedmixture Or BordConditionsLocalIstance.TypeRefrigerant = RefrigerantTypeValues.zeotropicmixture Then
                        Mm = BordConditionsLocalIstance.MixtureFeatureIstance.MixtureFeature.wm
                    End If
                End If
                hout(i) /= Mm
                sout(i) /= Mm
                vOut(i) /= Mm
            End If
        Next i

        ' A pure fluid gives zero for both tCrit and pcrit. A mixture takes them from
        ' RefDataOut(8) and RefDataOut(7). Only tCrit is clamped at zero; pcrit is used as read.
        If BordConditionsLocalIstance.TypeRefrigerant = RefrigerantTypeValues.Pure Then
            tCrit = 0
            pcrit = 0
        Else
            If BordConditionsLocalIstance.TypeRefrigerant = RefrigerantTypeValues.predefinedmixture Or BordConditionsLocalIstance.TypeRefrigerant = RefrigerantTypeValues.zeotropicmixture Then
                tCrit = RefDataOut(8)
                pcrit = RefDataOut(7)
            End If
        End If
        If tCrit <= 0 Then
            tCrit = 0
        End If
        ' The drop checks are skipped when _optSimulate_2 is checked. Otherwise they run in the
        ' temperature (0) or pressure (1) mode read from BordConditions.
        If Me._optSimulate_2.Checked = False Then
            If BordConditions.InputTypeEvCondSat = 0 Then
                ' The specified drop is read from row 0 of DataSetUnit's "DTemperature" table, in
                ' the column named after the evaporator drop box.
                DTDeltaT = CDbl(Me.DataSetUnit.Tables("DTemperature").Rows(0)(Me.txtEvapDPRef.Name))

                ' The specification fails when it exceeds the drop between points 8 and 9 plus
                ' tCrit by more than 0.5. For example, a spec of 3, tCrit 0 and |tout(9)-tout(8)|
                ' of 2.2 leave 0.8, which fails. The box is then reset to 0 and the method returns
                ' before the condenser is checked.
                If DTDeltaT - tCrit - System.Math.Abs(tout(9) - tout(8)) > 0.5 Then     '04.03.2019 changed 0.1 with 0.5
                    MsgBox("The evaporator saturation temperature drop specification is unrealistic.", MsgBoxStyle.OkOnly)
                    Me.txtEvapDPRef.Text = String.Format(FormatTDisp, 0)
                    FlagControlPostDataOk = False
                    Exit Sub
                Else
                    If Not BordConditionsLocalIstance.Transcritical Then
                        ' The condenser is checked only when the evaporator passed and the cycle
                        ' is not transcritical. It compares the drop between points 4 and 5, with
                        ' pcrit as the extra allowance.
                        DTDeltaT = CDbl(Me.DataSetUnit.Tables("DTemperature").Rows(0)(Me.txtCondDPRef.Name))
                        'Note pcrit = 0 from RefProp call with pure fluids
                        If DTDeltaT - pcrit - System.Math.Abs(tout(4) - tout(5)) > 0.5 Then
                            MsgBox("The condenser saturation temperature drop specification is unrealistic.", MsgBoxStyle.OkOnly)
                            Me.txtCondDPRef.Text = String.Format(FormatTDisp, 0)
                            FlagControlPostDataOk = False
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If BordConditions.InputTypeEvCondSat = 1 Then           '01.03.2019
                    DTDeltaT = CDbl(Me.DataSetUnit.Tables("Pressure").Rows(0)(Me.txtEvapDPRef.Name))
                    ' In pressure mode there is no critical allowance and the tolerance is 0.05.
                    ' For example, a spec of 0.3 against |pout(9)-pout(8)| of 0.2 leaves 0.1,
                    ' which fails.
                    If DTDeltaT - System.Math.Abs(pout(9) - pout(8)) > 0.05 Then
                        MsgBox("The evaporator saturation pressure drop specification is unrealistic.", MsgBoxStyle.OkOnly)
                        Me.txtEvapDPRef.Text = String.Format(FormatTDisp, 0)
                        FlagControlPostDataOk = False
                        Exit Sub
                    Else
                        If Not BordConditionsLocalIstance.Transcritical Then
                            DTDeltaT = CDbl(Me.DataSetUnit.Tables("Pressure").Rows(0)(Me.txtCondDPRef.Name))
                            'Note pcrit = 0 from RefProp call with pure fluids
                            If DTDeltaT - System.Math.Abs(pout(4) - pout(5)) > 0.05 Then
                                MsgBox("The condenser saturation pressure drop specification is unrealistic.", MsgBoxStyle.OkOnly)
                                Me.txtCondDPRef.Text = String.Format(FormatTDisp, 0)
                                FlagControlPostDataOk = False
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

        End If


        'Introdotto il 21/3/2019: serve per correggere errori che si generano per calcolo esterno finestra (modula).
        ' Per correggere la DP lato evaporatore che si traduce in una DT lato saturazione dell'evaporatore
        'quando la temperatura lato refrigerante supera quella lato HTF.
        'Condizioni al contorno si  ottengono confrontando condizione DT e DP dalla finestra2
        'il controllo non era attivo perchè per i refrigeranti misccelati l'errore era dovuto al mancato collegamento della pressione della miscela testata in
        'riscaldamento con quella ai fini del calcolo della pressione di saturazione della miscela nella finestra della bolla
        If hout(10) - hout(8) < 0 Then         '04.03.2019 changed - with + applicabile solo all'evaporatore
            ' pout(0) is forced below the 0.00001 threshold tested further down. A lower enthalpy
            ' at point 10 than at point 8 therefore ends in the general "unrealistic" message, not
            ' in a separate one.
            pout(0) = 0.0000000001
            FlagControlPostDataOk = False
        End If
        ' Uses the same route for the pair at points 1 and 2: when hout(2) is below hout(1),
        ' pout(0) is forced small so the general check fires.
        If hout(2) - hout(1) < 0 Then         '04.03.2019 changed - with + applicabile solo al compressore
            pout(0) = 0.0000000001
            FlagControlPostDataOk = False
        End If
        For i = 0 To hout.Length - 1

            ' The scan stops at the first enthalpy at or beyond the Double limits, which includes
            ' infinities. Setting pout(0) to Double.MinValue then also triggers the general check.
            If hout(i) <= Double.MinValue Or hout(i) >= Double.MaxValue Then
                FlagControlPostDataOk = False
                pout(0) = Double.MinValue
                Exit For
            End If

        Next i


        ' The data is rejected if pout(0) or pout(1) is below 0.00001 or pout(6) is below
        ' 0.000001. The forced values set above always meet this test.
        If pout(0) < 0.00001 Or pout(1) < 0.00001 Or pout(6) < 1 / 1000000 Then
            'Unrealistic input data
            MsgBox("The input data provided are unrealistic and do not produce valid results.", MsgBoxStyle.OkOnly)
            FlagMustControlPostDataFalse = True
            FlagControlPostDataOk = False
            ' On both branches, blnError is True only when ERREF.txt in UserApplicationFolder has
            ' a nonzero length. If the file is missing, reading Length raises an error that the
            ' handler below catches.
            If My.Computer.FileSystem.GetFileInfo(UserApplicationFolder & "\ERREF.txt").Length = 0 Then
                blnError = False
            Else
                blnError = True
            End If

        Else
            If My.Computer.FileSystem.GetFileInfo(UserApplicationFolder & "\ERREF.txt").Length = 0 Then
                blnError = False
            Else
                blnError = True
            End If
        End If
        ' Leaves before the label, so the handler runs only when an error has been raised.
        Exit Sub 'The errore has been intercept before
err_:
        ' Error 53 is Visual Basic's "file not found". It shows a message and leaves
        ' FlagControlPostDataOk as it was. Any other error sets it False. In both cases blnError
        ' keeps its earlier value.
        Select Case Err.Number
            Case 53
                MsgBox("The error file was not found", MsgBoxStyle.OkOnly)
            Case Else
                FlagControlPostDataOk = False
        End Select

    End Sub 'PostData

End Class 'frmInput
