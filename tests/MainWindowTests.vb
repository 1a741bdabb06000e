Imports System.Reflection

''' <summary>
''' The main window's jobs (files, options, About, Exit) through FormMain as the program creates it,
''' and the rules they rest on: the case file, the preferences file and the unit switch.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Every case file these tests write goes into one folder under the system temp path. CaseFile
    ''' creates the folder on demand.
    ''' </summary>
    Private Shared ReadOnly CaseFolder As String = Path.Combine(Path.GetTempPath(), "cycledhx-main-tests")

    Private Shared Function Analysis(ByVal Main As FormMain) As frmInput
        ' Single throws unless the main window holds exactly one analysis, so every caller also
        ' checks that there is just one.
        Return Main.MdiChildren.OfType(Of frmInput).Single()
    End Function

    ''' <summary>Runs action while Handler answers the first shown dialog of type T.</summary>
    Private Shared Function WithDialog(Of T As Form)(ByVal action As Action, ByVal Handler As Action(Of T)) As Boolean
        ' Seen is set inside the tick handler and returned, so the caller can assert that the
        ' dialog actually appeared.
        Dim Seen As Boolean
        ' The timer starts before action runs. Ticks arrive only while messages are pumped, for
        ' example inside the modal loop of a dialog that action opens. Using disposes the timer
        ' once action returns.
        Using Answerer As New Timer With {.Interval = 50}
            AddHandler Answerer.Tick, Sub()
                                          ' Only a visible modal form of type T counts, so a
                                          ' non-modal instance is ignored.
                                          Dim Dialog = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                          ' Seen keeps Handler from running twice on the same
                                          ' dialog. The timer keeps ticking while Handler itself
                                          ' may block.
                                          If Dialog IsNot Nothing AndAlso Not Seen Then
                                              Seen = True
                                              Handler(Dialog)
                                          End If
                                      End Sub
            Answerer.Start()
            action()
        End Using
        Return Seen
    End Function

    ''' <summary>Confirms a file dialog of the main window the way its OK button does, and lets the opening run.</summary>
    Private Shared Sub ConfirmDialog(ByVal Main As FormMain, ByVal Dialog As FileDialog, ByVal FileName As String)
        ' The file dialog is never shown. The name is set on it directly, and the form's private
        ' FileOk handler is invoked through reflection, as confirming the dialog would do.
        Dialog.FileName = FileName
        ' A SaveFileDialog maps to SaveFileDialog1_FileOk and any other dialog to
        ' OpenFileDialog1_FileOk. Both are looked up by name as non-public instance methods of
        ' FormMain.
        Dim Handler = GetType(FormMain).GetMethod(If(TypeOf Dialog Is SaveFileDialog, "SaveFileDialog1_FileOk", "OpenFileDialog1_FileOk"), BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A new CancelEventArgs starts with Cancel set to False, so the handler goes ahead with
        ' the save or open.
        Handler.Invoke(Main, {Dialog, New System.ComponentModel.CancelEventArgs})
        ' Pump lets windows that the handler opened or closed settle before the caller asserts.
        Pump()
    End Sub

    Private Shared Function CaseFile(ByVal Name As String) As String
        ' CreateDirectory does nothing when the folder already exists, so it can run on every
        ' call.
        Directory.CreateDirectory(CaseFolder)
        Return Path.Combine(CaseFolder, Name)
    End Function

    <Fact>
    Public Sub NewClosesEveryWindowAndOpensANumberedAnalysis()
        Dim Main = OpenMain()
        ' New is clicked twice to show that a second New replaces the analysis rather than adding
        ' another. Analysis then requires a single child.
        Main.NewToolStripMenuItem.PerformClick()
        Main.NewToolStripMenuItem.PerformClick()
        Pump()
        ' A new analysis is titled "<Analysis" followed by a number and ">".
        Assert.Matches("^<Analysis\d+>$", Analysis(Main).Text)
        Assert.True(Main.SaveToolStripMenuItem.Enabled)
        Main.Close()
    End Sub

    <Fact>
    Public Sub SaveAsSaveAndOpenKeepEveryInput()
        Dim Main = OpenMain()
        Dim Target = CaseFile("Cycle1.xml")
        ' The target is deleted first, so what is read back below comes from this run.
        File.Delete(Target)
        Dim Form = Analysis(Main)
        Form.txtEvapHTFinRef.Text = "21.50"
        Form.TextIsentropicEfficiency.Text = "0.65"
        ' Save As runs through the save dialog's handler. The analysis then takes the file name
        ' without its extension, and 21.5 is expected in the form's conditions.
        ConfirmDialog(Main, Main.SaveFileDialog1, Target)
        Assert.Equal("Cycle1", Form.Text)
        Assert.Equal(21.5, Form.BordConditionsLocalIstance.EvapHTFinRef)

        ' Save writes in place without asking for a name.
        Form.txtCoolCap.Text = "12.00"
        ' No message box is expected, because Save reuses the file chosen by Save As.
        Assert.Empty(WithMessages(Sub() Main.SaveToolStripMenuItem.PerformClick()))
        ' The box text 12.00 is written to the XML as 12.
        Assert.Contains("<CoolingCapacity>12</CoolingCapacity>", File.ReadAllText(Target))

        ' New clears the analysis, so the values checked after opening must come from the file.
        Main.NewToolStripMenuItem.PerformClick()
        Assert.Empty(WithMessages(Sub() ConfirmDialog(Main, Main.OpenFileDialog1, Target)))
        Pump()
        Form = Analysis(Main)
        Assert.Equal("Cycle1", Form.Text)
        ' The refrigerant was never changed, so the propane of the starting case is saved and
        ' reloaded.
        Assert.Equal("propane", Form.REfNameLBL.Text)
        Assert.True(Form.optCycleType_0.Checked)
        Assert.Equal("21.50", Form.txtEvapHTFinRef.Text)
        ' 45.00 was never typed. It comes from the starting case, which shows that fields the test
        ' didn't touch also survive the round trip.
        Assert.Equal("45.00", Form.txtCondHTFoutRef.Text)
        Assert.Equal("0.65", Form.TextIsentropicEfficiency.Text)
        Assert.Equal("12.00", Form.txtCoolCap.Text)
        Main.Close()
    End Sub

    <Fact>
    Public Sub OpeningAMissingFileShowsItsMessageAndGoesOn()
        Dim Main = OpenMain()
        ' The path is only built, never created, so opening it must fail.
        Dim Missing = CaseFile("NoSuchCase.xml")
        Dim Texts = WithMessages(Sub() ConfirmDialog(Main, Main.OpenFileDialog1, Missing))
        ' The expected message contains the full path of the missing file.
        Assert.Equal({"The file " & Missing & " does not exist"}, Texts)
        ' The main window must still be usable after the failure: New yields exactly one analysis.
        Main.NewToolStripMenuItem.PerformClick()
        Assert.Single(Main.MdiChildren)
        Main.Close()
    End Sub

    <Fact>
    Public Sub SaveAsDefaultIsOpenedAtTheNextStartWhenPreferred()
        Dim Main = OpenMain()
        Analysis(Main).txtEvapSupRef.Text = "7.00"
        ' Saving as default is confirmed by a single message box.
        Dim Texts = WithMessages(Sub() Main.SaveAsDefaultFileToolStripMenuItem.PerformClick())
        Assert.Equal({"The default file has been saved"}, Texts)
        ' FileLoad is global preference state. It is set to 1 so that the next OpenMain is
        ' expected to open the default file, and it is restored in Finally.
        Dim FileLoad = BordConditionPreferences.FileLoad
        BordConditionPreferences.FileLoad = 1
        Main.Close()
        Try
            Main = OpenMain()
            ' The reopened analysis is titled Default and holds the 7.00 saved before.
            Assert.Equal("Default", Analysis(Main).Text)
            Assert.Equal("7.00", Analysis(Main).txtEvapSupRef.Text)
        Finally
            BordConditionPreferences.FileLoad = FileLoad
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReferenceStateDialogChangesTheStateAndHidesResults()
        Dim Main = OpenMain()
        Dim Old = BordConditions.RefState
        ' A finished run is needed first, so that there are results for the state change to close.
        ' RunAndWait returns the message texts, and none is expected.
        Assert.Empty(RunAndWait(Main))
        Assert.True(Main.SummaryBut.Visible)
        Dim Seen = WithDialog(Of formRefState)(Sub() Main.ReferenceStateToolStripMenuItem.PerformClick(),
                                               Sub(Dialog)
                                                   ' Option3 is expected to set RefState 3, whose
                                                   ' string is "IIR".
                                                   Dialog.Option3.Checked = True
                                                   Dialog.cmdOk.PerformClick()
                                               End Sub)
        Assert.True(Seen)
        Assert.Equal(3, BordConditions.RefState)
        Assert.Equal("IIR", BordConditions.RefStateString)
        ' The results of the run in the former state close, and their buttons hide until the next run.
        Assert.Empty(Main.MdiChildren.OfType(Of SummaryResults))
        Assert.False(Main.SummaryBut.Visible)
        ' The main window is enabled again once the modal dialog has closed.
        Assert.True(Main.Enabled)
        BordConditions.RefState = Old
        Main.Close()
    End Sub

    <Fact>
    Public Sub DropSpecificationSwitchesUnitAndZeroesTheDrops()
        Dim Main = OpenMain()
        Dim Form = Analysis(Main)
        ' The test starts in temperature mode, so switching to pressure mode is a real change.
        Main.TemperatureToolStripMenuItem.PerformClick()
        ' This non-zero drop must be reset to zero by the switch.
        Form.txtEvapDPRef.Text = "1.00"
        Dim Texts = WithMessages(Sub() Main.PressureToolStripMenuItem.PerformClick())
        ' Chr(13) is a carriage return that splits the notice into two lines.
        Assert.Equal({"The temperature/pressure drop unit has been changed," & Chr(13) & "they will be set equal to zero in all active windows"}, Texts)
        Assert.Equal(0.0, CDbl(Form.txtEvapDPRef.Text))
        ' The drop's unit label follows the current unit system's row of DataTableUnits, indexed
        ' by UnitInteger.
        Assert.Equal(DataTableUnits.Rows(BordConditions.UnitInteger)("Pressure"), Form.lblPressureDropEvapUnitRef.Text)
        ' Switching back gives the drop label the temperature unit again. WithMessages answers the
        ' same notice.
        WithMessages(Sub() Main.TemperatureToolStripMenuItem.PerformClick())
        Assert.Equal(DataTableUnits.Rows(BordConditions.UnitInteger)("Temperature"), Form.lblPressureDropEvapUnitRef.Text)
        Main.Close()
    End Sub

    <Fact>
    Public Sub StartupPreferencesAreKeptOnExitAndTakeEffectAtTheNextStart()
        Dim Main = OpenMain()
        ' The whole preference object is cloned, so Finally can undo every change below and
        ' rewrite the startup file from it.
        Dim Saved = BordConditionPreferences.BordConditionClone()
        Try
            Dim Seen = WithDialog(Of formPreferences)(Sub() Main.StartupPreferencesToolStripMenuItem.PerformClick(),
                                                      Sub(Dialog)
                                                          ' Together these options are expected to give no
                                                          ' opening window, no analysis at start, I-P units,
                                                          ' saturation input type 1 and the ASH reference
                                                          ' state.
                                                          Dialog.OptOpeningWindow_1.Checked = True
                                                          Dialog.OptInitialFile_2.Checked = True
                                                          Dialog.OptInitialUnits_2.Checked = True
                                                          Dialog.OptInitialEvapCondSatConds_1.Checked = True
                                                          Dialog.OptInitialReferenceState_2.Checked = True
                                                          Dialog.cmdOk.PerformClick()
                                                      End Sub)
            Assert.True(Seen)
            ' Exit must close and dispose the main window. The chosen preferences are then
            ' expected to take effect at the next start.
            Main.ExitToolStripMenuItem.PerformClick()
            Assert.True(Main.IsDisposed)

            ' The next start: no opening window, no analysis, and the chosen conditions. As in a
            ' fresh process, SetGlobalConditions finds the two tables it fills once empty.
            Dim Opening As New FormOpening
            ' -1 marks that the handler never ran, so a missing FormMain fails the count check.
            Dim Children As Integer = -1, Conditions As String = ""
            ' DataTable.Reset removes both rows and columns, so both tables are rebuilt from
            ' nothing.
            DataTableVersion.Reset()
            DataTableUnits.Reset()
            ' Showing FormOpening starts the next session. FormMain is expected to appear modally,
            ' and the handler records its state and closes it.
            WithMessages(Sub() WithDialog(Of FormMain)(Sub() Opening.Show(), Sub(NextMain)
                                                                                 Children = NextMain.MdiChildren.Length
                                                                                 Conditions = BordConditions.Unit & "/" & BordConditions.InputTypeEvCondSat & "/" & BordConditions.RefStateString
                                                                                 NextMain.Close()
                                                                             End Sub))
            Assert.Equal(0, Children)
            Assert.Equal("I-P Inch-Pund/1/ASH", Conditions)
            ' With no opening window chosen, FormOpening must not stay visible.
            Assert.False(Opening.Visible)

            ' A startup file that can't be read is reported, and the start goes on with the default
            ' preferences.
            File.WriteAllText(Path.Combine(UserApplicationFolder, "StartupPreferences.xml"), "?")
            ' A fresh opening form and a reset sentinel are used for the second start, with the
            ' unreadable preferences file.
            Opening = New FormOpening : Children = -1
            DataTableVersion.Reset()
            DataTableUnits.Reset()
            Dim Texts = WithMessages(Sub() WithDialog(Of FormMain)(Sub() Opening.Show(), Sub(NextMain)
                                                                                              Children = NextMain.MdiChildren.Length
                                                                                              NextMain.Close()
                                                                                          End Sub))
            ' Only the first message is checked, since the failed read is reported first.
            Assert.Equal("Problem encountered reading the file StartupPreferences.xml", Texts(0))
            Assert.Equal(0, Children)
            ' After the failed read, the defaults apply: SI with K, input type 1 and DEF.
            Assert.Equal("SI with K/1/DEF", BordConditionPreferences.Unit & "/" & BordConditionPreferences.InputTypeEvCondSat & "/" & BordConditionPreferences.RefStateString)
        Finally
            ' The saved preferences are restored and written back, so the "?" file does not reach
            ' later starts.
            BordConditionPreferences = Saved
            BordConditionPreferences.WriteStartupPreferencesFile()
            ' BordConditions gets a separate clone, so it does not share the object just given to
            ' BordConditionPreferences.
            BordConditions = Saved.BordConditionClone()
        End Try
    End Sub

    <Fact>
    Public Sub AboutOpensAndOkCloses()
        Dim Main = OpenMain()
        ' Clicking OK in the About box must close it and re-enable the main window.
        Dim Seen = WithDialog(Of FormAbout)(Sub() Main.AboutCYCLEDToolStripMenuItem.PerformClick(), Sub(About) About.Ok_BUT.PerformClick())
        Assert.True(Seen)
        Assert.True(Main.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of FormAbout))
        Main.Close()
    End Sub

    ''' <summary>Every property of a case survives SaveFile then LoadFile, for a pure fluid and a mixture.</summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub CaseFileRoundTripKeepsEveryField(ByVal TypeRefrigerant As Integer)
        Start()
        Dim Original As New BordConditionFormInputClass
        ' No window reads or writes the last three, and the file doesn't keep them.
        Dim Properties = GetType(BordConditionFormInputClass).GetProperties().Where(Function(p) p.CanWrite AndAlso Not {"CondOptmizedDiamNCirc", "EvapOptmizedDiamNCirc", "EvapVersion"}.Contains(p.Name) AndAlso {GetType(Double), GetType(Integer), GetType(Boolean)}.Contains(p.PropertyType)).ToList()
        ' Each property gets its own value from the counter i, which starts at 2. Booleans follow
        ' its parity; Integers take i and Doubles take i + 0.25. For example, i = 2 gives True, 2
        ' or 2.25, and i = 3 gives False, 3 or 3.25. Distinct values catch fields that are swapped
        ' on save or load.
        Dim i As Integer = 2
        For Each P In Properties
            P.SetValue(Original, If(P.PropertyType Is GetType(Boolean), CObj(i Mod 2 = 0), Convert.ChangeType(i + If(P.PropertyType Is GetType(Double), 0.25, 0), P.PropertyType)))
            i += 1
        Next
        ' TypeRefrigerant is set after the loop, so the theory's 0 or 1 replaces whatever the loop
        ' gave it.
        Original.TypeRefrigerant = TypeRefrigerant
        Original.SelectedFluidName = {"a", "b", "c"}
        ' The sample fluid's text fields match its numbers, so both kinds can be compared after
        ' reloading.
        Dim Fluid As New GlobalModule.FluidFeatureSTR With {.fluid = "F", .cas = "1", .fullname = "full", .chemname = "C", .FileName = "f.fld", .junk = "!", .wmstring = "44", .wm = 44, .tnbptstring = "231", .tnbpt = 231, .tcstring = "370", .tc = 370, .pcstring = "4250", .pc = 4250, .dcstring = "5", .dc = 5, .acfstring = "0.15", .acf = 0.15, .nc = 1}
        Original.PureFluidFeatureIstance.SetProperties(Fluid)
        Dim Mixture = Fluid
        Mixture.nc = 2 : Mixture.comp = {"a.fld", "b.fld"} : Mixture.X = {0.4, 0.6} : Mixture.WmElements = {30, 50}
        Original.MixtureFeatureIstance.SetProperties(TypeRefrigerant, {Fluid, Fluid}, Mixture)
        Dim Target = CaseFile("RoundTrip.xml")
        Original.SaveFile(Target)

        Dim Loaded As New BordConditionFormInputClass
        ' LoadFile reports problems through message boxes, so an empty list means the file was
        ' read without complaint.
        Assert.Empty(WithMessages(Sub() Loaded.LoadFile(Target)))
        For Each P In Properties
            ' Equals compares the boxed values, so a Double such as 2.25 must come back exactly.
            Assert.True(Equals(P.GetValue(Original), P.GetValue(Loaded)), P.Name)
        Next
        Assert.Equal(Original.SelectedFluidName, Loaded.SelectedFluidName)
        ' The pure case checks the pure feature. The mixture case checks the second component's
        ' fraction, file name and fluid data.
        If TypeRefrigerant = 0 Then
            Assert.Equal(Fluid.tc, Loaded.PureFluidFeatureIstance.FluidFeature.tc)
            Assert.Equal(Fluid.acfstring, Loaded.PureFluidFeatureIstance.FluidFeature.acfstring)
        Else
            Assert.Equal(0.6, Loaded.MixtureFeatureIstance.MixtureFeature.X(1))
            Assert.Equal("b.fld", Loaded.MixtureFeatureIstance.MixtureFeature.comp(1))
            Assert.Equal(Fluid.pc, Loaded.MixtureFeatureIstance.FluidsFeature(1).pc)
        End If
    End Sub

End Class
