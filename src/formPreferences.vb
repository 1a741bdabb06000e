''' <summary>
''' A preferences dialog that copies the shared BordConditionPreferences settings into radio buttons
''' on load and writes the chosen buttons back only when OK is pressed. Cancel closes without
''' writing, so the shared settings stay as they were. The initial-file choice decides whether the
''' units, saturation-input and reference-state frames can be edited. Those three settings are saved
''' only when the third initial-file option is chosen. The dialog also reports through
''' ChangeOptPressTem whether the saturation input type changed.
''' </summary>
Public Class formPreferences

    ''' <summary>
    ''' Snapshot of InputTypeEvCondSat taken on load, compared on save to detect a change.
    ''' </summary>
    Private OptionTemPressureOld As Integer
    ''' <summary>
    ''' Written only by a save with FileLoad = 2, otherwise it keeps whatever value it held before.
    ''' </summary>
    Friend ChangeOptPressTem As Boolean

    Private Sub formPreferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The buttons must be set first, because ControlsManagement reads their checked state to
        ' enable or disable the frames.
        SetClassControlFromBordConditions()
        ControlsManagement()

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Writes back before closing, so any code that runs once the dialog closes sees the new
        ' values.
        SaveClassControlIntoBordConditions()
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub SetClassControlFromBordConditions()

        With BordConditionPreferences
            If .DislayOpeningWindow = True Then OptOpeningWindow_0.Checked = True Else OptOpeningWindow_1.Checked = True
            ' If FileLoad is outside 0 to 2, no button is checked and ControlsManagement leaves
            ' the frames unchanged.
            If .FileLoad = 0 Then OptInitialFile_0.Checked = True Else If .FileLoad = 1 Then OptInitialFile_1.Checked = True Else If .FileLoad = 2 Then OptInitialFile_2.Checked = True
            If .Unit = "SI with K" Then OptInitialUnits_0.Checked = True Else If .Unit = "SI with °C" Then OptInitialUnits_1.Checked = True _
            Else If .Unit = "I-P Inch-Pund" Then OptInitialUnits_2.Checked = True
            If .InputTypeEvCondSat = 0 Then OptInitialEvapCondSatConds_0.Checked = True Else If .InputTypeEvCondSat = 1 Then OptInitialEvapCondSatConds_1.Checked = True
            OptionTemPressureOld = .InputTypeEvCondSat
            If .RefState = 0 Then OptInitialReferenceState_0.Checked = True _
            Else If .RefState = 1 Then OptInitialReferenceState_1.Checked = True _
            Else If .RefState = 2 Then OptInitialReferenceState_2.Checked = True _
            Else If .RefState = 3 Then OptInitialReferenceState_3.Checked = True

        End With

    End Sub

    Private Sub SaveClassControlIntoBordConditions()

        With BordConditionPreferences
            If OptOpeningWindow_0.Checked = True Then .DislayOpeningWindow = True Else If OptOpeningWindow_1.Checked = True Then .DislayOpeningWindow = False
            If OptInitialFile_0.Checked Then .FileLoad = 0 Else If OptInitialFile_1.Checked Then .FileLoad = 1 Else If OptInitialFile_2.Checked Then .FileLoad = 2
            ' With FileLoad 0 or 1 the frames are disabled, and units, input type and reference
            ' state keep their stored values.
            If .FileLoad = 2 Then
                If OptInitialUnits_0.Checked Then .Unit = "SI with K" Else If OptInitialUnits_1.Checked Then .Unit = "SI with °C" Else If OptInitialUnits_2.Checked Then .Unit = "I-P Inch-Pund"
                If OptInitialEvapCondSatConds_0.Checked Then .InputTypeEvCondSat = 0 Else If OptInitialEvapCondSatConds_1.Checked Then .InputTypeEvCondSat = 1
                ' For example, loading with 0 and choosing the second option stores 1, which
                ' differs from the snapshot and sets True.
                If .InputTypeEvCondSat <> OptionTemPressureOld Then
                    ChangeOptPressTem = True
                Else
                    ChangeOptPressTem = False
                End If
                If OptInitialReferenceState_0.Checked Then .RefState = 0 Else If OptInitialReferenceState_1.Checked Then .RefState = 1 Else If OptInitialReferenceState_2.Checked Then .RefState = 2 Else If OptInitialReferenceState_3.Checked Then .RefState = 3
            End If

        End With

    End Sub

    Private Sub ControlsManagement()

        ' When no initial-file button is checked, neither branch runs and the frames keep their
        ' current Enabled state.
        If OptInitialFile_0.Checked Or OptInitialFile_1.Checked Then
            FrameUnits.Enabled = False
            FrameEvapCondSatConds.Enabled = False
            FrameReferenceState.Enabled = False
        ElseIf OptInitialFile_2.Checked Then
            FrameUnits.Enabled = True
            FrameEvapCondSatConds.Enabled = True
            FrameReferenceState.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button losing and the button gaining the check, so this
    ''' runs twice per switch; it only reads the current state, so the result is the same.
    ''' </summary>
    Private Sub OptInitialFile_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptInitialFile_0.CheckedChanged
        ControlsManagement()
    End Sub

    Private Sub OptInitialFile_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptInitialFile_1.CheckedChanged
        ControlsManagement()
    End Sub

    Private Sub OptInitialFile_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptInitialFile_2.CheckedChanged
        ControlsManagement()
    End Sub


End Class
