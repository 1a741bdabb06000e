' Fills the unit captions on the input form and shows the refrigerant's critical temperature and
' pressure in the unit system held in BordConditions.Unit. SetUnitLabels maps that unit string to
' a row of DataTableUnits: "SI with K" and any unknown string use row 0, "SI with °C" uses row 1
' and "I-P Inch-Pund" uses row 2. It then copies one column of that row into each caption.
' SetCritT_PUnit reads the critical point from the pure-fluid or mixture data, converts it to the
' same unit system and writes rounded values. Both methods read the current state of the form and
' of BordConditions, so they must be run again after the unit system, the UA/LMTD choice, the
' saturation input type or the refrigerant changes.
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region " Sub_Change Unit"
    ''' <summary>
    ''' Writes unit captions only and converts no numbers. Each branch reads a single row of
    ''' DataTableUnits, so the table must have at least as many rows as the highest index used
    ''' (three for the I-P branch). It must also have every column named here, or the Rows or Item
    ''' lookup throws. A caption whose condition below matches no branch keeps the text it already
    ''' had.
    ''' </summary>
    Friend Sub SetUnitLabels()
        ' The match is an exact, case-sensitive string comparison, so the spelling "Inch-Pund" and
        ' the degree sign in "SI with °C" must match the values stored in BordConditions.Unit
        ' exactly. Any other text falls to Case Else.
        Select Case BordConditions.Unit
            Case "SI with K"
                ' For example, with Unit = "SI with K" this caption shows
                ' Rows(0).Item("Temperature"). The same temperature caption appears on all the
                ' temperature fields further down.
                lblUnitTemp.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                lblUnitPressure.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                ' The high-stage, low-stage, intermediate and gas-cooler pressure captions all
                ' take the same Pressure column, so they always show one common pressure unit.
                lblUnitIntermediatePressureHighStage.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblIntermediatePressureUnit.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitIntermediatePressureLowStage.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitGasCoolerP.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitGasCoolerT.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

                'Condenser
                lblHTFInCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ' The heat-transfer-fluid inlet and outlet temperatures of the condenser share the
                ' temperature unit of the refrigerant side.
                lblHTFOutCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ' The condenser size input is labelled as UA when optUA is checked and as a
                ' temperature when optLMTD is checked. If neither option is checked, the caption
                ' is left unchanged.
                If optUA.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(0).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                End If

                ' InputTypeEvCondSat chooses how the pressure drop is entered: 0 shows the
                ' Temperature unit and 1 shows the Pressure unit. Any other value leaves the
                ' caption as it was.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                End If
                ' Subcooling is a temperature difference, so it shares the Temperature column.
                lblSubcoolingCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

                ' In both SI rows the tube diameter and the tube length use the same Length_0
                ' column. Only the I-P branch uses a separate column for diameters.
                lblTubeDiameterCondUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                lblCondTubeLengthUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                ' The refrigerant-side and fluid-side heat-transfer areas share the Area column.
                CondAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                HTFCondAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                ' The mass flux, the two thermal resistances and the friction parameter each have
                ' their own column, and the evaporator block repeats them.
                CondMassFluxUnitLBL.Text = DataTableUnits.Rows(0).Item("MassFlux").ToString
                RefThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                HTFThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                FrictionFactorCondUnitLBL.Text = DataTableUnits.Rows(0).Item("FrictionParameter").ToString

                'Evaporator

                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                ' The evaporator captions follow the same pattern as the condenser block, using
                ' the same row and the same columns.
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                lblHTFInEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                lblHTFOutEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ' The same UA/LMTD switch as for the condenser, read again from the same option
                ' buttons, so the two heat exchangers always show the same kind of size input.
                If optUA.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(0).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                End If

                ' Uses the same InputTypeEvCondSat test as the condenser, so both pressure-drop
                ' captions switch together.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                End If
                ' Superheat is a temperature difference and takes the Temperature column.
                lblSuperheatEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                EvapMassFluxUnitLBL.Text = DataTableUnits.Rows(0).Item("MassFlux").ToString
                RefThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                HTFThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                FrictionFactorEvapUnitLBL.Text = DataTableUnits.Rows(0).Item("FrictionParameter").ToString

                ' Both cooling-capacity captions take the HeatFlowRate column.
                lblCoolUnit.Text = DataTableUnits.Rows(0).Item("HeatFlowRate").ToString
                lblCoolingCapacityUnit1.Text = DataTableUnits.Rows(0).Item("HeatFlowRate").ToString
                ' The suction-line and discharge-line captions show the Temperature column.
                UnitSuctionlineDt.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                UnitDischargelineDt.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

            ' Row 1 holds the SI captions that use degrees Celsius. Apart from the temperature
            ' entries, the columns read are the same as in the K branch.
            Case "SI with °C"
                lblUnitTemp.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                lblUnitPressure.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                lblUnitIntermediatePressureHighStage.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                lblIntermediatePressureUnit.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                lblUnitIntermediatePressureLowStage.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                lblUnitGasCoolerP.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                lblUnitGasCoolerT.Text = DataTableUnits.Rows(1).Item("Temperature").ToString

                lblHTFInCondUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                lblHTFOutCondUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                ' Same UA/LMTD selection as in the K branch, applied to row 1.
                If optUA.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(1).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                End If

                ' Same saturation-input-type switch, applied to row 1.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                End If
                lblSubcoolingCondUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                ' As in the other SI branch, the diameter and the length both use Length_0.
                lblTubeDiameterCondUnitRef.Text = DataTableUnits.Rows(1).Item("Length_0").ToString
                lblCondTubeLengthUnitRef.Text = DataTableUnits.Rows(1).Item("Length_0").ToString
                CondAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                HTFCondAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                CondMassFluxUnitLBL.Text = DataTableUnits.Rows(1).Item("MassFlux").ToString
                RefThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(1).Item("ThermalResistance").ToString
                HTFThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(1).Item("ThermalResistance").ToString
                FrictionFactorCondUnitLBL.Text = DataTableUnits.Rows(1).Item("FrictionParameter").ToString

                'Evaporator
                lblHTFInEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                lblHTFOutEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                If optUA.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(1).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                End If

                ' The evaporator pressure-drop unit follows InputTypeEvCondSat in the same way as
                ' the condenser's.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Pressure").ToString
                End If
                lblSuperheatEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Length_0").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(1).Item("Length_0").ToString
                CondAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                HTFCondAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString

                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(1).Item("Length_0").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(1).Item("Length_0").ToString
                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(1).Item("Area").ToString
                ' The mass flux, thermal resistances and friction parameter come from row 1,
                ' matching the condenser captions above.
                EvapMassFluxUnitLBL.Text = DataTableUnits.Rows(1).Item("MassFlux").ToString

                RefThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(1).Item("ThermalResistance").ToString
                HTFThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(1).Item("ThermalResistance").ToString
                FrictionFactorEvapUnitLBL.Text = DataTableUnits.Rows(1).Item("FrictionParameter").ToString

                ' The cooling capacity and line temperature-difference captions come from row 1.
                lblCoolUnit.Text = DataTableUnits.Rows(1).Item("HeatFlowRate").ToString
                lblCoolingCapacityUnit1.Text = DataTableUnits.Rows(1).Item("HeatFlowRate").ToString
                UnitSuctionlineDt.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                UnitDischargelineDt.Text = DataTableUnits.Rows(1).Item("Temperature").ToString
                ' Only this branch writes the indoor fan, outdoor fan and controls power captions,
                ' all from HeatFlowRate. In the other unit systems these three captions keep
                ' whatever text they already had.
                UnitInddorFan.Text = DataTableUnits.Rows(1).Item("HeatFlowRate").ToString
                UnitOutdoorFan.Text = DataTableUnits.Rows(1).Item("HeatFlowRate").ToString
                UnitPowerForControls.Text = DataTableUnits.Rows(1).Item("HeatFlowRate").ToString


            ' Row 2 holds the I-P captions. The case label must match the stored unit string
            ' exactly.
            Case "I-P Inch-Pund"
                lblUnitTemp.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                lblUnitPressure.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                lblUnitIntermediatePressureHighStage.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                lblIntermediatePressureUnit.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                lblUnitIntermediatePressureLowStage.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                lblUnitGasCoolerP.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                lblUnitGasCoolerT.Text = DataTableUnits.Rows(2).Item("Temperature").ToString

                'Condenser
                lblHTFInCondUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                lblHTFOutCondUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                ' Same UA/LMTD switch, reading the UA or Temperature column of row 2.
                If optUA.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(2).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                End If

                ' Same saturation-input-type switch for the I-P pressure-drop caption.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                End If
                lblSubcoolingCondUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                ' Only in I-P does the tube diameter take Length_1 while the tube length keeps
                ' Length_0. A diameter and a length can therefore show different length units
                ' here.
                lblTubeDiameterCondUnitRef.Text = DataTableUnits.Rows(2).Item("Length_1").ToString
                lblCondTubeLengthUnitRef.Text = DataTableUnits.Rows(2).Item("Length_0").ToString
                CondAreaUnitLBLRef.Text = DataTableUnits.Rows(2).Item("Area").ToString
                HTFCondAreaUnitLBLRef.Text = DataTableUnits.Rows(2).Item("Area").ToString
                ' The I-P mass flux and the following resistance and friction captions come from
                ' row 2.
                CondMassFluxUnitLBL.Text = DataTableUnits.Rows(2).Item("MassFlux").ToString

                RefThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(2).Item("ThermalResistance").ToString
                HTFThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(2).Item("ThermalResistance").ToString
                FrictionFactorCondUnitLBL.Text = DataTableUnits.Rows(2).Item("FrictionParameter").ToString

                'Evaporator
                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(2).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(2).Item("Area").ToString
                lblHTFInEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                lblHTFOutEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                If optUA.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(2).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                End If

                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Pressure").ToString
                End If
                lblSuperheatEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                ' As on the condenser side, the evaporator tube diameter uses Length_1 and the
                ' tube length uses Length_0.
                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(2).Item("Length_1").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(2).Item("Length_0").ToString

                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(2).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(2).Item("Area").ToString
                EvapMassFluxUnitLBL.Text = DataTableUnits.Rows(2).Item("MassFlux").ToString

                RefThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(2).Item("ThermalResistance").ToString
                HTFThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(2).Item("ThermalResistance").ToString
                FrictionFactorEvapUnitLBL.Text = DataTableUnits.Rows(2).Item("FrictionParameter").ToString

                ' The cooling capacity and line temperature-difference captions come from row 2.
                lblCoolUnit.Text = DataTableUnits.Rows(2).Item("HeatFlowRate").ToString
                lblCoolingCapacityUnit1.Text = DataTableUnits.Rows(2).Item("HeatFlowRate").ToString
                UnitSuctionlineDt.Text = DataTableUnits.Rows(2).Item("Temperature").ToString
                UnitDischargelineDt.Text = DataTableUnits.Rows(2).Item("Temperature").ToString


            ' An unrecognised unit string falls back to row 0 and writes the same captions as the
            ' "SI with K" branch. A typo in the stored unit therefore shows K-row captions without
            ' any error.
            Case Else
                lblUnitTemp.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                lblUnitPressure.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitIntermediatePressureHighStage.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblIntermediatePressureUnit.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitIntermediatePressureLowStage.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitGasCoolerP.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                lblUnitGasCoolerT.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

                lblHTFInCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                lblHTFOutCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ' Same UA/LMTD switch, applied to the fallback row 0.
                If optUA.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(0).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUACondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                End If

                ' Same saturation-input-type switch, applied to the fallback row 0.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                End If
                lblSubcoolingCondUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                lblTubeDiameterCondUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                lblCondTubeLengthUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                CondAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                HTFCondAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                CondMassFluxUnitLBL.Text = DataTableUnits.Rows(0).Item("MassFlux").ToString
                RefThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                HTFThermalResistanceCondUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                FrictionFactorCondUnitLBL.Text = DataTableUnits.Rows(0).Item("FrictionParameter").ToString

                'Evaporator
                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                lblHTFInEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

                lblHTFOutEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                If optUA.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(0).Item("UA").ToString
                ElseIf optLMTD.Checked = True Then
                    lblUAEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                End If

                ' The fallback evaporator pressure-drop caption follows the same
                ' InputTypeEvCondSat rule.
                If BordConditions.InputTypeEvCondSat = 0 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                ElseIf BordConditions.InputTypeEvCondSat = 1 Then
                    lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Pressure").ToString
                End If
                lblSuperheatEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                EvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString
                HTFEvapAreaUnitLBLRef.Text = DataTableUnits.Rows(0).Item("Area").ToString

                lblTubeDiameterEvapUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString
                lblEvapTubeLengthUnitRef.Text = DataTableUnits.Rows(0).Item("Length_0").ToString

                EvapMassFluxUnitLBL.Text = DataTableUnits.Rows(0).Item("MassFlux").ToString
                RefThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                HTFThermalResistanceEvapUnitLBL.Text = DataTableUnits.Rows(0).Item("ThermalResistance").ToString
                FrictionFactorEvapUnitLBL.Text = DataTableUnits.Rows(0).Item("FrictionParameter").ToString

                ' The fallback writes the capacity and line captions from row 0 but not the fan or
                ' controls captions.
                lblCoolUnit.Text = DataTableUnits.Rows(0).Item("HeatFlowRate").ToString
                lblCoolingCapacityUnit1.Text = DataTableUnits.Rows(0).Item("HeatFlowRate").ToString

                UnitSuctionlineDt.Text = DataTableUnits.Rows(0).Item("Temperature").ToString
                UnitDischargelineDt.Text = DataTableUnits.Rows(0).Item("Temperature").ToString

        End Select

    End Sub

#End Region

#Region " Unit Critical Point"
    ''' <summary>
    ''' Shows the critical temperature and critical pressure of the current refrigerant. The values
    ''' come from the fluid data and are converted according to BordConditions.Unit, so they match
    ''' the captions written by SetUnitLabels.
    ''' </summary>
    Friend Sub SetCritT_PUnit()
        ' tmp has two elements: index 0 holds the temperature and index 1 the pressure. Both start
        ' at 0, so an unhandled refrigerant type displays 0 and 0.
        Dim tmp(1) As Double
        ' TypeRefrigerant 0 reads the pure-fluid data, and 1 or 2 both read the mixture data. Any
        ' other value leaves tmp at its zero defaults.
        If TypeRefrigerant = 0 Then
            tmp(0) = PureFluidFeatureLocalIstance.FluidFeature.tc
            tmp(1) = PureFluidFeatureLocalIstance.FluidFeature.pc
        ElseIf TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            tmp(0) = MixtureFeatureLocalIstance.MixtureFeature.tc
            tmp(1) = MixtureFeatureLocalIstance.MixtureFeature.pc
        End If
        ' Converts using the same unit strings and the same exact matching as SetUnitLabels.
        Select Case BordConditions.Unit
            ' In the K system both values are shown exactly as read from the fluid data.
            Case "SI with K"
            ' Only the temperature is converted here, and the pressure is shown as read, the same
            ' as in the K system.
            Case "SI with °C"
                tmp(0) = ConvertUnit.TKtoTC(tmp(0))
            ' I-P is the only branch that converts the pressure as well as the temperature.
            Case "I-P Inch-Pund"
                tmp(0) = ConvertUnit.TKtoTE(tmp(0))
                tmp(1) = ConvertUnit.KPAtoPSI(tmp(1))
            ' An unknown unit string converts nothing, which matches SetUnitLabels' fallback to
            ' the row-0 captions.
            Case Else

        End Select

        ' The temperature is rounded to two decimals and the pressure to one, then formatted with
        ' the current culture's decimal separator. Math.Round defaults to round-half-to-even, so a
        ' pressure of 1.25 shows as 1.2 and 1.35 shows as 1.4.
        CritTLBL.Text = Math.Round(tmp(0), 2).ToString
        CritPLBL.Text = Math.Round(tmp(1), 1).ToString
    End Sub

#End Region

End Class
