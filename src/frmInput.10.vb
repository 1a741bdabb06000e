' Switches the input form between three heat-exchanger simulation modes, between temperature-drop
' and pressure-drop input, and between UA and ΔT input, relabelling units from a shared units
' table. The radio and check-box handlers all lead into UADpConEvap_RadioChange, which shows,
' hides, enables and disables the condenser and evaporator reference fields. Modes 0 and 1 save
' the circuit-optimisation Yes/No choice into LastCircOptYesCond and LastCircOptYesEvap and then
' clear the buttons. Mode 2 restores the choice from those fields, so it shows whatever an earlier
' pass stored. Unit text is read from the DataTableUnits row given by BordConditions.UnitInteger,
' so that index must be set before these subs run. SwithcLMTDToDt separately rewrites three text
' files in the user application folder, replacing LMTD labels with ΔT.
Imports System.Math
Imports System.IO

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Variables"
    'Reference 
#End Region

#Region "Private subs"
    ''' <summary>
    ''' Rewrites each of the three dotput files in place: it reads all the text, swaps the LMTD
    ''' labels for ΔT, closes the reader and then overwrites the same path. The reader must be
    ''' closed before the writer opens the path, because the writer cannot open a file the reader
    ''' still holds.
    ''' </summary>
    Friend Sub SwithcLMTDToDt()
        Dim sCount, sBufferIn, sFile As String
        Dim aFileArr(2), sRead As String
        Dim myStreamReader As StreamReader
        Dim myStreamWriter As StreamWriter
        sBufferIn = ""

        ' The three paths are fixed, and the loop handles them in this order.
        aFileArr(0) = UserApplicationFolder & "\dotput_SIK.txt"
        aFileArr(1) = UserApplicationFolder & "\dotput_SIC.txt"
        aFileArr(2) = UserApplicationFolder & "\dotput_ENG.txt"

        Try
            ' Any exception ends the loop, so files earlier in the list stay rewritten while later
            ' ones are left untouched.
            For Each sRead In aFileArr

                sBufferIn = sRead

                myStreamReader = New StreamReader(sBufferIn)
                sCount = myStreamReader.ReadToEnd                                'read a certain number of charachters in the file and store them in sCount
                ' Order matters here. "HX LMTD" must be replaced before plain "LMTD"; otherwise it
                ' would first become "HX ΔT  " and never match. For example, "HX LMTD 5" becomes
                ' "ΔT 5".
                sCount = sCount.Replace("HX LMTD", "ΔT")
                ' The two trailing spaces make "ΔT  " four characters long, the same as "LMTD", so
                ' text after a standalone label keeps its column.
                sCount = sCount.Replace("LMTD", "ΔT  ")
                myStreamReader.Close()

                ' This constructor truncates the file, so the whole replaced text is written back.
                ' Using disposes the writer, flushing it, at the end of each pass.
                myStreamWriter = New StreamWriter(sBufferIn)
                Using (myStreamWriter)
                    myStreamWriter.Write(sCount)
                End Using
            Next

        Catch exFNF As FileNotFoundException
            ' Raised when one of the three files is missing; files handled before it have already
            ' been rewritten.
            MsgBox("The file that you are trying to open has not been found.")
        Catch exFL As FileLoadException
            MsgBox("The file that you are trying to open cannot be load.")
        Catch UnknownError As Exception
            ' Any other failure, such as an access error while writing, ends here with only a
            ' generic message.
            MsgBox("An unknown error occurred. Please report it to support@software.example.")
        End Try
    End Sub

    ''' <summary>
    ''' Resets both reference drop fields to 0 and records that zero through UpdateUnitsValue under
    ''' the quantity that matches the input type. Input type 0 means saturation temperature drop and
    ''' 1 means pressure drop. For any other value the fields are left as they are, but the label
    ''' and unit helpers still run.
    ''' </summary>
    Friend Sub SetToZeroTextDp()
        If BordConditions.InputTypeEvCondSat = 0 Then
            ' Assigning the integer 0 to Text converts it to the string "0".
            txtCondDPRef.Text = 0
            txtEvapDPRef.Text = 0
            ' The quantity name passed here must match the mode chosen above, "DTemperature" for a
            ' temperature drop, so the stored zero is tied to the right unit kind.
            UpdateUnitsValue(txtCondDPRef.Name, "DTemperature", 0, -1)
            UpdateUnitsValue(txtEvapDPRef.Name, "DTemperature", 0, -1)
        ElseIf BordConditions.InputTypeEvCondSat = 1 Then
            txtCondDPRef.Text = 0
            txtEvapDPRef.Text = 0
            UpdateUnitsValue(txtCondDPRef.Name, "Pressure", 0, -1)
            UpdateUnitsValue(txtEvapDPRef.Name, "Pressure", 0, -1)
        End If
        ' Labels are refreshed after the values, so the caption and unit text agree with the input
        ' type just applied.
        SetNameTextDP()
        SetDp_DtUnit()
    End Sub

    ''' <summary>
    ''' Sets the drop caption, both unit labels and the tooltip from
    ''' BordConditions.InputTypeEvCondSat. Unit text comes from the DataTableUnits row picked by
    ''' BordConditions.UnitInteger.
    ''' </summary>
    Friend Sub SetNameTextDP()
        If BordConditions.InputTypeEvCondSat = 0 Then
            lblPressureDropCond.Text = "Sat. Temperature Drop:"
            lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("Temperature").ToString
            lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("Temperature").ToString
            ToolTip_UADp.SetToolTip(lblPressureDropCond, "Saturation Temperature Drop.")
        ElseIf BordConditions.InputTypeEvCondSat = 1 Then
            lblPressureDropCond.Text = "Pressure Drop:"
            lblPressureDropCondUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("Pressure").ToString
            lblPressureDropEvapUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("Pressure").ToString
            ' Clearing the tooltip text removes the hint that the temperature-drop mode added.
            ToolTip_UADp.SetToolTip(lblPressureDropCond, "")
        End If
    End Sub

    ''' <summary>
    ''' Reacts only when this option becomes checked; the unchecking side of the change is ignored.
    ''' </summary>
    Private Sub _optCondSimulate_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optSimulate_0.CheckedChanged
        If _optSimulate_0.Checked = True Then
            UADpConEvap_RadioChange(0)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, this control drives both directions: checked selects mode 1,
    ''' and unchecking falls back to mode 0.
    ''' </summary>
    Private Sub _optSimulate_1Check_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optSimulate_1Check.CheckedChanged
        If _optSimulate_1Check.Checked = True Then
            UADpConEvap_RadioChange(1)
        Else
            UADpConEvap_RadioChange(0)
        End If
    End Sub

    Private Sub _optCondSimulate_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optSimulate_2.CheckedChanged
        If _optSimulate_2.Checked = True Then
            UADpConEvap_RadioChange(2)
        End If
    End Sub

    ''' <summary>
    ''' Central switch for the simulation mode. Mode 0 sets UA or drop inputs with the reference
    ''' geometry hidden. Mode 1 shows the geometry as editable reference inputs. Mode 2 turns the
    ''' reference into given data and makes the circuit optimisation options usable.
    ''' </summary>
    Private Sub UADpConEvap_RadioChange(ByVal Choice As Integer)

        If Choice = 0 Then          '#####  UA OR dp have been selected  #####

            FameLMTDUAPanel.Enabled = True
            lblVersionHX.Enabled = True
            lblEstablishReference.Enabled = True
            _optSimulate_1Check.Enabled = True

            'OPTIMIZE UA OR LMTD
            If optLMTD.Checked Then
                ' Calling the handler directly reapplies the UA or ΔT caption and unit labels for
                ' whichever option is current.
                optLMTD_CheckedChanged(Nothing, Nothing)
            ElseIf optUA.Checked Then
                optUA_CheckedChanged(Nothing, Nothing)
            End If

            ReferenceOutpusGRP.Hide()
            HeatTransferAreaGRP.Hide()

            ' The Yes/No choice is saved only when one of the pair is checked. When both are
            ' already cleared, the value saved by an earlier pass is kept, so mode 2 can still
            ' restore it.
            If optCondOptYesNo_0.Checked OrElse optCondOptYesNo_1.Checked Then LastCircOptYesCond = optCondOptYesNo_0.Checked
            If optEvapOptYesNo_0.Checked OrElse optEvapOptYesNo_1.Checked Then LastCircOptYesEvap = optEvapOptYesNo_0.Checked

            ' AutoCheck is turned off before the buttons are cleared, so the user cannot pick Yes
            ' or No while this mode is active; only mode 2 turns it back on.
            optCondOptYesNo_0.AutoCheck = False
            optCondOptYesNo_1.AutoCheck = False
            optCondOptYesNo_0.Checked = False
            optCondOptYesNo_1.Checked = False

            optEvapOptYesNo_0.AutoCheck = False
            optEvapOptYesNo_1.AutoCheck = False
            optEvapOptYesNo_0.Checked = False
            optEvapOptYesNo_1.Checked = False

            TubeTypeLBL.Hide()
            TubeTypeCondPanel.Hide()
            TubeTypeEvapPanel.Hide()
            lbl_OptimizeCOPHoldingConstantCond.Hide()

            OptimizeEvapPanel.Hide()
            OptimizeCondPanel.Hide()
            ' Unchecking the pressure ratio box keeps it from staying on in a mode where it is
            ' disabled.
            PressureRatioCheck.Enabled = False
            PressureRatioCheck.Checked = False

            'Reference (condenser) used as unknown or calculated.
            txtCondHTFinRef.Enabled = True
            lblHTFInCondUnitRef.Enabled = True
            txtCondHTFoutRef.Enabled = True
            lblHTFOutCondUnitRef.Enabled = True
            txtCondUARef.Enabled = True
            lblUACondUnitRef.Enabled = True
            txtCondDPRef.Enabled = True
            lblPressureDropCondUnitRef.Enabled = True
            txtCondSubRef.Enabled = True
            lblSubcoolingCondUnitRef.Enabled = True
            ' Geometry fields are disabled as well as hidden, so they neither show nor accept
            ' input in this mode.
            txtCondDiaRef.Enabled = False
            lblTubeDiameterCondUnitRef.Enabled = False
            txtTubeLengthCondRef.Enabled = False
            lblCondTubeLengthUnitRef.Enabled = False
            txtCircuitTubesNumberCondRef.Enabled = False
            txtNumOfCircCondRef.Enabled = False
            txtCondHTFAreaRatioRef.Enabled = False

            'Reference (condenser) not used anymore
            txtCondDiaRef.Hide()
            lblTubeDiameterCondUnitRef.Hide()
            txtTubeLengthCondRef.Hide()
            lblCondTubeLengthUnitRef.Hide()
            txtCircuitTubesNumberCondRef.Hide()
            txtNumOfCircCondRef.Hide()
            txtCondHTFAreaRatioRef.Hide()

            'Reference (Evaporator) used as unknown or calculated.
            txtEvapHTFinRef.Enabled = True
            lblHTFInEvapUnitRef.Enabled = True
            txtEVAPHTFoutRef.Enabled = True
            lblHTFOutEvapUnitRef.Enabled = True
            txtEVAPUARef.Enabled = True
            lblUAEvapUnitRef.Enabled = True
            txtEvapDPRef.Enabled = True
            lblPressureDropEvapUnitRef.Enabled = True
            txtEvapSupRef.Enabled = True
            lblSuperheatEvapUnitRef.Enabled = True
            txtEvapDiaRef.Enabled = False
            lblTubeDiameterEvapUnitRef.Enabled = False
            txtTubeLengthEvapRef.Enabled = False
            lblEvapTubeLengthUnitRef.Enabled = False
            txtCircuitTubesNumberEvapRef.Enabled = False
            txtNumOfCircEvapRef.Enabled = False
            txtEvapHTFAreaRatioRef.Hide()

            'Reference (Evaporator) not used anymore
            txtEvapDiaRef.Hide()
            lblTubeDiameterEvapUnitRef.Hide()
            txtTubeLengthEvapRef.Hide()
            lblEvapTubeLengthUnitRef.Hide()
            txtCircuitTubesNumberEvapRef.Hide()
            txtNumOfCircEvapRef.Hide()
            txtEvapHTFAreaRatioRef.Hide()

            ' The captions for the geometry columns are hidden together with their text boxes.
            lblTubeDiameterCond.Hide()
            lblTubeLengthCond.Hide()
            lblCircuitTubesNumberCond.Hide()
            lblNumOfCircCond.Hide()
            lblHTFsideAreaRatioCond.Hide()

        ElseIf Choice = 1 Then      ' ##### FORWARD (OPTIMIZED SIMULATION)  #####

            'Reference stays
            FameLMTDUAPanel.Enabled = True
            lblVersionHX.Enabled = True
            lblEstablishReference.Enabled = True
            _optSimulate_1Check.Enabled = True
            ' Clearing this flag marks that the reference is not used as given data; mode 2 sets
            ' it back to True.
            FlagReferenceToSimulate = False
            ReferenceOutpusGRP.Show()
            HeatTransferAreaGRP.Show()
            ' Same save-then-clear of the circuit optimisation choice as in mode 0, so the value
            ' survives until mode 2 restores it.
            If optCondOptYesNo_0.Checked OrElse optCondOptYesNo_1.Checked Then LastCircOptYesCond = optCondOptYesNo_0.Checked
            If optEvapOptYesNo_0.Checked OrElse optEvapOptYesNo_1.Checked Then LastCircOptYesEvap = optEvapOptYesNo_0.Checked

            optCondOptYesNo_0.AutoCheck = False
            optCondOptYesNo_1.AutoCheck = False
            optCondOptYesNo_0.Checked = False
            optCondOptYesNo_1.Checked = False

            optEvapOptYesNo_0.AutoCheck = False
            optEvapOptYesNo_1.AutoCheck = False
            optEvapOptYesNo_0.Checked = False
            optEvapOptYesNo_1.Checked = False

            TubeTypeLBL.Show()
            TubeTypeCondPanel.Show()
            TubeTypeEvapPanel.Show()
            ' Tube type stays editable in this mode, while mode 2 shows the same panels disabled.
            TubeTypeCondPanel.Enabled = True
            TubeTypeEvapPanel.Enabled = True
            lbl_OptimizeCOPHoldingConstantCond.Show()

            OptimizeEvapPanel.Show()
            OptimizeCondPanel.Show()
            ' The optimisation panels are visible but locked; only mode 2 enables them.
            OptimizeCondPanel.Enabled = False
            OptimizeEvapPanel.Enabled = False
            PressureRatioCheck.Enabled = False
            PressureRatioCheck.Checked = False

            'Reference (condenser) used as unknown or calculated.
            txtCondHTFinRef.Enabled = True
            lblHTFInCondUnitRef.Enabled = True
            txtCondHTFoutRef.Enabled = True
            lblHTFOutCondUnitRef.Enabled = True
            txtCondUARef.Enabled = True
            lblUACondUnitRef.Enabled = True
            txtCondDPRef.Enabled = True
            lblPressureDropCondUnitRef.Enabled = True
            txtCondSubRef.Enabled = True
            lblSubcoolingCondUnitRef.Enabled = True
            ' Reference geometry is shown and editable in this mode.
            txtCondDiaRef.Enabled = True         'Columns are visible, so enabled = true
            lblTubeDiameterCondUnitRef.Enabled = True
            txtTubeLengthCondRef.Enabled = True
            lblCondTubeLengthUnitRef.Enabled = True
            txtCircuitTubesNumberCondRef.Enabled = True
            txtNumOfCircCondRef.Enabled = True
            txtCondHTFAreaRatioRef.Enabled = True
            txtCondDiaRef.Show()
            lblTubeDiameterCondUnitRef.Show()
            txtTubeLengthCondRef.Show()
            lblCondTubeLengthUnitRef.Show()
            txtCircuitTubesNumberCondRef.Show()
            txtNumOfCircCondRef.Show()

            ' The HTF area ratio field stays hidden even though it was enabled above.
            txtCondHTFAreaRatioRef.Hide()


            'Reference (Evaporator) used as unknown or calculated.
            txtEvapHTFinRef.Enabled = True
            lblHTFInEvapUnitRef.Enabled = True
            txtEVAPHTFoutRef.Enabled = True
            lblHTFOutEvapUnitRef.Enabled = True
            txtEVAPUARef.Enabled = True
            lblUAEvapUnitRef.Enabled = True
            txtEvapDPRef.Enabled = True
            lblPressureDropEvapUnitRef.Enabled = True
            txtEvapSupRef.Enabled = True
            lblSuperheatEvapUnitRef.Enabled = True
            txtEvapDiaRef.Enabled = True
            lblTubeDiameterEvapUnitRef.Enabled = True
            txtTubeLengthEvapRef.Enabled = True
            lblEvapTubeLengthUnitRef.Enabled = True
            txtCircuitTubesNumberEvapRef.Enabled = True
            txtNumOfCircEvapRef.Enabled = True
            txtEvapHTFAreaRatioRef.Enabled = True

            txtEvapHTFAreaRatioRef.Hide()
            txtEvapDiaRef.Show()
            lblTubeDiameterEvapUnitRef.Show()
            txtTubeLengthEvapRef.Show()
            lblEvapTubeLengthUnitRef.Show()
            txtCircuitTubesNumberEvapRef.Show()
            txtNumOfCircEvapRef.Show()

            lblTubeDiameterCond.Show()
            lblTubeLengthCond.Show()
            lblCircuitTubesNumberCond.Show()
            lblNumOfCircCond.Show()
            ' The area ratio caption is hidden to match its hidden field.
            lblHTFsideAreaRatioCond.Hide()

        ElseIf Choice = 2 Then      ' ##### REFERENCE TO SIMULATE  #####

            ' If the box was checked, unchecking it raises its CheckedChanged handler, which runs
            ' mode 0 first. The rest of this branch then runs afterwards and overrides those
            ' settings.
            _optSimulate_1Check.Checked = False

            FameLMTDUAPanel.Enabled = False
            lblVersionHX.Enabled = False
            lblEstablishReference.Enabled = False
            _optSimulate_1Check.Enabled = False
            ' Marks the reference as given data for the simulation.
            FlagReferenceToSimulate = True
            ReferenceOutpusGRP.Show()
            HeatTransferAreaGRP.Show()

            'Reactivating the autcheck of the option buttons in order to be able to enter values
            optCondOptYesNo_0.AutoCheck = True
            optCondOptYesNo_1.AutoCheck = True
            optEvapOptYesNo_0.AutoCheck = True
            optEvapOptYesNo_1.AutoCheck = True

            'Condenser
            If LastCircOptYesCond = True Then
                ' Restores the choice saved by mode 0 or 1: True checks Yes and anything else
                ' checks No, so one button of each pair is checked in this mode.
                optCondOptYesNo_0.Checked = True
            Else
                optCondOptYesNo_1.Checked = True
            End If

            'Evaporator
            If LastCircOptYesEvap = True Then
                optEvapOptYesNo_0.Checked = True
            Else
                optEvapOptYesNo_1.Checked = True
            End If

            TubeTypeLBL.Show()
            TubeTypeCondPanel.Show()
            TubeTypeEvapPanel.Show()
            TubeTypeCondPanel.Enabled = False
            TubeTypeEvapPanel.Enabled = False

            ' If neither tube type is chosen, smooth becomes the default so a tube type is always
            ' set. The panels are disabled above, so this default cannot be changed while in this
            ' mode.
            If SmoothEvapRad.Checked = False And EnhancedEvapRad.Checked = False Then
                SmoothEvapRad.Checked = True
            End If
            If SmoothCondRad.Checked = False And EnhancedCondRad.Checked = False Then
                SmoothCondRad.Checked = True
            End If

            lbl_OptimizeCOPHoldingConstantCond.Show()

            OptimizeEvapPanel.Show()
            OptimizeCondPanel.Show()
            ' The optimisation panels become usable only in this mode.
            OptimizeCondPanel.Enabled = True
            OptimizeEvapPanel.Enabled = True

            'Only if the last eff. evap was 2 the third reference can be with the eff evap varied
            If flagLastReferenceEff = True Then
                ' The box is not unchecked in this branch, so its earlier state is kept whenever
                ' it stays enabled.
                PressureRatioCheck.Enabled = True   'in enabled of pressure ratio checkbox, the show of reference(1 and 2)/(2 and 3) is also done.
            Else
                PressureRatioCheck.Enabled = False
            End If

            'Reference (condenser) used as unknown or calculated.
            txtCondHTFinRef.Enabled = True
            lblHTFInCondUnitRef.Enabled = True
            txtCondHTFoutRef.Enabled = True
            lblHTFOutCondUnitRef.Enabled = True
            ' UA and drop become results here, so they are disabled, while HTF temperatures and
            ' subcooling stay editable.
            txtCondUARef.Enabled = False
            lblUACondUnitRef.Enabled = False
            txtCondDPRef.Enabled = False
            lblPressureDropCondUnitRef.Enabled = False
            txtCondSubRef.Enabled = True
            lblSubcoolingCondUnitRef.Enabled = True
            ' Geometry is shown but disabled, so its values appear as given data and cannot be
            ' edited here.
            txtCondDiaRef.Enabled = False
            lblTubeDiameterCondUnitRef.Enabled = False
            txtTubeLengthCondRef.Enabled = False
            lblCondTubeLengthUnitRef.Enabled = False
            txtCircuitTubesNumberCondRef.Enabled = False
            txtNumOfCircCondRef.Enabled = False
            txtCondHTFAreaRatioRef.Enabled = False

            'Reference (condenser) used as given variables.
            txtCondDiaRef.Show()
            lblTubeDiameterCondUnitRef.Show()
            txtTubeLengthCondRef.Show()
            lblCondTubeLengthUnitRef.Show()
            txtCircuitTubesNumberCondRef.Show()
            txtNumOfCircCondRef.Show()
            txtCondHTFAreaRatioRef.Hide()


            'Reference (Evaporator) used as unknown or calculated.
            txtEvapHTFinRef.Enabled = True
            lblHTFInEvapUnitRef.Enabled = True
            txtEVAPHTFoutRef.Enabled = True
            lblHTFOutEvapUnitRef.Enabled = True
            ' The evaporator follows the same split as the condenser: UA and drop are disabled,
            ' while HTF temperatures and superheat stay editable.
            txtEVAPUARef.Enabled = False
            lblUAEvapUnitRef.Enabled = False
            txtEvapDPRef.Enabled = False
            lblPressureDropEvapUnitRef.Enabled = False
            txtEvapSupRef.Enabled = True
            lblSuperheatEvapUnitRef.Enabled = True
            txtEvapDiaRef.Enabled = False
            lblTubeDiameterEvapUnitRef.Enabled = False
            txtTubeLengthEvapRef.Enabled = False
            lblEvapTubeLengthUnitRef.Enabled = False
            txtCircuitTubesNumberEvapRef.Enabled = False
            txtNumOfCircEvapRef.Enabled = False
            txtEvapHTFAreaRatioRef.Enabled = False

            'Reference (Evaporator) used as given variables.
            txtEvapHTFAreaRatioRef.Hide()
            txtEvapDiaRef.Show()
            lblTubeDiameterEvapUnitRef.Show()
            txtTubeLengthEvapRef.Show()
            lblEvapTubeLengthUnitRef.Show()
            txtCircuitTubesNumberEvapRef.Show()
            txtNumOfCircEvapRef.Show()

            lblTubeDiameterCond.Show()
            lblTubeLengthCond.Show()
            lblCircuitTubesNumberCond.Show()
            lblNumOfCircCond.Show()
            lblHTFsideAreaRatioCond.Hide()

        End If


    End Sub

    ''' <summary>
    ''' Runs only on the checking side; OptimizingUA_LMTChange(0) switches the caption to UA.
    ''' </summary>
    Private Sub optUA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUA.CheckedChanged
        If optUA.Checked = True Then
            OptimizingUA_LMTChange(0)
        End If
    End Sub

    Private Sub optLMTD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optLMTD.CheckedChanged
        If optLMTD.Checked = True Then
            OptimizingUA_LMTChange(1)
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared caption and both unit labels to UA units for 0 or to temperature units for
    ''' 1. It then calls SetUA_LMTDUnit in every case, even for a value outside 0 and 1 that leaves
    ''' the labels unchanged.
    ''' </summary>
    Private Sub OptimizingUA_LMTChange(ByVal Choice As Integer)

        If Choice = 0 Then

            lblUALMTDCond.Text = "UA"
            lblUACondUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("UA").ToString
            lblUAEvapUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("UA").ToString

        ElseIf Choice = 1 Then

            ' In ΔT mode the UA fields hold a temperature difference, so their units come from the
            ' "Temperature" column.
            lblUALMTDCond.Text = "ΔT"
            lblUACondUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("Temperature").ToString
            lblUAEvapUnitRef.Text = DataTableUnits.Rows(BordConditions.UnitInteger).Item("Temperature").ToString

        End If

        ' Called after the labels are set, so the unit handling matches the caption just chosen.
        SetUA_LMTDUnit()
    End Sub
#End Region

End Class
