Partial Public Class frmInput

    ''' <summary>Refrigerant codes as CallDllFortran passes them to the cycle calculation.</summary>
    Friend Enum enumRefrigerant
        Pure = 0
        PseudoPure_4Component = 1
        PseudoPure_5Component = 2
    End Enum

    ''' <summary>
    ''' Called by FormMain.Run_But_Click before VerifyInput. The pure fluid (TypeRefrigerant 0) or
    ''' mixture (1, 2) chosen on the refrigerant tab is loaded into the property library through
    ''' RefpropClass, and FlagContolFluidOk says whether one was chosen. With none, the user gets a
    ''' message and the refrigerant tab, and the flag stays False.
    ''' </summary>
    Friend Sub ControlAndSetUpFluid()
        Dim FluidToSetUp As FluidFeatureSTR

        FlagContolFluidOk = False
        If TypeRefrigerant = 0 Then
            FluidToSetUp = PureFluidFeatureLocalIstance.FluidFeature
            ' The .fld header gives a pure fluid no component count, and RefpropClass passes nc on.
            FluidToSetUp.nc = 1
        ElseIf TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            FluidToSetUp = MixtureFeatureLocalIstance.MixtureFeature
        End If

        ' The fluid name is set by every way of choosing a fluid (FormPure, FormPredefined,
        ' formDefine, a compressor map, a saved case); a new mixture may have no file name.
        If String.IsNullOrEmpty(FluidToSetUp.fluid) Then
            MsgBox("You must select a refrigerant.")
            tabMain.SelectedIndex = 0
            Exit Sub
        End If

        Dim Refprop As New RefpropClass
        Refprop.CAllRefpropSetUp(TypeRefrigerant, FluidToSetUp)
        FlagContolFluidOk = True
    End Sub

    ''' <summary>
    ''' Puts the motor waste-heat frame under the auxiliary-power frame, wherever the cycle or
    ''' compressor mode has just left that one (4 px apart, as the designer places them), and shows
    ''' it.
    ''' </summary>
    Private Sub SetElectricWasteFrame()
        FrameElecMotorComp1.Location = New Point(frmAuxiliaryPower.Left, frmAuxiliaryPower.Bottom + 4)
        FrameElecMotorComp1.Show()
    End Sub

    ''' <summary>
    ''' Holds the current tab while FlagLetTabPageChange is False, that is between
    ''' txtMiscEff_Leave's message about a bad effectiveness and a leave with the value in range,
    ''' unless the box is disabled (no LLSL-HX) or hidden (a two- or three-stage cycle), as it then
    ''' takes no part in the run.
    ''' </summary>
    Private Sub tabMain_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabMain.Selecting
        If Not FlagLetTabPageChange And txtMiscEff.Enabled And txtMiscEff.Visible Then
            e.Cancel = True
            ' Under Mono the click on the tab keeps the mouse captured while the box's message is
            ' shown, and the next click would go to the tab strip.
            tabMain.Capture = False
        End If
    End Sub

    ''' <summary>
    ''' Shared body of the Leave handlers below, all for boxes on tab 2, in the pattern of
    ''' txtCondHTFinRef_Leave: the text is parsed (empty or non-numeric text is refused), stored in
    ''' the unit table TypeControl (boxes with no table pass Nothing) and reformatted with
    ''' FormatDisp. A value for which IsOutOfRange is True is refused with Message while tab 2 is
    ''' shown; leaving it for another tab brings the user back to tab 2. A temperature is checked on
    ''' its SI row, so the limit is absolute zero in every unit system, and its message ends with
    ''' that limit in the user's unit.
    ''' </summary>
    Private Sub CheckTab2BoxOnLeave(ByVal Box As TextBox, ByVal TypeControl As String, ByVal FormatDisp As String,
                                    ByVal IsOutOfRange As Func(Of Double, Boolean), ByVal Message As String)
        Dim myConv As Double
        Dim ValueToCheck As Double
        Dim TZero As Double
        Dim UnitZeroTemp As String = Nothing

        Try
            myConv = CType(Box.Text, Double)
            ValueToCheck = myConv
            If TypeControl IsNot Nothing Then
                UpdateUnitsValue(Box.Name, TypeControl, myConv)
                If TypeControl = "Temperature" Then ValueToCheck = CDbl(DataSetUnit.Tables("Temperature").Rows(0).Item(Box.Name))
            End If
            Box.Text = String.Format(FormatDisp, myConv)

            If IsOutOfRange(ValueToCheck) And Me.tabMain.SelectedIndex = 2 Then
                If TypeControl = "Temperature" Then
                    TZero = CalculateTheAbsoluteZeroTemp(BordConditions.Unit, UnitZeroTemp)
                    Message = Message & " " & TZero & " " & UnitZeroTemp
                End If
                MsgBox(Message)
                Box.Focus()
                FlagContolsOk = False
            ElseIf IsOutOfRange(ValueToCheck) Then
                Me.tabMain.SelectedIndex = 2
                Box.Focus()
                FlagContolsOk = False
            End If
        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Box.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' The drop is a saturation temperature difference when BordConditions.InputTypeEvCondSat is
    ''' 0 and a pressure drop when it is 1, each kept in its own table as SetDp_DtUnit shows it.
    ''' </summary>
    Private Sub CheckDropOnLeave(ByVal Box As TextBox, ByVal HeatExchanger As String)
        If BordConditions.InputTypeEvCondSat = 1 Then
            CheckTab2BoxOnLeave(Box, "Pressure", FormatPDisp, Function(x) x < 0, "The " & HeatExchanger & " pressure drop cannot be negative.")
        Else
            CheckTab2BoxOnLeave(Box, "DTemperature", FormatTDisp, Function(x) x < 0, "The " & HeatExchanger & " saturation temperature drop cannot be negative.")
        End If
    End Sub

    ''' <summary>Efficiencies are fractions: 0 is refused, 1 is accepted.</summary>
    Private Sub CheckEfficiencyOnLeave(ByVal Box As TextBox, ByVal Name As String)
        CheckTab2BoxOnLeave(Box, Nothing, FormatEfficiencyStrings, Function(x) x <= 0 Or x > 1, "The " & Name & " must be greater than 0 and not greater than 1.")
    End Sub

    Private Sub TexPowerForControls_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexPowerForControls.Leave
        CheckTab2BoxOnLeave(TexPowerForControls, Nothing, FormatEfficiencyStrings, Function(x) x < 0, "The power for controls cannot be negative.")
    End Sub

    Private Sub TexblIsEffHighPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexblIsEffHighPressure2.Leave
        CheckEfficiencyOnLeave(TexblIsEffHighPressure2, "high-pressure compressor isentropic efficiency")
    End Sub

    Private Sub TexblIsEffLowPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexblIsEffLowPressure2.Leave
        CheckEfficiencyOnLeave(TexblIsEffLowPressure2, "low-pressure compressor isentropic efficiency")
    End Sub

    Private Sub TextElectricEfficiency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextElectricEfficiency.Leave
        CheckEfficiencyOnLeave(TextElectricEfficiency, "electric motor efficiency")
    End Sub

    Private Sub TextIsentropicEfficiency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextIsentropicEfficiency.Leave
        CheckEfficiencyOnLeave(TextIsentropicEfficiency, "isentropic efficiency")
    End Sub

    Private Sub TextVolumetricEfficiency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextVolumetricEfficiency.Leave
        CheckEfficiencyOnLeave(TextVolumetricEfficiency, "volumetric efficiency")
    End Sub

    Private Sub TxtDischargeLineDt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDischargeLineDt.Leave
        CheckTab2BoxOnLeave(TxtDischargeLineDt, "DTemperature", FormatTDisp, Function(x) x < 0, "The discharge line temperature drop cannot be negative.")
    End Sub

    Private Sub TxtExitTemperatureGasCooler_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtExitTemperatureGasCooler.Leave
        CheckTab2BoxOnLeave(TxtExitTemperatureGasCooler, "Temperature", FormatTDisp, Function(x) x <= 0, "The gas cooler exit temperature must be greater than")
    End Sub

    Private Sub TxtImposePressureGasCooler_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtImposePressureGasCooler.Leave
        CheckTab2BoxOnLeave(TxtImposePressureGasCooler, "Pressure", FormatPDisp, Function(x) x <= 0, "The gas cooler pressure must be greater than 0")
    End Sub

    Private Sub TxtIndoorFan_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtIndoorFan.Leave
        CheckTab2BoxOnLeave(TxtIndoorFan, Nothing, FormatEfficiencyStrings, Function(x) x < 0, "The indoor fan power cannot be negative.")
    End Sub

    Private Sub TxtOutdoorFan_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtOutdoorFan.Leave
        CheckTab2BoxOnLeave(TxtOutdoorFan, Nothing, FormatEfficiencyStrings, Function(x) x < 0, "The outdoor fan power cannot be negative.")
    End Sub

    Private Sub TxtSuctionLineDt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSuctionLineDt.Leave
        CheckTab2BoxOnLeave(TxtSuctionLineDt, "DTemperature", FormatTDisp, Function(x) x < 0, "The suction line temperature drop cannot be negative.")
    End Sub

    Private Sub txtCircuitTubesNumberCondRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCircuitTubesNumberCondRef.Leave
        CheckTab2BoxOnLeave(txtCircuitTubesNumberCondRef, Nothing, FormatNumOfCircDisp, Function(x) x < 1, "The condenser number of tubes per circuit must be at least 1.")
    End Sub

    Private Sub txtCircuitTubesNumberEvapRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCircuitTubesNumberEvapRef.Leave
        CheckTab2BoxOnLeave(txtCircuitTubesNumberEvapRef, Nothing, FormatNumOfCircDisp, Function(x) x < 1, "The evaporator number of tubes per circuit must be at least 1.")
    End Sub

    Private Sub txtCondDPRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondDPRef.Leave
        CheckDropOnLeave(txtCondDPRef, "condenser")
    End Sub

    Private Sub txtCondDiaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondDiaRef.Leave
        CheckTab2BoxOnLeave(txtCondDiaRef, "Length_1", FormatLengthDisp, Function(x) x <= 0, "The condenser tube inner diameter must be greater than zero.")
    End Sub

    Private Sub txtCondHTFAreaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondHTFAreaRatioRef.Leave
        CheckTab2BoxOnLeave(txtCondHTFAreaRatioRef, Nothing, FormatAreaRatio, Function(x) x <= 0, "The condenser HTF/refrigerant side area ratio must be greater than zero.")
    End Sub

    Private Sub txtCondSubRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondSubRef.Leave
        CheckTab2BoxOnLeave(txtCondSubRef, "DTemperature", FormatTDisp, Function(x) x < 0, "The condenser subcooling cannot be negative.")
    End Sub

    Private Sub txtCoolCap1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap1.Leave
        CheckTab2BoxOnLeave(txtCoolCap1, "Power", FormatPowerDisp, Function(x) x <= 0, "The cooling capacity must be greater than zero.")
    End Sub

    Private Sub txtCoolCap2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap2.Leave
        CheckTab2BoxOnLeave(txtCoolCap2, Nothing, FormatPowerDisp, Function(x) x <= 0, "The capacity multiplier must be greater than zero.")
    End Sub

    Private Sub txtCoolCap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap.Leave
        CheckTab2BoxOnLeave(txtCoolCap, "Power", FormatPowerDisp, Function(x) x <= 0, "The cooling capacity must be greater than zero.")
    End Sub

    Private Sub txtEVAPHTFoutRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVAPHTFoutRef.Leave
        CheckTab2BoxOnLeave(txtEVAPHTFoutRef, "Temperature", FormatTDisp, Function(x) x <= 0, "The evaporator HTF outlet temperature must be greater than")
    End Sub

    Private Sub txtEVAPUARef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVAPUARef.Leave
        ' The box holds UA or LMTD by optUA, each in its own table, as txtCondUARef_Leave.
        If optUA.Checked Then
            CheckTab2BoxOnLeave(txtEVAPUARef, "UA", FormatUADisp, Function(x) x <= 0, "The evaporator UA value must be greater than zero.")
        Else
            CheckTab2BoxOnLeave(txtEVAPUARef, "DTemperature", FormatTDisp, Function(x) x <= 0, "The evaporator LMTD value must be greater than zero")
        End If
    End Sub

    Private Sub txtElEff1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElEff1.Leave
        CheckEfficiencyOnLeave(txtElEff1, "electric motor efficiency")
    End Sub

    Private Sub txtElecEffHighPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElecEffHighPressure2.Leave
        CheckEfficiencyOnLeave(txtElecEffHighPressure2, "high-pressure compressor electric motor efficiency")
    End Sub

    Private Sub txtElecEffLowPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElecEffLowPressure2.Leave
        CheckEfficiencyOnLeave(txtElecEffLowPressure2, "low-pressure compressor electric motor efficiency")
    End Sub

    Private Sub txtEvapDPREf_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapDPRef.Leave
        CheckDropOnLeave(txtEvapDPRef, "evaporator")
    End Sub

    Private Sub txtEvapDiaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapDiaRef.Leave
        CheckTab2BoxOnLeave(txtEvapDiaRef, "Length_1", FormatLengthDisp, Function(x) x <= 0, "The evaporator tube inner diameter must be greater than zero.")
    End Sub

    Private Sub txtEvapHTFAreaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapHTFAreaRatioRef.Leave
        CheckTab2BoxOnLeave(txtEvapHTFAreaRatioRef, Nothing, FormatAreaRatio, Function(x) x <= 0, "The evaporator HTF/refrigerant side area ratio must be greater than zero.")
    End Sub

    Private Sub txtEvapHTFinRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapHTFinRef.Leave
        CheckTab2BoxOnLeave(txtEvapHTFinRef, "Temperature", FormatTDisp, Function(x) x <= 0, "The evaporator HTF inlet temperature must be greater than")
    End Sub

    Private Sub txtEvapSupRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapSupRef.Leave
        CheckTab2BoxOnLeave(txtEvapSupRef, "DTemperature", FormatTDisp, Function(x) x < 0, "The evaporator superheat cannot be negative.")
    End Sub

    Private Sub txtIsEff1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIsEff1.Leave
        CheckEfficiencyOnLeave(txtIsEff1, "first stage isentropic efficiency")
        ' A second stage that follows the first gets the new value.
        SetFistStageAssignEfficiency2()
    End Sub

    Private Sub txtIsEff2Stage1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIsEff2Stage1.Leave
        CheckEfficiencyOnLeave(txtIsEff2Stage1, "second stage isentropic efficiency")
    End Sub

    Private Sub txtNumOfCircCondRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumOfCircCondRef.Leave
        CheckTab2BoxOnLeave(txtNumOfCircCondRef, Nothing, FormatNumOfCircDisp, Function(x) x < 1, "The condenser number of circuits must be at least 1.")
    End Sub

    Private Sub txtNumOfCircEvapRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumOfCircEvapRef.Leave
        CheckTab2BoxOnLeave(txtNumOfCircEvapRef, Nothing, FormatNumOfCircDisp, Function(x) x < 1, "The evaporator number of circuits must be at least 1.")
    End Sub

    Private Sub txtTubeLengthCondRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTubeLengthCondRef.Leave
        CheckTab2BoxOnLeave(txtTubeLengthCondRef, "Length", FormatLengthDisp, Function(x) x <= 0, "The condenser tube length must be greater than zero.")
    End Sub

    Private Sub txtTubeLengthEvapRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTubeLengthEvapRef.Leave
        CheckTab2BoxOnLeave(txtTubeLengthEvapRef, "Length", FormatLengthDisp, Function(x) x <= 0, "The evaporator tube length must be greater than zero.")
    End Sub

    Private Sub txtVolEff1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVolEff1.Leave
        CheckEfficiencyOnLeave(txtVolEff1, "volumetric efficiency")
    End Sub

    Private Sub txtcomp1a_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1a.Leave
        CheckEfficiencyOnLeave(txtcomp1a, "low-pressure compressor first stage isentropic efficiency")
        ' A second stage that follows the first gets the new value.
        SetFistStageAssignEfficiency3()
    End Sub

    Private Sub txtcomp1b_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1b.Leave
        CheckEfficiencyOnLeave(txtcomp1b, "low-pressure compressor volumetric efficiency")
    End Sub

    Private Sub txtcomp1c_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1c.Leave
        CheckEfficiencyOnLeave(txtcomp1c, "low-pressure compressor electric motor efficiency")
    End Sub

    Private Sub txtcomp1d_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1d.Leave
        CheckEfficiencyOnLeave(txtcomp1d, "low-pressure compressor second stage isentropic efficiency")
    End Sub

    Private Sub txtcomp2a_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2a.Leave
        CheckEfficiencyOnLeave(txtcomp2a, "high-pressure compressor first stage isentropic efficiency")
        ' A second stage that follows the first gets the new value.
        SetSecondStageAssignEfficiency3()
    End Sub

    Private Sub txtcomp2b_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2b.Leave
        CheckEfficiencyOnLeave(txtcomp2b, "high-pressure compressor volumetric efficiency")
    End Sub

    Private Sub txtcomp2c_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2c.Leave
        CheckEfficiencyOnLeave(txtcomp2c, "high-pressure compressor electric motor efficiency")
    End Sub

    Private Sub txtcomp2d_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2d.Leave
        CheckEfficiencyOnLeave(txtcomp2d, "high-pressure compressor second stage isentropic efficiency")
    End Sub

    Private Sub txtlVolEffHighPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlVolEffHighPressure2.Leave
        CheckEfficiencyOnLeave(txtlVolEffHighPressure2, "high-pressure compressor volumetric efficiency")
    End Sub

    Private Sub txtlVolEffLowPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlVolEffLowPressure2.Leave
        CheckEfficiencyOnLeave(txtlVolEffLowPressure2, "low-pressure compressor volumetric efficiency")
    End Sub

End Class
