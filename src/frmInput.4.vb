' Switches the compressor section of the input form between entering efficiencies and choosing a
' compressor map. It also reconfigures the form for the two-stage economizer, two-stage
' intercooled and three-stage economizer cycles. The mode switch flips
' CompressorEfficienciesSelected and then rebuilds the layout in CompressorControlsManagement,
' which moves three frames by the height difference of the two system-cooling frames and copies
' the cooling capacity into the box that becomes visible. Choosing a multi-stage cycle opens a
' modal frmStages dialog, unless a saved file is being read, to collect per-stage flags that
' decide whether each second-stage isentropic efficiency is typed in or copied from the first
' stage. The economizer option handlers dispatch on the checked cycle type to enable or disable
' the intermediate pressure boxes.
Imports System.Math

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Variables used by the programmer relating to the compressor's section"

#End Region

    ''' <summary>
    ''' Rebuilds the compressor panel for the mode held in CompressorEfficienciesSelected, so it
    ''' must run after that flag changes. It reads FlagSystemCoolingPosition to know whether the
    ''' lower frames currently sit in the raised position.
    ''' </summary>
    Private Sub CompressorControlsManagement()

        Dim vertical_shift As Integer
        Dim Point_FraSystemCoolingEfficiency As New Point
        Dim Point_frmAuxiliaryPower As New Point
        Dim Point_FrameElecMotorComp1 As New Point

        ' The map-mode frame's height minus the efficiency-mode frame's height is how far the
        ' frames below must move. For example, heights 200 and 120 give 80, so fraVaporLine at
        ' Y=300 goes to 220 in efficiency mode and back to 300 in map mode.
        vertical_shift = fraSystemCooling2.Height - fraSystemCooling1.Height
        Point_FraSystemCoolingEfficiency = fraVaporLine.Location
        Point_frmAuxiliaryPower = frmAuxiliaryPower.Location
        Point_FrameElecMotorComp1 = FrameElecMotorComp1.Location

        If CompressorEfficienciesSelected Then

            lblFract_SelectMap.Text = "(Fractions)"
            lblFract_SelectMap.TextAlign = ContentAlignment.TopRight

            lblIsentropicEfficiency.Show()
            TextIsentropicEfficiency.Show()
            PressureRatioCheck.Show()
            lblVolumetricEfficiency.Show()
            TextVolumetricEfficiency.Show()
            lblElectricEfficiency.Show()
            TextElectricEfficiency.Show()

            cboCompMaps.Hide()
            ButNewMap.Hide()
            ButEditMap.Hide()
            ButDelMap.Hide()
            ButSwitchEfficiencyMaps.Text = "Swich to Maps"

            fraChangeRefrigerant.Show()
            fraChangeRefrigerantCompMap.Hide()
            fraSystemCooling1.Show()
            fraSystemCooling2.Hide()
            ' The flag records that the frames have been raised, so a repeated call in the same
            ' mode reassigns their current locations instead of shifting them a second time.
            If Not FlagSystemCoolingPosition Then
                fraVaporLine.Location = New Point(Point_FraSystemCoolingEfficiency.X, Point_FraSystemCoolingEfficiency.Y - vertical_shift)
                frmAuxiliaryPower.Location = New Point(Point_frmAuxiliaryPower.X, Point_frmAuxiliaryPower.Y - vertical_shift)
                FrameElecMotorComp1.Location = New Point(Point_FrameElecMotorComp1.X, Point_FrameElecMotorComp1.Y - vertical_shift)
                FlagSystemCoolingPosition = True
            Else
                fraVaporLine.Location = New Point(Point_FraSystemCoolingEfficiency.X, Point_FraSystemCoolingEfficiency.Y)
                frmAuxiliaryPower.Location = New Point(Point_frmAuxiliaryPower.X, Point_frmAuxiliaryPower.Y)
                FrameElecMotorComp1.Location = New Point(Point_FrameElecMotorComp1.X, Point_FrameElecMotorComp1.Y)
            End If

            ' Copies the capacity from the map-mode box into the efficiency-mode box. If the
            ' source text is not numeric, CDbl throws InvalidCastException, which is swallowed,
            ' leaving the target box and its units value untouched.
            Try
                txtCoolCap.Text = String.Format(FormatPowerDisp, CDbl(txtCoolCap1.Text))
                UpdateUnitsValue(txtCoolCap.Name, "Power", CDbl(txtCoolCap.Text), -1)
            Catch ex As InvalidCastException
            End Try

        Else

            lblFract_SelectMap.Text = "Selected Compressor Map"
            lblFract_SelectMap.TextAlign = ContentAlignment.TopCenter

            lblIsentropicEfficiency.Hide()
            TextIsentropicEfficiency.Hide()
            PressureRatioCheck.Hide()
            ' Clearing a set check raises PressureRatioCheck_CheckedChanged, which re-enables
            ' TextIsentropicEfficiency before efficiency mode is next shown.
            PressureRatioCheck.Checked = False
            lblVolumetricEfficiency.Hide()
            TextVolumetricEfficiency.Hide()
            lblElectricEfficiency.Hide()
            TextElectricEfficiency.Hide()

            cboCompMaps.Show()
            ' The shown map becomes the selected one (binding the list raised no change with an id).
            cboCompMaps_SelectedIndexChanged(Nothing, Nothing)
            ButNewMap.Show()
            ButEditMap.Show()
            ButDelMap.Show()
            ButSwitchEfficiencyMaps.Text = "Swich to Efficiencies"

            fraChangeRefrigerant.Hide()
            fraChangeRefrigerantCompMap.Show()
            fraSystemCooling1.Hide()
            fraSystemCooling2.Show()
            ' Reverse of the efficiency branch: the frames are lowered by the same shift only when
            ' the flag says they were raised, and then the flag is cleared.
            If FlagSystemCoolingPosition Then
                fraVaporLine.Location = New Point(Point_FraSystemCoolingEfficiency.X, Point_FraSystemCoolingEfficiency.Y + vertical_shift)
                frmAuxiliaryPower.Location = New Point(Point_frmAuxiliaryPower.X, Point_frmAuxiliaryPower.Y + vertical_shift)
                FrameElecMotorComp1.Location = New Point(Point_FrameElecMotorComp1.X, Point_FrameElecMotorComp1.Y + vertical_shift)
                FlagSystemCoolingPosition = False
            Else
                fraVaporLine.Location = New Point(Point_FraSystemCoolingEfficiency.X, Point_FraSystemCoolingEfficiency.Y)
                frmAuxiliaryPower.Location = New Point(Point_frmAuxiliaryPower.X, Point_frmAuxiliaryPower.Y)
                FrameElecMotorComp1.Location = New Point(Point_FrameElecMotorComp1.X, Point_FrameElecMotorComp1.Y)
            End If
            ' Same transfer in the opposite direction, from the efficiency-mode box into the
            ' map-mode box, with non-numeric text again ignored.
            Try
                txtCoolCap1.Text = String.Format(FormatPowerDisp, CDbl(txtCoolCap.Text))
                UpdateUnitsValue(txtCoolCap1.Name, "Power", CDbl(txtCoolCap1.Text), -1)
            Catch ex As InvalidCastException
            End Try
        End If


        ' Runs in both modes, after every frame has been placed.
        SetElectricWasteFrame()

    End Sub

    Private Sub ButSwitchToMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSwitchEfficiencyMaps.Click

        ' The flag must flip before CompressorControlsManagement runs, because that method reads
        ' it to choose the layout.
        CompressorEfficienciesSelected = Not CompressorEfficienciesSelected

        ' Whenever optCoolingCapacity is found unchecked, it is checked before the layout is
        ' rebuilt.
        If Not optCoolingCapacity.Checked And Not optCoolingCapacity.Checked Then optCoolingCapacity.Checked = True

        CompressorControlsManagement()

    End Sub

    Private Sub PressureRatioCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PressureRatioCheck.CheckedChanged

        ' While the pressure-ratio check is on, the isentropic efficiency is not typed in, so its
        ' box is disabled.
        If PressureRatioCheck.Checked Then
            TextIsentropicEfficiency.Enabled = False
        Else
            TextIsentropicEfficiency.Enabled = True

        End If

    End Sub

    Private Sub cmdcomp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcomp2.Click
        ' Toggles independent entry for the first three-stage compressor, then refreshes its box
        ' and button caption.
        CompAssignSecStageIsEfficiency_1 = Not CompAssignSecStageIsEfficiency_1
        SetFistStageAssignEfficiency3()
    End Sub
    ''' <summary>
    ''' The button caption names what the next click will do. When the flag is off, txtcomp1d is
    ''' disabled and overwritten with the first-stage value from txtcomp1a.
    ''' </summary>
    Private Sub SetFistStageAssignEfficiency3()
        If CompAssignSecStageIsEfficiency_1 Then
            txtcomp1d.Enabled = True
            cmdcomp2.Text = "Use 1st Stage Isentropic Efficiency for 2nd Stage"
        Else
            txtcomp1d.Enabled = False
            cmdcomp2.Text = "Assign 2nd Stage Isentropic Efficiency Independently of 1st Stage"
            txtcomp1d.Text = txtcomp1a.Text
        End If
    End Sub
    Private Sub cmdcomp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcomp3.Click
        CompAssignSecStageIsEfficiency_2 = Not CompAssignSecStageIsEfficiency_2
        SetSecondStageAssignEfficiency3()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so all the work is guarded by Checked.
    ''' </summary>
    Private Sub optCycleType_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCycleType_1.CheckedChanged
        Dim frmTmp2Stages As frmStages
        If optCycleType_1.Checked Then
            frmTmp2Stages = New frmStages()
            imgDiagram_0.Image = My.Resources.Two_Stage_Economizer
            opt3EconOptimize_0.Show()
            opt3EconOptimize_1.Show()
            opt3EconOptimize_2.Hide()
            TextIntermediatePressure.Show()
            lblIntermediatePressure.Hide()
            lblIntermediatePressureUnit.Show()
            lblIntermediatePressureHighStage.Hide()
            TextIntermediatePressureHighStage.Hide()
            lblUnitIntermediatePressureHighStage.Hide()
            lblIntermediatePressureLowStage.Hide()
            TextIntermediatePressureLowStage.Hide()
            lblUnitIntermediatePressureLowStage.Hide()
            txtMiscEff.Hide()
            lblUnitMiscEff.Hide()

            opt3EconOptimize_0.Text = "Impose intermediate pressure:"
            opt3EconOptimize_1.Text = "Optimize intermediate pressure"
            ' The form is disabled while the modal dialog is open. When a saved file is being
            ' read, the dialog is skipped and CompAssignSecStageIsEfficiency_TwoStage keeps its
            ' loaded value, but the dialog object is still created and disposed.
            Me.Enabled = False
            If Not FlagRadingASavedFile Then
                frmTmp2Stages.FlagChiamante = 1
                frmTmp2Stages.ShowDialog()
                CompAssignSecStageIsEfficiency_TwoStage = frmTmp2Stages.FirstCompressorSpecifyEff
            End If
            Me.Enabled = True
            frmTmp2Stages.Dispose()

            SetElectricWasteFrame()
            frameComp0.Hide()
            frameComp1.Show()
            frameComp2.Hide()
            frameComp3.Hide()
            ' Applies the stage flag just obtained, then the intermediate pressure state for
            ' whichever economizer option is checked.
            SetFistStageAssignEfficiency2()
            ChangeTwoStage()
            ' With no option checked, ChangeTwoStage leaves the box alone. Checking the first
            ' option raises its handler, which calls ChangeTwoStage again with a defined choice.
            If Not opt3EconOptimize_0.Checked And Not opt3EconOptimize_1.Checked Then
                opt3EconOptimize_0.Checked = True
            End If
        End If
    End Sub
    Private Sub SetFistStageAssignEfficiency2()
        If CompAssignSecStageIsEfficiency_TwoStage Then
            txtIsEff2Stage1.Enabled = True
            cmdcomp1.Text = "Use 1st Stage Isentropic Efficiency for 2nd Stage"
        Else
            txtIsEff2Stage1.Enabled = False
            cmdcomp1.Text = "Assign 2nd Stage Isentropic Efficiency Independently of 1st Stage"
            txtIsEff2Stage1.Text = txtIsEff1.Text
        End If
    End Sub
    ''' <summary>
    ''' The intercooled cycle offers no economizer options, so its intermediate pressure is always
    ''' editable. It also clears FlagTranscritical and shows the condenser frame instead of the gas
    ''' cooler.
    ''' </summary>
    Private Sub optCycleType_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCycleType_2.CheckedChanged
        If optCycleType_2.Checked Then
            imgDiagram_0.Image = My.Resources.Two_Stage_Compression_with_Intercooling
            opt3EconOptimize_0.Hide()
            opt3EconOptimize_1.Hide()
            opt3EconOptimize_2.Hide()
            TextIntermediatePressure.Show()
            lblIntermediatePressure.Show()
            lblIntermediatePressureUnit.Show()
            lblIntermediatePressureHighStage.Hide()
            TextIntermediatePressureHighStage.Hide()
            lblUnitIntermediatePressureHighStage.Hide()
            lblIntermediatePressureLowStage.Hide()
            TextIntermediatePressureLowStage.Hide()
            lblUnitIntermediatePressureLowStage.Hide()
            txtMiscEff.Hide()
            lblUnitMiscEff.Hide()

            TextIntermediatePressure.Enabled = True
            FlagTranscritical = False
            frameCond.Show()
            frameGasCooler.Hide()
            SetElectricWasteFrame()
            frameComp0.Hide()
            frameComp1.Hide()
            frameComp2.Show()
            frameComp3.Hide()

        End If
    End Sub
    Private Sub optCycleType_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCycleType_3.CheckedChanged
        Dim frmTmp3Stages As frmStages
        If optCycleType_3.Checked Then
            frmTmp3Stages = New frmStages()
            imgDiagram_0.Image = My.Resources.Three_Stage_Economizer
            opt3EconOptimize_0.Show()
            opt3EconOptimize_1.Hide()
            opt3EconOptimize_2.Show()
            TextIntermediatePressure.Hide()
            lblIntermediatePressure.Hide()
            lblIntermediatePressureUnit.Hide()
            lblIntermediatePressureHighStage.Show()
            TextIntermediatePressureHighStage.Show()
            lblUnitIntermediatePressureHighStage.Show()
            lblIntermediatePressureLowStage.Show()
            TextIntermediatePressureLowStage.Show()
            lblUnitIntermediatePressureLowStage.Show()
            txtMiscEff.Hide()
            lblUnitMiscEff.Hide()
            ' For three stages the choice is between opt3EconOptimize_0, which loses its caption
            ' and is sent behind other controls, and opt3EconOptimize_2, with separate high- and
            ' low-stage pressures.
            opt3EconOptimize_0.Text = ""
            opt3EconOptimize_0.SendToBack()
            ' Same modal pattern as the two-stage cycle, with FlagChiamante set to 2.
            Me.Enabled = False
            If Not FlagRadingASavedFile Then
                frmTmp3Stages.FlagChiamante = 2
                frmTmp3Stages.ShowDialog()
                ' Both per-stage flags are read only when the dialog was shown, so loaded values
                ' are kept otherwise.
                CompAssignSecStageIsEfficiency_1 = frmTmp3Stages.FirstCompressorSpecifyEff
                CompAssignSecStageIsEfficiency_2 = frmTmp3Stages.SecondCompressorSpecifyEff
            End If
            Me.Enabled = True
            frmTmp3Stages.Dispose()
            FlagTranscritical = False


            frameCond.Show()
            frameGasCooler.Hide()
            SetElectricWasteFrame()

            frameComp0.Hide()
            frameComp1.Hide()
            frameComp2.Hide()
            frameComp3.Show()
            ' Both stage flags are applied before a default economizer option is chosen. Checking
            ' opt3EconOptimize_0 here raises its handler, which runs ChangeThreeStage.
            SetFistStageAssignEfficiency3()
            SetSecondStageAssignEfficiency3()
            If Not opt3EconOptimize_0.Checked And Not opt3EconOptimize_2.Checked Then
                opt3EconOptimize_0.Checked = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Mirror of SetFistStageAssignEfficiency3 for the second compressor: txtcomp2d follows
    ''' txtcomp2a unless independent entry is on.
    ''' </summary>
    Private Sub SetSecondStageAssignEfficiency3()
        If CompAssignSecStageIsEfficiency_2 Then
            txtcomp2d.Enabled = True
            cmdcomp3.Text = "Use 1st Stage Isentropic Efficiency for 2nd Stage"
        Else
            txtcomp2d.Enabled = False
            cmdcomp3.Text = "Assign 2nd Stage Isentropic Efficiency Independently of 1st Stage"
            txtcomp2d.Text = txtcomp2a.Text
        End If
    End Sub
    ''' <summary>
    ''' Enables the intermediate pressure when it is imposed and disables it when it is optimized.
    ''' With neither option checked, the enabled state is left as it was.
    ''' </summary>
    Private Sub ChangeTwoStage()
        If opt3EconOptimize_0.Checked Then
            TextIntermediatePressure.Enabled = True
        ElseIf opt3EconOptimize_1.Checked Then
            TextIntermediatePressure.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the two three-stage pressure boxes, which are always enabled or disabled
    ''' together.
    ''' </summary>
    Private Sub ChangeThreeStage()
        If opt3EconOptimize_0.Checked Then
            TextIntermediatePressureHighStage.Enabled = True
            TextIntermediatePressureLowStage.Enabled = True
        ElseIf opt3EconOptimize_2.Checked Then
            TextIntermediatePressureHighStage.Enabled = False
            TextIntermediatePressureLowStage.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Toggles independent second-stage entry for the two-stage cycle and refreshes txtIsEff2Stage1
    ''' and the caption of cmdcomp1.
    ''' </summary>
    Private Sub cmdcomp1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcomp1.Click
        CompAssignSecStageIsEfficiency_TwoStage = Not CompAssignSecStageIsEfficiency_TwoStage
        SetFistStageAssignEfficiency2()
    End Sub

    ''' <summary>
    ''' Dispatches on the cycle type. The intercooled cycle hides these options and is not handled,
    ''' and this handler is the only place ChangeThreeStage is called from.
    ''' </summary>
    Private Sub opt3EconOptimize_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt3EconOptimize_0.CheckedChanged
        If optCycleType_0.Checked Then
            ChangeSingleStage()
        ElseIf optCycleType_1.Checked Then
            ChangeTwoStage()
        ElseIf optCycleType_3.Checked Then
            ChangeThreeStage()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to opt3EconOptimize_2 and dispatches only for cycle
    ''' types 0 and 1, so ChangeThreeStage is never called from here.
    ''' </summary>
    Private Sub opt3EconOptimize_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt3EconOptimize_2.CheckedChanged
        If optCycleType_0.Checked Then
            ChangeSingleStage()
        ElseIf optCycleType_1.Checked Then
            ChangeTwoStage()
        End If
    End Sub

End Class
