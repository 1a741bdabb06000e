' Main MDI window of the application: it prepares the user's folders and seed files on load, reads
' the startup preferences and can reopen the Last or Default analysis. Menu and toolbar handlers
' create, open and save input windows (frmInput), each holding its own boundary-condition data
' that is loaded from and saved to XML. Running starts from Run_But_Click, which validates each
' input window. BackgroundWorker1 then runs the calculation, and the completion handler reports
' errors and opens the summary. The shared flags and the three control-state methods keep the
' buttons in step with this new-or-open, edit, run, view cycle. Result windows (charts,
' schematics, summary, line sizing, print) are built from copies of an input window's datasets and
' are closed whenever the inputs, units or reference state change.
Option Strict On
Imports CYCLE_D_HX.GlobalModule
Imports System.IO
Imports System.Reflection

Partial Public Class FormMain

    ''' <summary>
    ''' Counter for default window titles. It starts at 1 and goes up on every New, and nothing
    ''' shown here resets it, so titles run "&lt;Analysis1&gt;", "&lt;Analysis2&gt;" and so on even
    ''' after earlier windows have closed.
    ''' </summary>
    Dim intOpenNum As Integer = 1
    Friend ierr As Integer
    ''' <summary>
    ''' Set to True once an input window has been created or opened; SetVisibleControls uses it to
    ''' choose between its two control states. Nothing in this class sets it back to False.
    ''' </summary>
    Friend FlagOPenNewChildren As Boolean = False
    ''' <summary>
    ''' While False, SetChildrensDP keeps the active window's drop values instead of zeroing them.
    ''' OpenAnExistingFile lowers it only around its own call.
    ''' </summary>
    Dim FlagPut0DpActualChildren As Boolean = True
    Dim FlagPostRun As Boolean = True
    ''' <summary>
    ''' Cleared before each run. The completion handler shows results only while it is still False;
    ''' it is Friend, so it can be set from outside this class during a run.
    ''' </summary>
    Friend FlagQuitButPushed As Boolean
    ''' <summary>
    ''' Point.Empty means that no chart position has been stored; CreateChart applies this location
    ''' only when it is not empty.
    ''' </summary>
    Friend ChartLocation As Point = Point.Empty

#Region "FORM CONTROL AND PREPARE"
    ''' <summary>
    ''' The order matters: CheckFolders writes StartupPreferences.xml and Last.xml when they are
    ''' missing, before the preferences are read and before Last.xml may be opened.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set images on toolbar buttons.
        Dim e1 = New System.Drawing.Font("Font con grassetto", 10, FontStyle.Bold)
        Dim i As Integer
        ' Images are assigned from index 4 to Count - 2, so the first four items and the last item
        ' keep their designer images. Image i in imglstToolbar must exist for each toolbar item i
        ' in that range, or the indexer throws.
        For i = 4 To ToolStrip1.Items.Count - 2
            ToolStrip1.Items(i).Image = imglstToolbar.Images(i)
        Next

        ' FlagOPenNewChildren is still False here, so the window starts with save, run, print and
        ' result controls disabled or hidden.
        SetVisibleControls()

        'Program Set UP 
        CheckFolders()

        'DEVELOPMENT
        If IO.Directory.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Cycle_D-HXTemp") Then
            ' When the temporary folder exists, the user copies are refreshed first and the folder
            ' is then removed. Directory.Delete without the recursive flag throws if the folder is
            ' not empty.
            CheckFiles()
            IO.Directory.Delete(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Cycle_D-HXTemp")
        End If

        'Read the Start up Preferences
        BordConditionPreferences.ReadStartupPreferencesFile()
        ' The working conditions start from whatever BordConditionClone returns from the
        ' preferences just read.
        BordConditions = BordConditionPreferences.BordConditionClone()

        'Make the operation on the start-up file (No file - Load Last - Load default)
        If BordConditionPreferences.FileLoad = 0 Then
            ' FileLoad 0 reopens Last.xml and 1 opens Default.xml; any other value opens nothing
            ' and leaves the parent window empty.
            If My.Computer.FileSystem.FileExists(UserApplicationFolder & "\Last.xml") = True Then
                OpenAnExistingFile(UserApplicationFolder & "\Last.xml")
            Else
                MsgBox("The file ""Last"" does not exist, please try to restart the application")
            End If
        ElseIf BordConditionPreferences.FileLoad = 1 Then
            If My.Computer.FileSystem.FileExists(UserApplicationFolder & "\Default.xml") = True Then
                OpenAnExistingFile(UserApplicationFolder & "\Default.xml")
            Else
                MsgBox("The file ""Default"" does not exist, please save one before loading")
            End If
        End If

    End Sub

    ' Control the visible
    Friend Sub SetVisibleControls()
        ' True branch: an input window exists but has no results yet, so save and run are offered
        ' and result buttons stay hidden. The print controls are left as they were here; only
        ' SetControlsAfterSimulation enables them.
        If FlagOPenNewChildren Then
            'File
            Me.SaveToolStripMenuItem.Enabled = True
            Me.Save.Enabled = True
            Me.SaveAsToolStripMenuItem.Enabled = True
            Me.SaveAsDefaultFileToolStripMenuItem.Enabled = True
            Me.Run_But.Visible = True
            Me.RunSimulationToolStripMenuItem.Enabled = True

            'Result
            Me.DisplayResultsToolStripMenuItem.Enabled = False
            Me.SummaryBut.Visible = False
            Me.Schematic_But.Visible = False
            Me.T_SBut.Visible = False
            Me.P_HBut.Visible = False
            Me.LineSizing_But.Visible = False

        Else
            Me.SaveToolStripMenuItem.Enabled = False
            Me.Save.Enabled = False
            Me.SaveAsToolStripMenuItem.Enabled = False
            Me.SaveAsDefaultFileToolStripMenuItem.Enabled = False
            Me.Print_But.Enabled = False
            Me.PrintToolStripMenuItem.Enabled = False
            Me.RunSimulationToolStripMenuItem.Enabled = False
            Me.DisplayResultsToolStripMenuItem.Enabled = False
            Me.Run_But.Visible = False
            Me.SummaryBut.Visible = False
            Me.Schematic_But.Visible = False
            Me.T_SBut.Visible = False
            Me.P_HBut.Visible = False
            Me.LineSizing_But.Visible = False
        End If

    End Sub
    'TO BE CALLED WHEN THE CONTROL RUM WAS DONE
    Private Sub SetControlsAfterSimulation()
        ' Called from the completion handler once a run has produced usable output; it makes print
        ' and every result view available.
        Me.Print_But.Enabled = True
        Me.PrintToolStripMenuItem.Enabled = True

        'Result
        Me.DisplayResultsToolStripMenuItem.Enabled = True
        Me.SummaryBut.Visible = True
        Me.Schematic_But.Visible = True
        Me.T_SBut.Visible = True
        Me.P_HBut.Visible = True
        Me.LineSizing_But.Visible = True

    End Sub
    'TO BE CALLED IF THE USER CHANGE DATA
    Friend Sub SetControlsAsBeforeRunnigSimulation()
        'Result
        Me.Print_But.Enabled = False
        ' Friend so that input windows can call it when their data change; hiding the result views
        ' prevents viewing output that no longer matches the inputs.
        Me.PrintToolStripMenuItem.Enabled = False
        Me.DisplayResultsToolStripMenuItem.Enabled = False
        Me.SummaryBut.Visible = False
        Me.Schematic_But.Visible = False
        Me.T_SBut.Visible = False
        Me.P_HBut.Visible = False
        Me.LineSizing_But.Visible = False
    End Sub

#End Region

#Region "MNU FILE-NEW"
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles NewToolStripMenuItem.Click, New_But.Click

        ' Every MDI child is closed first, input windows included, so a new analysis replaces
        ' whatever was open.
        CloseMDIResult()

        ' Open new child windows
        FlagOPenNewChildren = True

        Dim FrmNewAnalysis As New frmInput

        ' Set the parent form of the child window.
        FrmNewAnalysis.MdiParent = Me
        ' Set Text on New Window and increase the number of the Window
        FrmNewAnalysis.Text = "<Analysis" & intOpenNum & ">"
        ' The counter is increased after the title is built, so the first window is "<Analysis1>".
        intOpenNum = intOpenNum + 1
        FrmNewAnalysis.Show()
        SetVisibleControls()


    End Sub
#End Region

#Region "MNU FILE-OPEN"
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OpenToolStripMenuItem.Click, Open_But.Click

        ' This handler only configures and shows the dialog; the file is loaded by the FileOk
        ' handler. Cancelling raises no FileOk, so nothing changes.
        OpenFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = ".xml"
        OpenFileDialog1.Filter = "(*.xml)|*.xml"
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' The posted lambda reads OpenFileDialog1.FileName only when it runs, which is after
    ''' ShowDialog has returned.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles OpenFileDialog1.FileOk
        ' Opened once the dialog has closed: Mono closes no window while a modal dialog is up.
        BeginInvoke(New Action(Sub() OpenAnExistingFile(OpenFileDialog1.FileName)))

    End Sub
    ''' <summary>
    ''' Shared by startup (Last or Default) and the Open dialog. Steps: close all children, reuse
    ''' the active input window or create one, load the file into both the shared and the window's
    ''' own conditions, push the values into the controls, then retitle the window and refresh
    ''' controls, drop fields and units.
    ''' </summary>
    Private Sub OpenAnExistingFile(ByVal FileNameComplete As String)
        CloseMDIResult()
        Dim FrmNewAnalysis As frmInput = CType(Me.ActiveMdiChild, frmInput)
        'Populate De data


        If My.Computer.FileSystem.FileExists(FileNameComplete) Then

            ' After CloseMDIResult there is normally no active input window, so one is created and
            ' shown here.
            If FrmNewAnalysis Is Nothing Then
                FrmNewAnalysis = New frmInput
                ' Set the parent form of the child window.
                FrmNewAnalysis.MdiParent = Me
                ' Display the new form.
                FrmNewAnalysis.Show()
            End If

            'FILL THE DATA
            BordConditions.ReadFile(FileNameComplete)
            ' The same file is read twice: once into the shared BordConditions, which
            ' SetChildrensDP and the unit handlers consult, and once into the window's own
            ' instance, which its controls and the save code use.
            FrmNewAnalysis.BordConditionsLocalIstance.LoadFile(FileNameComplete)

            ' Read the FrmNewAnalysis.controls VARIABLE
            FrmNewAnalysis.ReadControlVariables()

            ' Set the FilePath
            FrmNewAnalysis.FilePathComplete = OpenFileDialog1.FileName

            ' SetTheTitle
            Dim FileName As String = My.Computer.FileSystem.GetFileInfo(FileNameComplete).Name
            ' Title from the file name: for "Test.xml", Name has 8 characters and Extension ".xml"
            ' has 4, so Left keeps 8 - 4 = 4 characters, giving "Test". A name with no extension
            ' has a length-0 Extension and is kept whole.
            Dim Rest As Integer = My.Computer.FileSystem.GetFileInfo(FileNameComplete).Extension.Length
            FileName = Microsoft.VisualBasic.Left(FileName, FileName.Length - Rest)
            FrmNewAnalysis.FileName = FileName
            FrmNewAnalysis.Text = FrmNewAnalysis.FileName
        Else
            ' A missing file only produces a message; the flag, control and unit steps below still
            ' run.
            MsgBox("The file " & FileNameComplete & " does not exist")
        End If

        'Do SetCorrect Control for File Opened
        FlagOPenNewChildren = True
        SetVisibleControls()

        ' Lowering the flag makes SetChildrensDP keep the loaded drop values in the active window
        ' (SetNameTextDP) rather than zero them and show the message. Restoring it to True
        ' afterwards makes the later menu-driven calls zero the values again.
        FlagPut0DpActualChildren = False
        SetChildrensDP()
        FlagPut0DpActualChildren = True

        'PUT THE CORRECT UNIT ON THE CHILDREN
        SetChildrenUnit()

    End Sub

#End Region

#Region "MNU FILE-SAVE"

    ''' <summary>
    ''' Each input window with an existing file is written back in place: WriteControlVariables
    ''' copies the controls into the window's conditions first, then SaveFile writes them.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles SaveToolStripMenuItem.Click, Save.Click

        For Each Child As Form In Me.MdiChildren
            If TypeOf Child Is frmInput Then
                Dim FrmNewAnalysis As frmInput = CType(Child, frmInput)
                ' A new analysis has no usable FilePathComplete, and a file deleted since opening
                ' fails this test too; both cases go to Save As.
                If My.Computer.FileSystem.FileExists(FrmNewAnalysis.FilePathComplete) Then
                    FrmNewAnalysis.WriteControlVariables()
                    FrmNewAnalysis.BordConditionsLocalIstance.SaveFile(FrmNewAnalysis.FilePathComplete)
                Else
                    ' SaveFileAs only shows the dialog. The write happens in
                    ' SaveFileDialog1_FileOk, which saves every input window to the chosen name.
                    SaveFileAs()
                End If
            End If
        Next


    End Sub
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles SaveAsToolStripMenuItem.Click
        SaveFileAs()
    End Sub
    Private Sub SaveFileAs()
        SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.DefaultExt = ".xml"
        SaveFileDialog1.Filter = "(*.xml)|*.xml"
        SaveFileDialog1.AddExtension = True
        ' Choosing an existing file asks the user before replacing it.
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.ShowDialog()

    End Sub
    Private Sub SaveAsDefaultFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles SaveAsDefaultFileToolStripMenuItem.Click
        ' Only the active input window is written, to Default.xml, which startup opens when
        ' FileLoad is 1. Its title and FilePathComplete are left unchanged, so a later Save still
        ' targets its own file.
        If Me.ActiveMdiChild IsNot Nothing Then
            If TypeOf Me.ActiveMdiChild Is frmInput Then
                Dim FrmNewAnalysis As frmInput = CType(Me.ActiveMdiChild, frmInput)
                FrmNewAnalysis.WriteControlVariables()
                FrmNewAnalysis.BordConditionsLocalIstance.SaveFile(UserApplicationFolder & "\Default.xml")
                MsgBox("The default file has been saved")
            End If
        End If
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles SaveFileDialog1.FileOk
        ' Every input window is written to the path the user chose. After a failed save, Continue
        ' For skips the path and title update, so that window keeps its previous path.
        For Each Child As Form In Me.MdiChildren
            If TypeOf Child Is frmInput Then
                Dim FrmNewAnalysis As frmInput = CType(Child, frmInput)
                Try
                    FrmNewAnalysis.WriteControlVariables()
                    FrmNewAnalysis.BordConditionsLocalIstance.SaveFile(SaveFileDialog1.FileName)
                Catch ex As Exception
                    MsgBox("An error occurred while saving the file")
                    Continue For
                End Try

                ' Set The filePath
                FrmNewAnalysis.FilePathComplete = SaveFileDialog1.FileName
                ' SetTheTitle
                Dim FileName As String = My.Computer.FileSystem.GetFileInfo(SaveFileDialog1.FileName).Name
                ' The title is derived as in OpenAnExistingFile: for "Run1.xml", 8 - 4 leaves
                ' "Run1".
                Dim Rest As Integer = My.Computer.FileSystem.GetFileInfo(SaveFileDialog1.FileName).Extension.Length
                FileName = Microsoft.VisualBasic.Left(FileName, FileName.Length - Rest)
                FrmNewAnalysis.FileName = FileName
                Child.Text = FrmNewAnalysis.FileName

            End If
        Next
    End Sub

#End Region


#Region "MNU FILE-EXIT"
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ExitToolStripMenuItem.Click
        ' Closing raises FormClosing, which writes the startup preferences.
        Me.Close()
    End Sub
#End Region

#Region "MNU OPTIONS-UNITS-REFERENCE STATE"
    Private Sub ReferenceStateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ReferenceStateToolStripMenuItem.Click
        ' The main window is disabled while the reference-state dialog is up and enabled again
        ' once ShowDialog returns.
        Me.Enabled = False
        formRefState.ShowDialog()
        ' Enabled again first: Mono closes no child of a disabled window.
        Me.Enabled = True
        ' Results computed under the old reference state are closed and hidden, and a new run is
        ' needed before viewing again.
        If formRefState.ChangeRefState Then
            CloseFormResultOpened()
            SetControlsAsBeforeRunnigSimulation()
        End If

    End Sub
#End Region

#Region "MNU OPTIONS-STARTUP PREFERENCES"
    Private Sub StartupPreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartupPreferencesToolStripMenuItem.Click
        Me.Enabled = False
        ' Preference changes are persisted when the main window closes, through
        ' WriteStartupPreferencesFile in FormMain_FormClosing.
        formPreferences.ShowDialog()
        Me.Enabled = True
    End Sub
#End Region
#Region "MNU OPTIONS-UNITS"
    Private Sub SIKelvinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SIKelvinToolStripMenuItem.Click
        ' The unit string is stored in the shared BordConditions, and SetChildrenUnit then makes
        ' each open window redraw with it.
        BordConditions.Unit = "SI with K"
        SetChildrenUnit()
    End Sub
    Private Sub SIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SIToolStripMenuItem.Click
        BordConditions.Unit = "SI with °C"
        SetChildrenUnit()
    End Sub
    Private Sub IPInchPoundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles IPInchPoundToolStripMenuItem.Click
        BordConditions.Unit = "I-P Inch-Pund"
        SetChildrenUnit()
    End Sub
    'SET ALL CHILDREN (EXIT INCLUDED) ON THE CORRECT UNIT
    Private Sub SetChildrenUnit()
        ' MdiChildren returns an array snapshot, so closing and reopening windows inside the loop
        ' does not disturb the iteration, and reopened windows are not visited again. Input and
        ' schematic windows relabel in place; charts and the summary are closed and rebuilt
        ' through their click handlers; line sizing reloads its data.
        For Each Child As Form In Me.MdiChildren
            If TypeOf Child Is frmInput Then
                Dim Formdata As frmInput = CType(Child, frmInput)
                Formdata.SetUnitLabels()
                Formdata.SetCritT_PUnit()
                Formdata.SetUnitsStringFormat()
                Formdata.SetTextBoxes_Unit()

            ElseIf TypeOf Child Is CycleOutFrm0 Then
                Dim Formdata As CycleOutFrm0 = CType(Child, CycleOutFrm0)
                Formdata.UpdateLabelUnit()
                Formdata.SetText()

            ElseIf TypeOf Child Is CycleOutFrm1 Then
                Dim Formdata As CycleOutFrm1 = CType(Child, CycleOutFrm1)
                Formdata.UpdateLabelUnit()
                Formdata.SetText()

            ElseIf TypeOf Child Is CycleOutFrm2 Then
                Dim Formdata As CycleOutFrm2 = CType(Child, CycleOutFrm2)
                Formdata.UpdateLabelUnit()
                Formdata.SetText()

            ElseIf TypeOf Child Is CycleOutFrm3 Then
                Dim Formdata As CycleOutFrm3 = CType(Child, CycleOutFrm3)
                Formdata.UpdateLabelUnit()
                Formdata.SetText()


            ElseIf TypeOf Child Is Chart Then
                Dim Formdata As Chart = CType(Child, Chart)
                ' A chart whose TypeChart is neither "T-s" nor "P-h" is left open unchanged.
                If Formdata.TypeChart = "T-s" Then
                    Child.Close()
                    T_SBut_Click(Nothing, Nothing)
                ElseIf Formdata.TypeChart = "P-h" Then
                    Child.Close()
                    P_HBut_Click(Nothing, Nothing)
                End If

            ElseIf TypeOf Child Is SummaryResults Then
                Dim Formdata As SummaryResults = CType(Child, SummaryResults)
                Formdata.Close()
                SummaryBut_Click(Nothing, Nothing)

            ElseIf TypeOf Child Is LineSizingResults Then
                Dim Formdata As LineSizingResults = CType(Child, LineSizingResults)
                Formdata.LoadIstance()

            End If
        Next
    End Sub

#End Region

#Region "MNU OPTIONS-EVAP/COND SAT CONDITION-TEMP OR PRESS SPECIFICATION"
    Private Sub TemperatureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TemperatureToolStripMenuItem.Click
        ' 0 selects temperature input for the saturated evaporator and condenser conditions; the
        ' pressure handler sets 1. With no children open, the empty branch just records the
        ' choice.
        BordConditions.InputTypeEvCondSat = 0
        If Me.MdiChildren.Count < 1 Then
        Else
            SetChildrensDP()
        End If

    End Sub
    Private Sub PressureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PressureToolStripMenuItem.Click
        BordConditions.InputTypeEvCondSat = 1
        If Me.MdiChildren.Count < 1 Then
        Else
            SetChildrensDP()
        End If
    End Sub

    'SET ALL CHILDREN (EXIT INCLUDED) ON THE CORRECT UNIT
    Private Sub SetChildrensDP()

        Dim FormInput1 As frmInput
        Dim counter As Short = 0

        ' Nothing happens unless the shared conditions report ChangeOptPressTemp. counter counts
        ' the input windows visited, so the message can appear only on the first one, and only
        ' when that window is zeroed rather than kept.
        If BordConditions.ChangeOptPressTemp Then
            For Each Child As Form In Me.MdiChildren
                If TypeOf Child Is frmInput Then
                    FormInput1 = CType(Child, frmInput)
                    counter = counter + CType(1, Short)
                    ' The kept case applies only to the active window, and only while
                    ' FlagPut0DpActualChildren is False, as during OpenAnExistingFile.
                    If Child Is Me.ActiveMdiChild And Not FlagPut0DpActualChildren Then
                        FormInput1.SetNameTextDP()
                    Else
                        FormInput1.SetToZeroTextDp()
                        If counter = 1 Then
                            MsgBox("The temperature/pressure drop unit has been changed," & Chr(13) & "they will be set equal to zero in all active windows")
                        End If
                    End If
                End If
            Next

        End If

    End Sub

#End Region

#Region "MNU RUN-START SIMULATION"
    Private Sub Run_But_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles StartToolStripMenuItem.Click, Run_But.Click

        'Close the active Output
        CloseFormResultOpened()

        'loop to each child
        For Each Formdata In Me.MdiChildren
            If TypeOf Formdata Is frmInput Then
                Dim FormInput1 As frmInput = CType(Formdata, frmInput)

                ' Fluid setup runs before VerifyInput, and VerifyInput decides FlagContolsOk,
                ' which both this loop and DoWork read.
                FormInput1.ControlAndSetUpFluid()

                FormInput1.VerifyInput()

                'CHECK CONFORMITY
                If FormInput1.FlagContolsOk = True Then

                    ' If no input window passes the checks, none of this runs and the run controls
                    ' stay enabled.
                    Me.Cursor = Cursors.WaitCursor
                    Me.Run_But.Enabled = False
                    Me.RunSimulationToolStripMenuItem.Enabled = False
                    'RUN THE BACKGRUND WORKER FOR EACH CHILD CONTROLS OK
                    If BackgroundWorker1.IsBusy <> True Then
                        FlagQuitButPushed = False
                        SetControlsAsBeforeRunnigSimulation()
                        BackgroundWorker1.RunWorkerAsync()
                        ' FormCalling is set before the wait form is shown.
                        FrmWait.FormCalling = Me
                        FrmWait.Show()
                    Else
                    End If
                End If
            End If
        Next

    End Sub

#End Region


#Region "CLOSE GRAPH AND RESULT OPENED"
    Private Sub CloseFormResultOpened()
        ' Only result-type children are closed; input windows stay open.
        For Each Child As Form In Me.MdiChildren
            If TypeOf Child Is FrmPrint Then
                Child.Close()
            ElseIf TypeOf Child Is SummaryResults Then
                Child.Close()
            ElseIf TypeOf Child Is CycleOutFrm0 Then
                Child.Close()
            ElseIf TypeOf Child Is CycleOutFrm1 Then
                Child.Close()
            ElseIf TypeOf Child Is CycleOutFrm2 Then
                Child.Close()
            ElseIf TypeOf Child Is CycleOutFrm3 Then
                Child.Close()
            ElseIf TypeOf Child Is Chart Then
                Child.Close()
            ElseIf TypeOf Child Is LineSizingResults Then
                Child.Close()

            End If
        Next
        ' FORMS APPERTAINING APPLICATION
        For Each Child As Form In Application.OpenForms
            If TypeOf Child Is FormError Then
                Child.Close()
            ElseIf TypeOf Child Is ModifyGraph Then
                ModifyGraph.Close()
            End If
        Next
    End Sub
#End Region

#Region "MNU DISPLAY RESULT - T-S STATE DIAGRAM"
    Private Sub T_SBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TsStateDiagramToolStripMenuItem.Click, T_SBut.Click

        ' The chart is built from the first input window. Disabling the button and menu item
        ' prevents opening a second T-s chart at the same time.
        Dim FrmChart As Chart = CreateChart()
        If FrmChart IsNot Nothing Then
            FrmChart.TypeChart = "T-s"

            T_SBut.Enabled = False
            TsStateDiagramToolStripMenuItem.Enabled = False
            FrmChart.Show()
        Else
            ' CreateChart returns Nothing when no input window is open.
            MsgBox("Problem encountered in loading the chart")
        End If

    End Sub
#End Region

#Region "MNU DISPLAY RESULT - P-h STATE DIAGRAM"
    Private Sub P_HBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PhStateDiagramToolStripMenuItem.Click, P_HBut.Click

        ' The chart is built in the same way as the T-s chart but marked as P-h.
        Dim FrmChart As Chart = CreateChart()
        If FrmChart IsNot Nothing Then
            FrmChart.TypeChart = "P-h"

            P_HBut.Enabled = False
            PhStateDiagramToolStripMenuItem.Enabled = False
            FrmChart.Show()
        Else
            MsgBox("Problem encountered in loading the chart")
        End If

    End Sub

    ''' <summary>
    ''' Builds an unshown chart from the first input window in MdiChildren and returns Nothing when
    ''' there is none. The fluid properties come from the window's conditions, and the point
    ''' datasets are copied so the chart keeps its own data.
    ''' </summary>
    Private Function CreateChart() As Chart
        ' create the chart
        Dim TmpChart As New Chart

        'set the bord condition property
        Dim FluidData As FluidFeatureSTR
        Dim ChartToCreate As Chart = Nothing
        For Each Form1 As Form In Me.MdiChildren
            If TypeOf Form1 Is frmInput Then
                Dim FrmInput As frmInput = CType(Form1, frmInput)

                With FrmInput.BordConditionsLocalIstance

                    ' TypeRefrigerant 0 is a pure fluid: its single feature is wrapped in a
                    ' one-element array, and FluidData, never assigned here, goes as the mixture
                    ' argument with default field values. 1 and 2 pass the mixture components and
                    ' mixture features. Any other value skips SetProperties.
                    If .TypeRefrigerant = 0 Then
                        Dim FluidTemp(0) As FluidFeatureSTR
                        FluidTemp(0) = .PureFluidFeatureIstance.FluidFeature
                        TmpChart.FluidMixtureClass.SetProperties(.TypeRefrigerant, FluidTemp, FluidData)
                    ElseIf .TypeRefrigerant = 1 Or .TypeRefrigerant = 2 Then
                        TmpChart.FluidMixtureClass.SetProperties(.TypeRefrigerant, .MixtureFeatureIstance.FluidsFeature, .MixtureFeatureIstance.MixtureFeature)
                    End If
                End With

                ' BordConditionsLocal is a populated bord condition that  i want to plot
                TmpChart.BordCondition = New BordConditionFormInputClass
                TmpChart.BordCondition = FrmInput.BordConditionsLocalIstance


                ' DataSet.Copy duplicates structure and rows, so a later run does not change the
                ' plotted points.
                TmpChart.CyclePointOrderedToPlotDS = FrmInput.CyclePointOutputDS.Copy
                TmpChart.CyclePointFromDllDS = FrmInput.CyclePointFromDllDS.Copy

                TmpChart.MdiParent = Me
                TmpChart.FormCalling = Me
                ' The last stored chart position is reused when one exists.
                If Not ChartLocation.IsEmpty Then TmpChart.Location = ChartLocation
                ChartToCreate = TmpChart
                ' Only the first input window is used.
                Exit For

            End If
        Next
        Return ChartToCreate

    End Function

#End Region

#Region "MNU DISPLAY RESULT - SYSTEM SCHEMAT"
    Private Sub Schematic_But_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemSchematicToolStripMenuItem.Click, Schematic_But.Click
        ' The button and menu item are disabled so the schematic is not opened twice.
        Schematic_But.Enabled = False
        SystemSchematicToolStripMenuItem.Enabled = False

        Dim FormImput As New frmInput
        For Each Formdata In Me.MdiChildren
            If TypeOf Formdata Is frmInput Then
                FormImput = CType(Formdata, frmInput)
                ' CallCycleForm picks its own input window, the last one in MdiChildren,
                ' independent of the one found by this loop.
                Dim FrmSchem As Form = CallCycleForm()
                FrmSchem.Show()
            End If
        Next
    End Sub
    'CYCLE WILL BE THE RIGHT INSTANCE AND THE FORM RETURNED
    Private Function CallCycleForm() As Form
        ' The loop keeps the last input window in MdiChildren; with none open, the frmInput
        ' created on the declaration line is used.
        Dim Fluid As String = ""
        Dim FormInput1 As New frmInput
        For Each Formdata In Me.MdiChildren
            If TypeOf Formdata Is frmInput Then
                FormInput1 = CType(Formdata, frmInput)
            End If
        Next

        ' The fluid name comes from the pure-fluid feature for type 0, and from the mixture
        ' feature for types 1 and 2.
        If FormInput1.TypeRefrigerant = 0 Then
            Dim FluidData As FluidFeatureSTR = FormInput1.PureFluidFeatureLocalIstance.FluidFeature
            Fluid = FluidData.fluid
        ElseIf FormInput1.TypeRefrigerant = 1 Or FormInput1.TypeRefrigerant = 2 Then
            Dim FluidData As FluidFeatureSTR = FormInput1.MixtureFeatureLocalIstance.MixtureFeature
            Fluid = FluidData.fluid
        End If

        ' CycleType 0 to 3 selects the matching default-instance schematic form. The same form
        ' object is reused on each call and receives its own copy of the calculated points.
        If FormInput1.BordConditionsLocalIstance.CycleType = 0 Then
            CycleOutFrm0.FormCalling = Me
            CycleOutFrm0.CyclePointFromDllDSLocal = FormInput1.CyclePointFromDllDS.Copy
            CycleOutFrm0.MdiParent = Me
            CycleOutFrm0.FluidName = Fluid
            Return CycleOutFrm0
        ElseIf FormInput1.BordConditionsLocalIstance.CycleType = 1 Then
            CycleOutFrm1.FormCalling = Me
            CycleOutFrm1.CyclePointFromDllDSLocal = FormInput1.CyclePointFromDllDS.Copy
            CycleOutFrm1.MdiParent = Me
            CycleOutFrm1.FluidName = Fluid
            Return CycleOutFrm1
        ElseIf FormInput1.BordConditionsLocalIstance.CycleType = 2 Then
            CycleOutFrm2.FormCalling = Me
            CycleOutFrm2.CyclePointFromDllDSLocal = FormInput1.CyclePointFromDllDS.Copy
            CycleOutFrm2.MdiParent = Me
            CycleOutFrm2.FluidName = Fluid
            Return CycleOutFrm2
        ElseIf FormInput1.BordConditionsLocalIstance.CycleType = 3 Then
            CycleOutFrm3.FormCalling = Me
            CycleOutFrm3.CyclePointFromDllDSLocal = FormInput1.CyclePointFromDllDS.Copy
            CycleOutFrm3.MdiParent = Me
            CycleOutFrm3.FluidName = Fluid
            Return CycleOutFrm3

        Else
            ' Any other CycleType shows a message and returns CycleOutFrm0 without preparing it.
            MsgBox("Problem in selectiong the Schematic Form")
            Return CycleOutFrm0

        End If

    End Function


#End Region

#Region "CLOSE MDI RESULTS WINDOWS"
    ''' <summary>
    ''' Closes every MDI child, input windows included, so New and Open always start from an empty
    ''' parent.
    ''' </summary>
    Private Sub CloseMDIResult()

        'MDI WINDOW OPENED "FORM INPUT"
        If Me.MdiChildren.Length > 0 Then
            For Each Child As Form In Me.MdiChildren
                Child.Close()
            Next

        End If

    End Sub
#End Region

#Region "MNU DISPLAY RESULT - Summary Resuts"
    Private Sub SummaryBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryResultsToolStripMenuItem.Click, SummaryBut.Click
        ' Uses the default SummaryResults instance. BringToFront puts it on top even if it was
        ' already open; this handler is also called from the completion handler and from
        ' SetChildrenUnit.
        SummaryResultsToolStripMenuItem.Enabled = False
        SummaryBut.Enabled = False
        SummaryResults.MdiParent = Me
        SummaryResults.FormCalling = Me
        SummaryResults.Show()
        SummaryResults.BringToFront()
    End Sub
#End Region

#Region "MNU DISPLAY RESULT - Line Sizing Resuts"
    Private Sub LineSizing_But_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineSizingInformationToolStripMenuItem.Click, LineSizing_But.Click
        ' The button and menu item are disabled while the default line-sizing window is shown.
        LineSizingInformationToolStripMenuItem.Enabled = False
        LineSizing_But.Enabled = False
        LineSizingResults.MdiParent = Me
        LineSizingResults.FormCalling = Me
        LineSizingResults.Show()
    End Sub

#End Region


#Region "MNU FILE PRINT"

    Private Sub Print_But_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PrintToolStripMenuItem.Click, Print_But.Click

        ' Set the parent form of the child window.
        FrmPrint.MdiParent = Me
        'To call the right schematic
        FrmPrint.SchematicCycleForm = CallCycleForm()
        FrmPrint.ChartToPrint = CreateChart()

        FrmPrint.Show()


    End Sub

#End Region

#Region "MNU HELP"

    Private Sub HelpIndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles HelpIndexToolStripMenuItem.Click

        ' The help file is looked for under the install folder. The three help handlers open the
        ' same table of contents.
        Dim HelpFilePathName As String = ApplicationFolder & "\Help Files\" & "CYCLE_DX.chm"
        Help.ShowHelp(Me, HelpFilePathName, HelpNavigator.TableOfContents, String.Empty)

    End Sub

    Private Sub UsingHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim HelpFilePathName As String = ApplicationFolder & "\Help Files\" & "CYCLE_DX.chm"
        Help.ShowHelp(Me, HelpFilePathName, HelpNavigator.TableOfContents, String.Empty)
    End Sub
    Private Sub HelpBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpBut.Click
        Dim HelpFilePathName As String = ApplicationFolder & "\Help Files\" & "CYCLE_DX.chm"
        Help.ShowHelp(Me, HelpFilePathName, HelpNavigator.TableOfContents, String.Empty)
    End Sub
    Private Sub AboutCYCLEDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AboutCYCLEDToolStripMenuItem.Click
        Dim FrmMAbout As New FormAbout
        ' CallByInfo is set before the dialog is shown, and the main window is disabled until the
        ' dialog returns.
        FrmMAbout.CallByInfo = True
        Me.Enabled = False
        FrmMAbout.ShowDialog()
        Me.Enabled = True


    End Sub
#End Region


#Region "Proces Command Key"
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
    ByVal keyData As System.Windows.Forms.Keys) As Boolean


        Select Case keyData
            ' F1 opens the help contents and falls through to Return True, which marks the key as
            ' handled. All other keys go to the base implementation.
            Case Keys.F1
                Me.HelpIndexToolStripMenuItem_Click(Nothing, Nothing)

            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)

        End Select
        Return True
    End Function

#End Region

#Region "exit program"
    Private Sub FormMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        ' Write 
        BordConditionPreferences.WriteStartupPreferencesFile()
    End Sub
#End Region

#Region "BACKGROUND METHOD"


    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Runs on the worker thread, not the UI thread. Only windows whose checks passed are
        ' calculated.
        For Each Formdata In Me.MdiChildren
            If TypeOf Formdata Is frmInput Then
                Dim FormInput1 As frmInput = CType(Formdata, frmInput)
                If FormInput1.FlagContolsOk = True Then
                    ' Set True before the calculation; the completion handler shows results only
                    ' if it is still True afterwards.
                    FormInput1.FlagControlPostDataOk = True
                    FormInput1.CallDllFortran()
                End If
            End If
        Next

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' BackgroundWorker raises this event on the UI thread in a Windows Forms app, so the wait
        ' form, cursor and buttons are updated here.
        FrmWait.Close()
        Me.Cursor = Cursors.Default

        For Each Formdata In Me.MdiChildren
            If TypeOf Formdata Is frmInput Then
                Dim FormInput1 As frmInput = CType(Formdata, frmInput)

                'IF ERROR EXIST OPEN MSG BOX
                If FormInput1.blnError = True Then
                    Dim MsgResposnse As Integer
                    MsgResposnse = MsgBox("The program encountered problems during the simulation." & vbCrLf &
                                            "The results could be meaningless; please disregard them or use them with caution." & vbCrLf &
                                            "_________________________________________________________________________________" & vbCrLf & vbCrLf &
                                            "Would you like to view the diagnostic messages?", MsgBoxStyle.YesNo)
                    ' Choosing Yes opens the diagnostics as a modal FormError; either answer
                    ' leaves the result checks below to run.
                    If MsgResposnse = MsgBoxResult.Yes Then
                        Dim dlg As New FormError
                        dlg.ShowDialog()
                    End If

                End If

                ' Results appear only when post-processing succeeded and the run was not quit.
                ' SetReferenceOutput runs before the summary is opened.
                If FormInput1.FlagControlPostDataOk And Not FlagQuitButPushed Then
                    FormInput1.SetReferenceOutput()
                    'SET THE CONTROLS
                    SetControlsAfterSimulation()
                    'SHOW RESULTS
                    SummaryBut_Click(Nothing, Nothing)
                End If

            End If
        Next
        ' The run controls are enabled again after every run, whatever its outcome.
        Me.Run_But.Enabled = True
        RunSimulationToolStripMenuItem.Enabled = True
    End Sub
#End Region

#Region "CHECK ON USERS COMPUTER"
    ' Create folder
    Private Sub CheckFolders()
        ' Control if Compressors folder exist if not copy them

        If Not IO.Directory.Exists(UserApplicationFolder & "\Comp") Then
            ' Each folder or seed file is created only when missing, so existing user copies are
            ' never overwritten here. A failure only shows a message, and the remaining checks
            ' still run.
            Try
                My.Computer.FileSystem.CreateDirectory(UserApplicationFolder & "\Comp")
            Catch ex As Exception
                MsgBox("Unable to copy the compresor folder")
            End Try
        End If

        ' Control if Compressors Data base exist
        If Not IO.File.Exists(UserApplicationFolder & "\Comp\CompressorsDataBase.xml") Then
            Try
                ' The resource text is written in full through a StreamWriter, then Close flushes
                ' it to disk.
                Dim FileWriteCompressorsDataBase As New IO.StreamWriter(UserApplicationFolder & "\Comp\CompressorsDataBase.xml")
                FileWriteCompressorsDataBase.Write(My.Resources.CompressorsDataBase)
                FileWriteCompressorsDataBase.Close()
            Catch ex As Exception
                MsgBox("Unable to copy the compresor database")
            End Try
        End If

        'Analysis Folder is created in \MyDocuments
        'Examples File are copy from the Examples folder 
        'Fluids and mixtures from Fluìds and mixtures folder
        'xml file from the forDocuments forder

        'Check in MyDocument of the user in where i will save the analysis (in CYCLE_D-HX folder)
        If Not IO.Directory.Exists(CycleD_HX_In_UserDocumentsFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(CycleD_HX_In_UserDocumentsFolder)
            Catch ex As Exception
                MsgBox("Unable to create: """ & CycleD_HX_In_UserDocumentsFolder & """ folder")
            End Try
        End If


        'Check if the Examples folders exist in \MyDocuments\CYCLE_D-HX\
        If Not IO.Directory.Exists(ExamplesFolder) Then
            Try
                ' The whole folder is copied, and overwrite True replaces same-named files inside
                ' it.
                My.Computer.FileSystem.CopyDirectory(ApplicationFolder & "\Examples", ExamplesFolder, True)
            Catch ex As Exception
                MsgBox("Unable to copy: """ & ExamplesFolder & """ folder")
            End Try
        End If


        'Check if the Fluísds folders exist in \Roaming\CYCLE_D-HX\
        If Not IO.Directory.Exists(UserApplicationFolder & "\fluids") Then
            Try
                My.Computer.FileSystem.CopyDirectory(ApplicationFolder & "\fluids", UserApplicationFolder & "\fluids", True)
            Catch ex As Exception
                MsgBox("Unable to copy: """ & UserApplicationFolder & "\fluids"" folder")
            End Try

        End If

        'Check if the mixtures folders exist in \Roaming\CYCLE_D-HX\
        If Not IO.Directory.Exists(UserApplicationFolder & "\mixtures") Then
            Try
                My.Computer.FileSystem.CopyDirectory(ApplicationFolder & "\mixtures", UserApplicationFolder & "\mixtures", True)
            Catch ex As Exception
                MsgBox("Unable to copy: """ & UserApplicationFolder & "\mixtures"" folder")
            End Try
        End If

        'folder contains the bord condition file of the user defined mixture (*.xml) 
        If Not IO.Directory.Exists(UserApplicationFolder & "\UserDefinedMixture") Then
            Try
                My.Computer.FileSystem.CreateDirectory(UserApplicationFolder & "\UserDefinedMixture")
            Catch ex As Exception
                MsgBox("Unable to create: """ & UserApplicationFolder & "\UserDefinedMixture"" folder")
            End Try

        End If


        'Save the file into the User Application Folder: Last, StartupPreferences, DPD, DUA, COMPCOEFF
        'Save in the user Directory the Last bord condition used
        If Not IO.File.Exists(UserApplicationFolder & "\Last.xml") Then
            Try
                ' Last.xml is seeded from the built-in resource so that FileLoad 0 has a file to
                ' open on first start.
                Dim FileWriteLastCondition As New IO.StreamWriter(UserApplicationFolder & "\Last.xml")
                FileWriteLastCondition.Write(My.Resources.Last)
                FileWriteLastCondition.Close()
            Catch ex As Exception
                MsgBox("Unable to copy the default Last file used")
            End Try
        End If
        'Save in the user Application Folder the startup preferences               
        If Not IO.File.Exists(UserApplicationFolder & "\StartupPreferences.xml") Then
            Try
                ' StartupPreferences.xml is seeded before FormMain_Load reads the preferences.
                Dim FileWriteStartupPreferences As New IO.StreamWriter(UserApplicationFolder & "\StartupPreferences.xml")
                FileWriteStartupPreferences.Write(My.Resources.StartupPreferences)
                FileWriteStartupPreferences.Close()
            Catch ex As Exception
                MsgBox("Unable to copy the default StartupPreferences file")
            End Try
        End If

        'Check if DPD file exist in \Roaming\CYCLE_D-HX\ if not copy
        If Not IO.File.Exists(UserApplicationFolder & "\DPD.dat") Then
            Try
                ' DPD.dat, DUA.dat and CompCoeff.dat are seeded the same way, each only when
                ' absent.
                Dim FileWriteDPD As New IO.StreamWriter(UserApplicationFolder & "\DPD.dat")
                FileWriteDPD.Write(My.Resources.DPD)
                FileWriteDPD.Close()
            Catch ex As Exception
                MsgBox("Unable to copy the DPD file")
            End Try
        End If


        'Check if DUA file exist in \Roaming\CYCLE_D-HX\ if not copy
        If Not IO.File.Exists(UserApplicationFolder & "\DUA.dat") Then
            Try
                Dim FileWriteDUA As New IO.StreamWriter(UserApplicationFolder & "\DUA.dat")
                FileWriteDUA.Write(My.Resources.DUA)
                FileWriteDUA.Close()
            Catch ex As Exception
                MsgBox("Unable to copy the DUA file")
            End Try
        End If

        'Check if CompCoeff file exist in \Roaming\CYCLE_D-HX\ if not copy
        If Not IO.File.Exists(UserApplicationFolder & "\CompCoeff.dat") Then
            Try
                Dim FileWrite As New IO.StreamWriter(UserApplicationFolder & "\CompCoeff.dat")
                FileWrite.Write(My.Resources.CompCoeff)
                FileWrite.Close()
            Catch ex As Exception
                MsgBox("Unable to copy the CompCoeff file")
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Refreshes the user copies of fluids, mixtures and, if present, forDocuments and Examples
    ''' from the install folder. Missing files are copied, and existing ones are replaced only under
    ''' the rule below. Errors on single files are swallowed so that one failure does not stop the
    ''' rest.
    ''' </summary>
    Private Sub CheckFiles()
        'Update my Resources files : fluids and mixtures(verify timestamps - size)
        'In CYCLE_D_HX\fluids ; \fluids\mixtures ;In Documents\Analysis : Example bc, forDocuments
        Dim SourceFile As System.IO.FileInfo 'file to read
        Dim Difference As Integer
        Dim StampFile As String
        Dim CycleFile As String
        ' This one fluid file is removed first, so the loop below copies it fresh whenever the
        ' install folder has it.
        If System.IO.File.Exists(UserApplicationFolder & "\fluids\R1233ZD.fld") Then
            System.IO.File.Delete(UserApplicationFolder & "\fluids\R1233ZD.fld")
        End If

        For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(ApplicationFolder & "\fluids\").GetFiles
            CycleFile = UserApplicationFolder & "\fluids\" + File.Name
            Try
                If Not System.IO.File.Exists(CycleFile) Then
                    System.IO.File.Copy(File.FullName, CycleFile)
                Else
                    StampFile = CycleFile
                    SourceFile = My.Computer.FileSystem.GetFileInfo(StampFile)
                    Difference = Date.Compare(File.CreationTimeUtc, SourceFile.CreationTimeUtc)
                    ' A copy is replaced only when the source was created later and its size
                    ' differs. For example, a newer source of 2048 bytes over a 2048-byte copy
                    ' leaves the copy as it is, while 2100 bytes replaces it.
                    If Difference > 0 And File.Length <> SourceFile.Length Then
                        System.IO.File.Copy(File.FullName, CycleFile, True)
                    End If
                End If

            Catch ex As Exception

            End Try
        Next

        For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(ApplicationFolder & "\mixtures\").GetFiles
            CycleFile = UserApplicationFolder & "\mixtures\" + File.Name
            Try
                If Not System.IO.File.Exists(CycleFile) Then
                    System.IO.File.Copy(File.FullName, CycleFile)
                Else
                    StampFile = CycleFile
                    SourceFile = My.Computer.FileSystem.GetFileInfo(StampFile)
                    Difference = Date.Compare(File.CreationTimeUtc, SourceFile.CreationTimeUtc)
                    ' Same rule for mixtures: newer creation time and a different length.
                    If Difference > 0 And File.Length <> SourceFile.Length Then
                        System.IO.File.Copy(File.FullName, CycleFile, True)
                    End If
                End If

            Catch ex As Exception

            End Try
        Next

        ' The Examples refresh also runs only when the forDocuments folder exists.
        If My.Computer.FileSystem.DirectoryExists(ApplicationFolder & "\forDocuments\") Then

            For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(ApplicationFolder & "\forDocuments\").GetFiles
                CycleFile = CycleD_HX_In_UserDocumentsFolder & "\" + File.Name
                Try
                    If Not System.IO.File.Exists(CycleFile) Then
                        System.IO.File.Copy(File.FullName, CycleFile)
                    Else
                        StampFile = CycleFile
                        SourceFile = My.Computer.FileSystem.GetFileInfo(StampFile)
                        Difference = Date.Compare(File.CreationTimeUtc, SourceFile.CreationTimeUtc)
                        If Difference > 0 And File.Length <> SourceFile.Length Then
                            System.IO.File.Copy(File.FullName, CycleFile, True)
                        End If
                    End If

                Catch ex As Exception

                End Try
            Next

            ' Example files go to the user's examples folder under the same replacement rule.
            For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(ApplicationFolder & "\Examples\").GetFiles
                CycleFile = ExamplesFolder & "\" + File.Name
                Try
                    If Not System.IO.File.Exists(CycleFile) Then
                        System.IO.File.Copy(File.FullName, CycleFile)
                    Else
                        StampFile = CycleFile
                        SourceFile = My.Computer.FileSystem.GetFileInfo(StampFile)
                        Difference = Date.Compare(File.CreationTimeUtc, SourceFile.CreationTimeUtc)
                        If Difference > 0 And File.Length <> SourceFile.Length Then
                            System.IO.File.Copy(File.FullName, CycleFile, True)
                        End If
                    End If

                Catch ex As Exception

                End Try
            Next
        End If

    End Sub

    Private Function GetResourceFileStream(ByVal nameSpaceName As String, ByVal filePath As String) As Stream
        ' VB string literals have no escapes, so this replaces each pair of backslashes with a dot
        ' and leaves single backslashes unchanged: "Data\\a.xml" becomes "Data.a.xml".
        ' GetManifestResourceStream returns Nothing when no resource has the built name.
        Dim resourceFileName As String = filePath.Replace("\\", ".")
        Dim currentAssembly As Assembly = Assembly.GetExecutingAssembly()
        Return currentAssembly.GetManifestResourceStream((nameSpaceName + ("." + resourceFileName)))
    End Function


#End Region


End Class
