' Copies the user's choices on this input form into the boundary-conditions object held in
' BordConditionsLocalIstance, so later code can read one filled object instead of the controls.
' WriteControlVariables walks the form in a fixed order: fluid selection, cycle layout, simulation
' mode, heat exchanger model, condenser or gas cooler, evaporator, compressor, capacity and
' auxiliary loads. Radio button groups become integer codes or Boolean flags, and text boxes are
' converted with CDbl. Several later steps read values written earlier in the same call, such as
' TypeRefrigerant, CycleType and FlagCompEfficiencies, so the order of the blocks matters.
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Form access to controls variables"

#End Region

#Region "Write To Control Variables"
    ''' <summary>
    ''' Writes straight into the existing object rather than building a new one, so any field whose
    ''' controls are not read in this call, such as the condenser fields on a transcritical run,
    ''' keeps the value it already held. Each CDbl call throws on empty or non-numeric text, parsed
    ''' with the current culture's number format; when that happens, the fields assigned before the
    ''' failing line stay changed and the rest are not written.
    ''' </summary>
    Friend Sub WriteControlVariables()

        Dim ii As Integer

        With Me.BordConditionsLocalIstance

            ' Must be set before the mixture properties below, because that call passes
            ' .TypeRefrigerant back into SetProperties.
            .TypeRefrigerant = Me.TypeRefrigerant

            .SelectedIndex = Me.SelectedFluiIndex
            .SelectedFluidName = Me.SelectedFluidName

            ' Pure fluid and mixture data are both handed over on every call, whichever kind of
            ' fluid is selected, taken from the form's local feature instances.
            .PureFluidFeatureIstance.SetProperties(Me.PureFluidFeatureLocalIstance.FluidFeature)
            .MixtureFeatureIstance.SetProperties(.TypeRefrigerant, Me.MixtureFeatureLocalIstance.FluidsFeature, Me.MixtureFeatureLocalIstance.MixtureFeature)

            ' The four cycle option buttons map to codes 0 to 3; if none is checked, CycleType
            ' keeps its previous value, and that value still drives the compressor Select Case
            ' further down.
            If Me.optCycleType_0.Checked = True Then                'Single Stage
                ' ciclo semplice
                .CycleType = 0
                If Me.opt3EconOptimize_0.Checked = True Then        'No Economizer
                    .IncludeLquidVaporIHX = True
                ElseIf Me.opt3EconOptimize_1.Checked = True Then     'SubCooler
                    .IncludeLquidVaporIHX = False
                    ' The effectiveness text is parsed only under this option, so with the first
                    ' option its contents are never converted and cannot raise an error.
                    .IHXEffectiveness = CDbl(Me.txtMiscEff.Text)
                End If

            ElseIf Me.optCycleType_1.Checked = True Then
                .CycleType = 1                                      'Two stage cycle with one economizer
                If Me.opt3EconOptimize_0.Checked = True Then        'Specify intermediate pressure
                    ' The pressure is parsed only when it is imposed; with the optimize option,
                    ' IntermediatePressure is left as it was.
                    .ImposeIntermediatePressure = True
                    .IntermediatePressure = CDbl(Me.TextIntermediatePressure.Text)
                ElseIf Me.opt3EconOptimize_1.Checked = True Then    'Optimize intermediate pressure
                    .ImposeIntermediatePressure = False
                End If

            ElseIf Me.optCycleType_2.Checked = True Then
                .CycleType = 2                                      'Two stage cycle with two economizer
                ' This cycle always takes a user-given intermediate pressure and does not look at
                ' the optimize options.
                .ImposeIntermediatePressure = True
                .IntermediatePressure = CDbl(Me.TextIntermediatePressure.Text)

            ElseIf Me.optCycleType_3.Checked = True Then
                .CycleType = 3                                      'parallel compression cycle with one economizer
                If Me.opt3EconOptimize_0.Checked = True Then        'Specify High And Low intermediate pressure
                    ' Parallel compression uses two pressures, one per stage, stored in separate
                    ' HP and LP fields instead of IntermediatePressure.
                    .ImposeIntermediatePressure = True
                    .IntermediatePressureHP = CDbl(Me.TextIntermediatePressureHighStage.Text)
                    .IntermediatePressureLP = CDbl(Me.TextIntermediatePressureLowStage.Text)
                ElseIf Me.opt3EconOptimize_2.Checked = True Then    'Optimize intermediate pressure
                    .ImposeIntermediatePressure = False
                End If

            End If
            .FlagReferenceToSimulate = FlagReferenceToSimulate
            ' HXUARefSimChoice codes: 1 when the UA reference check box is ticked, 0 for reference
            ' inputs, 2 for a given cooling capacity; the check box is looked at only under the
            ' first option, and with neither option checked the field is unchanged.
            If Me._optSimulate_0.Checked = True Then                'Simulate a given heat exchanger UA refernce given by user
                If Me._optSimulate_1Check.Checked = True Then       'specify UA reference
                    .HXUARefSimChoice = 1
                Else
                    .HXUARefSimChoice = 0                           'Provide reference inputs
                End If
            ElseIf Me._optSimulate_2.Checked = True Then
                .HXUARefSimChoice = 2                               ' Specify cooling Capacity
            End If

            ' HXVersion becomes 0 or 1; it is left untouched if neither button is checked.
            If Me.optUA.Checked = True Then                         'Determine heat transfer coeff from total UA
                .HXVersion = 0
            ElseIf Me.optLMTD.Checked = True Then                   'Determine heat transfer coeff from fan curves
                .HXVersion = 1
            End If

            .Transcritical = FlagTranscritical

            ' The transcritical flag picks which high-side block is filled: condenser reference
            ' data for a subcritical cycle, gas cooler pressure and exit temperature otherwise.
            If Not .Transcritical Then                              ' in the case of subcritical cycle

                ' Here -1 records that neither Yes nor No is checked, whereas most other groups in
                ' this method simply leave the field unchanged in that case.
                If Me.optCondOptYesNo_0.Checked = True Then      'Optimize ? "Yes"
                    .CondOptmizeChoice = 0
                ElseIf Me.optCondOptYesNo_1.Checked = True Then  'Optimize ? "No"
                    .CondOptmizeChoice = 1
                Else
                    .CondOptmizeChoice = -1
                End If

                If Me._optCondType_0.Checked = True Then               'Shell & tube heat exchanger
                    .CondHeatExchangerType = 0                         'HX type
                ElseIf Me._optCondType_1.Checked = True Then           'parallel flow heat exchanger
                    .CondHeatExchangerType = 1
                ElseIf Me._optCondType_2.Checked = True Then           'Coaxial heat eschanger
                    .CondHeatExchangerType = 2
                End If

                If Me.SmoothCondRad.Checked = True Then                'Smooth tubes
                    .CondTubeType = 0
                ElseIf Me.EnhancedCondRad.Checked = True Then          'Enhanced tubes
                    .CondTubeType = 1
                End If

                ' Every condenser reference text box is parsed whatever optimize choice or
                ' exchanger type is selected, so each must hold a number on a subcritical run.
                .CondHTFinRef = CDbl(Me.txtCondHTFinRef.Text)
                .CondHTFoutRef = CDbl(Me.txtCondHTFoutRef.Text)
                .CondSubRef = CDbl(Me.txtCondSubRef.Text)
                .CondUARef = CDbl(Me.txtCondUARef.Text)
                .CondDPRef = CDbl(Me.txtCondDPRef.Text)
                .CondHTFAreaRef = CDbl(Me.txtEvapHTFAreaRatioRef.Text)                 ' Condenser HTF total area
                .CondDiamRef = CDbl(Me.txtCondDiaRef.Text)
                .CondTubeLengthRef = CDbl(Me.txtTubeLengthCondRef.Text)
                .CondNumOfTubePerCircRef = CDbl(Me.txtCircuitTubesNumberCondRef.Text)
                .CondNumOfCircRef = CDbl(Me.txtNumOfCircCondRef.Text)
                .CondRefSideAreaRef = CDbl(Me.CondAreaTXTRef.Text)
                .CondHTFAreaRatioRef = CDbl(Me.txtCondHTFAreaRatioRef.Text)            ' Condenser ratio External to internal side surface area
                .CondHTFAreaRef = CDbl(Me.HTFCondAreaTXTRef.Text)                      ' External surface area of condenser tubes
                .CondMassFluxRef = CDbl(Me.CondMassFluxTXT.Text)
                .CondRefSideThResistanceRef = CDbl(Me.RefThermalResistanceCondTXT.Text)
                .CondHTFSideThResistanceRef = CDbl(Me.HTFThermalResistanceCondTXT.Text)
                .CondFricFacotrRef = CDbl(Me.FrictionFactorCondTXT.Text)

            Else                                                      ' in the case of trans critical cycle

                If Me.optGCPress.Checked = True Then                  ' transcritical cycle
                    .GasCoolerImposePressure = True                   'impose pressure
                    ' The pressure text is parsed only when the pressure is imposed, while the
                    ' exit temperature below is read in both cases.
                    .ImposedPressureGasCooler = CDbl(Me.TxtImposePressureGasCooler.Text)

                ElseIf Me.optGCOptimize.Checked = True Then
                    .GasCoolerImposePressure = False                  ' optimize pressure
                End If
                .ExitTemperatureGasCooler = CDbl(Me.TxtExitTemperatureGasCooler.Text)
            End If

            ' The evaporator is filled for both subcritical and transcritical cycles, with the
            ' same 0, 1, -1 coding as the condenser optimize choice.
            If Me.optEvapOptYesNo_0.Checked = True Then      'Optimize ? "Yes"
                .EvapOptmizeChoice = 0
            ElseIf Me.optEvapOptYesNo_1.Checked = True Then  'Optimize ? "No"
                .EvapOptmizeChoice = 1
            Else
                .EvapOptmizeChoice = -1
            End If

            If Me._optEvapType_0.Checked = True Then               'Shell & tube heat exchanger
                .EvapHeatExchangerType = 0
            ElseIf Me._optEvapType_1.Checked = True Then           'parallel flow heat exchanger
                .EvapHeatExchangerType = 1
            ElseIf Me._optEvapType_2.Checked = True Then           'Coaxail heat eschanger
                .EvapHeatExchangerType = 2
            End If

            If Me.SmoothEvapRad.Checked = True Then                'Smooth tubes
                .EvapTubeType = 0
            ElseIf Me.EnhancedEvapRad.Checked = True Then          'Enhanced tubes
                .EvapTubeType = 1
            End If

            ' Evaporator
            .EvapHTFinRef = CDbl(Me.txtEvapHTFinRef.Text)
            ' As with the condenser, each evaporator text box is parsed unconditionally, so a
            ' blank field stops the method at that line.
            .EvapHTFoutRef = CDbl(Me.txtEVAPHTFoutRef.Text)
            .EvapSupRef = CDbl(Me.txtEvapSupRef.Text)
            .EvapUARef = CDbl(Me.txtEVAPUARef.Text)
            .EvapDPRef = CDbl(Me.txtEvapDPRef.Text)
            .EvapHTFAreaRef = CDbl(Me.txtEvapHTFAreaRatioRef.Text)                 ' Evaporator HTF total area
            .EvapDiamRef = CDbl(Me.txtEvapDiaRef.Text)
            .EvapTubeLengthRef = CDbl(Me.txtTubeLengthEvapRef.Text)
            .EvapNumOfTubePerCircRef = CDbl(Me.txtCircuitTubesNumberEvapRef.Text)
            .EvapNumOfCircRef = CDbl(Me.txtNumOfCircEvapRef.Text)
            .EvapRefSideAreaRef = CDbl(Me.EvapAreaTXTRef.Text)
            .EvapHTFAreaRatioRef = CDbl(Me.txtEvapHTFAreaRatioRef.Text)            ' Evaporator ratio External to internal side surface area
            .EvapHTFAreaRef = CDbl(Me.HTFEvapAreaTXTRef.Text)                      ' External surface area of Evaporator tubes
            .EvapMassFluxRef = CDbl(Me.EvapMassFluxTXT.Text)
            .EvapRefSideThResistanceRef = CDbl(Me.RefThermalResistanceEvapTXT.Text)
            .EvapHTFSideThResistanceRef = CDbl(Me.HTFThermalResistanceEvapTXT.Text)
            .EvapFricFacotrRef = CDbl(Me.FrictionFactorEvapTXT.Text)

            ' Chooses between efficiency-based compressor input and a compressor map; the same
            ' flag decides below how cooling capacity is read.
            .FlagCompEfficiencies = CompressorEfficienciesSelected

            If .FlagCompEfficiencies = True Then

                ' Which efficiency boxes are read depends on the cycle: cases 0 and 1 fill LP
                ' values, case 2 fills LP and HP first-stage values, and case 3 fills LP and HP
                ' plus both second-stage values.
                Select Case .CycleType

                    Case 0                                            'compressor efficiencies
                        .IsFirsEffLP = CDbl(Me.TextIsentropicEfficiency.Text)
                        ' The pressure ratio check flag is captured only for the single-stage
                        ' cycle.
                        .FlagPressureRatioCheck = Me.PressureRatioCheck.Checked
                        .VolEffLP = CDbl(Me.TextVolumetricEfficiency.Text)
                        .ElectEffLP = CDbl(Me.TextElectricEfficiency.Text)

                    Case 1
                        .FirstCompressorAssignSecStageIsEfficiency = Me.CompAssignSecStageIsEfficiency_TwoStage

                        .IsFirsEffLP = CDbl(Me.txtIsEff1.Text)
                        .VolEffLP = CDbl(Me.txtVolEff1.Text)
                        .ElectEffLP = CDbl(Me.txtElEff1.Text)

                        If .FirstCompressorAssignSecStageIsEfficiency = True Then
                            .SecondStageIsEffLP = CDbl(Me.txtIsEff2Stage1.Text)
                        Else
                            ' With no separate entry, the second stage reuses the first-stage
                            ' isentropic efficiency; for example, 0.7 typed in txtIsEff1 also
                            ' gives SecondStageIsEffLP 0.7.
                            .SecondStageIsEffLP = .IsFirsEffLP

                        End If

                    Case 2
                        .IsFirsEffLP = CDbl(Me.TexblIsEffLowPressure2.Text)
                        .VolEffLP = CDbl(Me.txtlVolEffLowPressure2.Text)
                        .ElectEffLP = CDbl(Me.txtElecEffLowPressure2.Text)

                        .IsFirsEffHP = CDbl(Me.TexblIsEffHighPressure2.Text)
                        .VolEffHP = CDbl(Me.txtlVolEffHighPressure2.Text)
                        .ElectEffHP = CDbl(Me.txtElecEffHighPressure2.Text)

                    Case 3
                        .FirstCompressorAssignSecStageIsEfficiency = Me.CompAssignSecStageIsEfficiency_1
                        .SecondCompressorAssignSecStageIsEfficiency = Me.CompAssignSecStageIsEfficiency_2

                        .IsFirsEffLP = CDbl(Me.txtcomp1a.Text)
                        .VolEffLP = CDbl(Me.txtcomp1b.Text)
                        .ElectEffLP = CDbl(Me.txtcomp1c.Text)

                        If .FirstCompressorAssignSecStageIsEfficiency = True Then
                            .SecondStageIsEffLP = CDbl(Me.txtcomp1d.Text)
                        Else
                            .SecondStageIsEffLP = .IsFirsEffLP
                        End If


                        .IsFirsEffHP = CDbl(Me.txtcomp2a.Text)
                        .VolEffHP = CDbl(Me.txtcomp2b.Text)
                        .ElectEffHP = CDbl(Me.txtcomp2c.Text)

                        If .SecondCompressorAssignSecStageIsEfficiency = True Then
                            .SecondStageIsEffHP = CDbl(Me.txtcomp2d.Text)
                        Else
                            .SecondStageIsEffHP = .IsFirsEffHP
                        End If


                End Select

            Else
                ' In map mode, no efficiency fields are written; only the map index is stored, and
                ' CInt raises an error if IndexCompressor cannot be converted to an integer.
                .CompressorMapSelectedValue = CInt(IndexCompressor)
            End If

            ' OptMultiplerCapacity 0 means an absolute cooling capacity and 1 means a multiplier.
            ' Example: map mode with the multiplier option and 1.5 typed gives
            ' OptMultiplerCapacity 1, CoolingCapacity 0.0 and CapacityMultiplier 1.5. In
            ' efficiency mode, CapacityMultiplier is not reset.
            If .FlagCompEfficiencies = True Then
                .OptMultiplerCapacity = 0
                .CoolingCapacity = CDbl(Me.txtCoolCap.Text)
            Else
                If Me.optCoolingCapacity.Checked = True Then
                    .OptMultiplerCapacity = 0
                    .CoolingCapacity = CDbl(Me.txtCoolCap1.Text)
                    .CapacityMultiplier = 0.0
                Else
                    .OptMultiplerCapacity = 1
                    .CoolingCapacity = 0.0
                    .CapacityMultiplier = CDbl(Me.txtCoolCap2.Text)
                End If
            End If


            ' Line temperature differences, fan power and control power are read for every cycle
            ' and mode.
            .SuctionLineDT = CDbl(Me.TxtSuctionLineDt.Text)
            .DischargeLineDt = CDbl(Me.TxtDischargeLineDt.Text)
            .IndoorFanPower = CDbl(Me.TxtIndoorFan.Text)
            .OutdoorFanPower = CDbl(Me.TxtOutdoorFan.Text)
            .PowerForControls = CDbl(Me.TexPowerForControls.Text)

            ' Motor waste heat destination code 0, 1 or 2; unchanged if no button in the group is
            ' checked.
            If Me.optElecMotor_0.Checked = True Then    'All to air
                .ElectricMotorWasterHeat = 0
            ElseIf Me.optElecMotor_1.Checked = True Then    'Evaporator
                .ElectricMotorWasterHeat = 1
            ElseIf Me.optElecMotor_2.Checked = True Then    'Suction line
                .ElectricMotorWasterHeat = 2
            End If

        End With
    End Sub
#End Region

End Class
