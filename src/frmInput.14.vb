Partial Public Class frmInput

    ''' <summary>Refrigerant codes as CallDllFortran passes them to the cycle calculation.</summary>
    Friend Enum enumRefrigerant
        Pure = 0
        PseudoPure_4Component = 1
        PseudoPure_5Component = 2
    End Enum

    Friend Sub ControlAndSetUpFluid()
    End Sub

    Private Sub SetElectricWasteFrame()
    End Sub

    Private Sub TexPowerForControls_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexPowerForControls.Leave
    End Sub

    Private Sub TexblIsEffHighPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexblIsEffHighPressure2.Leave
    End Sub

    Private Sub TexblIsEffLowPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexblIsEffLowPressure2.Leave
    End Sub

    Private Sub TextElectricEfficiency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextElectricEfficiency.Leave
    End Sub

    Private Sub TextIsentropicEfficiency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextIsentropicEfficiency.Leave
    End Sub

    Private Sub TextVolumetricEfficiency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextVolumetricEfficiency.Leave
    End Sub

    Private Sub TxtDischargeLineDt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDischargeLineDt.Leave
    End Sub

    Private Sub TxtExitTemperatureGasCooler_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtExitTemperatureGasCooler.Leave
    End Sub

    Private Sub TxtImposePressureGasCooler_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtImposePressureGasCooler.Leave
    End Sub

    Private Sub TxtIndoorFan_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtIndoorFan.Leave
    End Sub

    Private Sub TxtOutdoorFan_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtOutdoorFan.Leave
    End Sub

    Private Sub TxtSuctionLineDt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSuctionLineDt.Leave
    End Sub

    Private Sub txtCircuitTubesNumberCondRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCircuitTubesNumberCondRef.Leave
    End Sub

    Private Sub txtCircuitTubesNumberEvapRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCircuitTubesNumberEvapRef.Leave
    End Sub

    Private Sub txtCondDPRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondDPRef.Leave
    End Sub

    Private Sub txtCondDiaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondDiaRef.Leave
    End Sub

    Private Sub txtCondHTFAreaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondHTFAreaRatioRef.Leave
    End Sub

    Private Sub txtCondSubRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondSubRef.Leave
    End Sub

    Private Sub txtCoolCap1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap1.Leave
    End Sub

    Private Sub txtCoolCap2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap2.Leave
    End Sub

    Private Sub txtCoolCap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap.Leave
    End Sub

    Private Sub txtEVAPHTFoutRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVAPHTFoutRef.Leave
    End Sub

    Private Sub txtEVAPUARef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVAPUARef.Leave
    End Sub

    Private Sub txtElEff1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElEff1.Leave
    End Sub

    Private Sub txtElecEffHighPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElecEffHighPressure2.Leave
    End Sub

    Private Sub txtElecEffLowPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElecEffLowPressure2.Leave
    End Sub

    Private Sub txtEvapDPREf_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapDPRef.Leave
    End Sub

    Private Sub txtEvapDiaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapDiaRef.Leave
    End Sub

    Private Sub txtEvapHTFAreaRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapHTFAreaRatioRef.Leave
    End Sub

    Private Sub txtEvapHTFinRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapHTFinRef.Leave
    End Sub

    Private Sub txtEvapSupRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvapSupRef.Leave
    End Sub

    Private Sub txtIsEff1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIsEff1.Leave
    End Sub

    Private Sub txtIsEff2Stage1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIsEff2Stage1.Leave
    End Sub

    Private Sub txtNumOfCircCondRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumOfCircCondRef.Leave
    End Sub

    Private Sub txtNumOfCircEvapRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumOfCircEvapRef.Leave
    End Sub

    Private Sub txtTubeLengthCondRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTubeLengthCondRef.Leave
    End Sub

    Private Sub txtTubeLengthEvapRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTubeLengthEvapRef.Leave
    End Sub

    Private Sub txtVolEff1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVolEff1.Leave
    End Sub

    Private Sub txtcomp1a_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1a.Leave
    End Sub

    Private Sub txtcomp1b_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1b.Leave
    End Sub

    Private Sub txtcomp1c_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1c.Leave
    End Sub

    Private Sub txtcomp1d_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp1d.Leave
    End Sub

    Private Sub txtcomp2a_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2a.Leave
    End Sub

    Private Sub txtcomp2b_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2b.Leave
    End Sub

    Private Sub txtcomp2c_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2c.Leave
    End Sub

    Private Sub txtcomp2d_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomp2d.Leave
    End Sub

    Private Sub txtlVolEffHighPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlVolEffHighPressure2.Leave
    End Sub

    Private Sub txtlVolEffLowPressure2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlVolEffLowPressure2.Leave
    End Sub

End Class
