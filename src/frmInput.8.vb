' Checks the input form before a run and reports the outcome in the shared flag FlagContolsOk,
' which starts True and is set False at the first failed check. VerifyInput works through a fixed
' order: required option groups, the evaporator fields, either the gas cooler (transcritical) or
' the condenser, the compressor inputs for the chosen cycle type, then the fields common to every
' run. Field checks are done by calling each text box's Leave handler directly and stopping as
' soon as the flag turns False. On a failure the user sees one message, and the relevant tab and
' control get focus. A separate private helper reads one compressor's general row and its
' coefficient rows from the XML compressor database.
Option Explicit On
Imports System.Math
Imports System.IO
Imports System.Data
Imports EES_COMPONENTS
Partial Public Class frmInput

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each failure leaves FlagContolsOk False and stops further checks, so callers should read the
    ''' flag after this returns and proceed only when it is True.
    ''' </summary>
    Friend Sub VerifyInput()

        ' Both values keep the Double default of 0 unless TypeRefrigerant is 0, 1 or 2; they are
        ' used only by the transcritical gas cooler checks further down.
        Dim CriticalTemperature As Double
        Dim CriticalPressure As Double
        Dim CulterIndex As Integer = BordConditions.UnitInteger

        ' When the fluid check has already failed, the method exits with no message and no tab
        ' change.
        If Not FlagContolFluidOk Then
            FlagContolsOk = False
            Exit Sub

        ElseIf TypeRefrigerant = 0 Then
            CriticalTemperature = PureFluidFeatureLocalIstance.FluidFeature.tc
            CriticalPressure = PureFluidFeatureLocalIstance.FluidFeature.pc
        ElseIf TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            CriticalTemperature = MixtureFeatureLocalIstance.MixtureFeature.tc
            CriticalPressure = MixtureFeatureLocalIstance.MixtureFeature.pc
        End If

        ' The flag is set True first so that later steps, including the Leave handlers called
        ' below, only ever need to clear it.
        FlagContolsOk = True
        ' In this ElseIf chain only the first missing option group is reported, so the user fixes
        ' the groups one at a time across repeated calls.
        If Not (_optSimulate_0.Checked) And Not (_optSimulate_2.Checked) Then
            tabMain.SelectedIndex = 2
            frameUAAndPressureDrop.Focus()
            MsgBox("You must select a simulation case.")
            FlagContolsOk = False

        ElseIf Not (optUA.Checked) And Not (optLMTD.Checked) Then
            tabMain.SelectedIndex = 2
            FameLMTDUAPanel.Focus()
            MsgBox("You must select a UA/LMTD rapresentation.")
            FlagContolsOk = False

        ElseIf Not (_optEvapType_0.Checked) And Not (_optEvapType_1.Checked) And Not (_optEvapType_2.Checked) Then
            tabMain.SelectedIndex = 2
            frameEvap.Focus()
            MsgBox("You must select an evaporator type.")
            FlagContolsOk = False

        ElseIf (_optSimulate_2.Checked Or _optSimulate_1Check.Checked) And Not (SmoothEvapRad.Checked) And Not (EnhancedEvapRad.Checked) Then
            tabMain.SelectedIndex = 2
            frameEvap.Focus()
            MsgBox("You must select an evaporator tube type.")
            FlagContolsOk = False

        Else
            ' The optimization yes/no choice is required only for the _optSimulate_2 case.
            If _optSimulate_2.Checked Then
                If Not (optEvapOptYesNo_0.Checked) And Not (optEvapOptYesNo_1.Checked) Then
                    tabMain.SelectedIndex = 2
                    frameEvap.Focus()
                    MsgBox("You must select an evaporator optimization case.")
                    FlagContolsOk = False
                    Exit Sub
                End If
            End If

            ' The Leave handlers are called with Nothing for sender and event args, so they are
            ' reused as field validators. The flag test after each call stops at the first handler
            ' that cleared it.
            txtEvapHTFinRef_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            txtEVAPHTFoutRef_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            ' UA and pressure drop fields are checked only when _optSimulate_2 is not selected.
            If Not _optSimulate_2.Checked Then
                txtEVAPUARef_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtEvapDPREf_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub
            End If

            txtEvapSupRef_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            ' The area, diameter, tube length, tubes per circuit and circuit count fields are
            ' checked only in the _optSimulate_1Check case.
            If _optSimulate_1Check.Checked Then

                txtEvapHTFAreaRef_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtEvapDiaRef_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtTubeLengthEvapRef_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtCircuitTubesNumberEvapRef_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtNumOfCircEvapRef_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

            End If

            ' The evaporator HTF must cool down across the unit. An inlet of 12 and an outlet of 7
            ' passes, while 7 and 7 fails. CDbl works on the raw text, so text that is not numeric
            ' raises a conversion exception here instead of showing a message.
            If CDbl(txtEvapHTFinRef.Text) <= CDbl(txtEVAPHTFoutRef.Text) Then
                MsgBox("The evaporator HTF inlet temperature must be greater than the HTF outlet temperature.")
                tabMain.SelectedIndex = 2
                txtEvapHTFinRef.Focus()
                FlagContolsOk = False

            ElseIf FlagTranscritical Then
                If Not (optGCOptimize.Checked) And Not (optGCPress.Checked) Then
                    MsgBox("You must select optimization case.")
                    tabMain.SelectedIndex = 2
                    optGCOptimize.Focus()
                    FlagContolsOk = False
                    Exit Sub
                End If

                If optGCPress.Checked Then
                    ' The handler's flag is not tested here. Instead, the stored value in the
                    ' DataSetUnit "Pressure" table, column named after the text box, is compared
                    ' with the critical pressure.
                    TxtImposePressureGasCooler_Leave(Nothing, Nothing)

                    ' The comparison is strict. With a critical pressure of 100, an imposed
                    ' pressure of exactly 100 is accepted and 99 is rejected.
                    If CDbl(DataSetUnit.Tables("Pressure").Rows(0).Item(TxtImposePressureGasCooler.Name)) < CriticalPressure Then
                        MsgBox("The pressure must be grater than the critical pressure")
                        tabMain.SelectedIndex = 2
                        TxtImposePressureGasCooler.Focus()
                        FlagContolsOk = False
                        Exit Sub
                    End If

                    TxtExitTemperatureGasCooler_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                Else
                    TxtExitTemperatureGasCooler_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                    ' Unlike the pressure test, equality fails here. With a critical temperature
                    ' of 30, an exit temperature of 30 is rejected and 30.1 is accepted.
                    If CDbl(DataSetUnit.Tables("Temperature").Rows(0).Item(TxtExitTemperatureGasCooler.Name)) <= CriticalTemperature Then
                        MsgBox("Gas cooler exit temperature must be grater than the critical temperature")
                        tabMain.SelectedIndex = 2
                        TxtExitTemperatureGasCooler.Focus()
                        FlagContolsOk = False
                        Exit Sub
                    End If

                End If

            Else
                ' Condenser type, tube type and optimization choice follow the same rules as the
                ' evaporator ones above.
                If Not (_optCondType_0.Checked) And Not (_optCondType_1.Checked) And Not (_optCondType_2.Checked) Then
                    tabMain.SelectedIndex = 2
                    frameCond.Focus()
                    MsgBox("You must select a condenser type.")
                    FlagContolsOk = False
                    Exit Sub

                ElseIf (_optSimulate_2.Checked Or _optSimulate_1Check.Checked) And Not (SmoothCondRad.Checked) _
                And Not (EnhancedCondRad.Checked) Then
                    tabMain.SelectedIndex = 2
                    frameCond.Focus()
                    MsgBox("You must select a condenser tube type.")
                    FlagContolsOk = False
                    Exit Sub

                End If

                If _optSimulate_2.Checked Then
                    If Not (optCondOptYesNo_0.Checked) And Not (optCondOptYesNo_1.Checked) Then
                        tabMain.SelectedIndex = 2
                        frameCond.Focus()
                        MsgBox("You must select a condenser optimization case.")
                        FlagContolsOk = False
                        Exit Sub
                    End If
                End If

                ' The condenser field checks and the HTF comparison below run only when
                ' _optSimulate_0 is selected.
                If _optSimulate_0.Checked Then

                    txtCondHTFinRef_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                    txtCondHTFoutRef_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                    If Not _optSimulate_2.Checked Then

                        txtCondUARef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub

                        txtCondDPRef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub
                    End If

                    txtCondSubRef_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                    If _optSimulate_1Check.Checked Then

                        txtCondHTFAreaRef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub

                        txtCondDiaRef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub

                        txtTubeLengthCondRef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub

                        txtCircuitTubesNumberCondRef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub

                        txtNumOfCircCondRef_Leave(Nothing, Nothing)
                        If Not FlagContolsOk Then Exit Sub

                    End If

                    ' This is the reverse of the evaporator rule, because the condenser HTF must
                    ' heat up. An inlet of 30 and an outlet of 35 passes, while 35 and 30 fails.
                    If CDbl(txtCondHTFinRef.Text) >= CDbl(txtCondHTFoutRef.Text) Then
                        MsgBox("The condenser HTF outlet temperature must be greater than the HTF inlet temperature.")
                        tabMain.SelectedIndex = 2
                        txtCondHTFinRef.Focus()
                        FlagContolsOk = False
                        Exit Sub
                    End If
                End If
            End If

            ' Which compressor inputs are checked depends on the cycle type option. If no cycle
            ' type is selected, none of these checks run.
            If optCycleType_0.Checked Then
                If opt3EconOptimize_1.Checked Then
                    ' The miscellaneous efficiency field is validated only when opt3EconOptimize_1
                    ' is selected.
                    txtMiscEff_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub
                End If

                ' Either the three efficiency fields are validated, or a compressor map must be
                ' chosen from cboCompMaps.
                If CompressorEfficienciesSelected Then
                    TextVolumetricEfficiency_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub
                    TextElectricEfficiency_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub
                    TextIsentropicEfficiency_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                Else
                    ' A SelectedValue that converts to 0 or less is treated as no map selected.
                    If CInt(cboCompMaps.SelectedValue) <= 0 Then
                        MsgBox("You must select a compressor map.")
                        tabMain.SelectedIndex = 2
                        cboCompMaps.Focus()
                        FlagContolsOk = False
                        Exit Sub
                    End If

                End If

            ElseIf optCycleType_1.Checked Then
                If opt3EconOptimize_0.Checked Then
                    ' Here the intermediate pressure field is checked only when opt3EconOptimize_0
                    ' is selected, whereas the optCycleType_2 branch always checks it.
                    TextIntermediatePressure_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub
                End If

                txtIsEff2Stage1_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtVolEff1_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtIsEff1_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtElEff1_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

            ElseIf optCycleType_2.Checked Then

                TextIntermediatePressure_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtlVolEffHighPressure2_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtElecEffHighPressure2_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                TexblIsEffHighPressure2_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtlVolEffLowPressure2_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtElecEffLowPressure2_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                TexblIsEffLowPressure2_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

            ElseIf optCycleType_3.Checked Then
                ' This cycle type needs either opt3EconOptimize_0 or opt3EconOptimize_2. Only _0
                ' requires the two economizer fields and the pressure order check below.
                If Not opt3EconOptimize_0.Checked And Not opt3EconOptimize_2.Checked Then
                    tabMain.SelectedIndex = 2
                    opt3EconOptimize_0.Focus()
                    MsgBox("You must select optimization case.")
                    FlagContolsOk = False
                    Exit Sub
                End If

                If opt3EconOptimize_0.Checked Then

                    TextEconomizer1_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub

                    TextEconomizer2_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub


                    ' The low-stage intermediate pressure must be strictly below the high-stage
                    ' one, so 5 and 5 fails. Unlike the other checks, this one selects tab 1.
                    If CDbl(TextIntermediatePressureLowStage.Text) >= CDbl(TextIntermediatePressureHighStage.Text) Then
                        MsgBox("The high-pressure cannot be less than or equal to the low-pressure.")
                        tabMain.SelectedIndex = 1
                        TextIntermediatePressureLowStage.Focus()
                        FlagContolsOk = False
                        Exit Sub
                    End If
                End If

                txtcomp1a_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp1b_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp1c_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp1d_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp2a_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp2b_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp2c_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

                txtcomp2d_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub

            End If


            ' The same flag that chose between efficiencies and a map above also decides which
            ' cooling capacity field is checked. In map mode, optCoolingCapacity picks between
            ' txtCoolCap1 and txtCoolCap2.
            If CompressorEfficienciesSelected Then
                txtCoolCap_Leave(Nothing, Nothing)
                If Not FlagContolsOk Then Exit Sub
            Else
                If optCoolingCapacity.Checked Then
                    txtCoolCap1_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub
                Else
                    txtCoolCap2_Leave(Nothing, Nothing)
                    If Not FlagContolsOk Then Exit Sub
                End If
            End If


            ' Line temperature differences, fan powers and controls power are checked for every
            ' case.
            TxtSuctionLineDt_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            TxtDischargeLineDt_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            TxtIndoorFan_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            TxtOutdoorFan_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            TexPowerForControls_Leave(Nothing, Nothing)
            If Not FlagContolsOk Then Exit Sub

            ' A missing electric motor choice is not an error; the first option is selected
            ' silently instead.
            If Not optElecMotor_0.Checked And Not optElecMotor_1.Checked And Not optElecMotor_2.Checked Then
                optElecMotor_0.Checked = True
            End If

            'chech that the fluid folder path length is less than 240 character
            If UserApplicationFolder.Length >= 240 Then
                ' The check uses >=, so a path of exactly 240 characters is already rejected. No
                ' tab is selected because no form field holds this value.
                MsgBox(" The fluid folder path length exceeds the maximum of 240 characters")
                FlagContolsOk = False
                Exit Sub
            End If

            ' Component name lengths are checked only when TypeRefrigerant is 2, over the nc
            ' components of the mixture.
            If TypeRefrigerant = 2 Then
                Dim Counter As Integer
                For Counter = 0 To MixtureFeatureLocalIstance.MixtureFeature.nc - 1
                    ' Because the test is Length - 1 >= 80, an 80-character name passes and an
                    ' 81-character name fails.
                    If MixtureFeatureLocalIstance.MixtureFeature.comp(Counter).Length - 1 >= 80 Then
                        ' Counter is zero-based, so the first component is reported as number 0.
                        MsgBox("The mixture component number: " & Counter & "name length exceeds the maximum of 80 characters")
                        FlagContolsOk = False
                        Exit Sub
                    End If
                Next
            End If


        End If

    End Sub


    ''' <summary>
    ''' Loads one compressor's data and returns it through the two ByRef parameters. RowGeneralInfo
    ''' receives the TbGeneral row whose IdCompressor equals IndexCompressor, and RowCoefficients
    ''' receives that row's children through the "IdCompressorRelation" relation.
    ''' </summary>
    Private Sub CompressorFeatureForDll(ByRef RowGeneralInfo As DataRow, ByRef RowCoefficients() As DataRow)
        ' A new DataSet is filled from disk on every call, so changes to the XML file are picked
        ' up the next time this method runs.
        Dim DataCompressors As New DataSet

        ' The file is located by plain string concatenation under UserApplicationFolder.
        DataCompressors.ReadXml(UserApplicationFolder + "\Comp\" + "CompressorsDataBase.xml")

        'Compressor general data
        Dim ViewCompressors As DataView

        ViewCompressors = DataCompressors.Tables("TbGeneral").DefaultView
        ' The filter is built by concatenating IndexCompressor into the expression, so it matches
        ' the IdCompressor column numerically.
        ViewCompressors.RowFilter = "IdCompressor = " & IndexCompressor
        ' Only the first matching row is used. If no row matches, indexing the empty DataView
        ' raises an exception.
        RowGeneralInfo = ViewCompressors.Item(0).Row

        'Compressor coefficient data
        RowCoefficients = RowGeneralInfo.GetChildRows("IdCompressorRelation")
    End Sub

End Class
