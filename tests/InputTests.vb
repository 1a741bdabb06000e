Imports System.Reflection

''' <summary>
''' Job 4 and the Run checks of job 6: the analysis window (frmInput) as FormMain opens it, its boxes
''' checked and converted on Leave, its tab hold and the fluid check.
''' </summary>
Public Class InputTests

    ''' <summary>The main window with Last.xml open (propane), or a new empty analysis after File > New.</summary>
    Private Function OpenAnalysis(ByRef Main As FormMain, ByVal NewAnalysis As Boolean) As frmInput
        Dim Opened As FormMain = OpenMain()
        WithMessages(Sub()
                         If NewAnalysis Then Opened.NewToolStripMenuItem.PerformClick()
                         Pump()
                     End Sub)
        Main = Opened
        Dim Input = Main.MdiChildren.OfType(Of frmInput).Single()
        Input.tabMain.SelectedIndex = 2
        Pump()
        Return Input
    End Function

    ''' <summary>Types Text into Box and leaves it for the tab strip, as a user tabbing away does.</summary>
    Private Function Enter(ByVal Input As frmInput, ByVal Box As TextBox, ByVal Text As String) As List(Of String)
        Return WithMessages(Sub()
                                Box.Focus()
                                Box.Text = Text
                                Input.tabMain.Focus()
                                Pump()
                            End Sub)
    End Function

    Private Sub CloseMain(ByVal Main As FormMain)
        WithMessages(Sub() Main.Close())
    End Sub

    <Fact>
    Public Sub ValuesAreReformattedAndKeptInSIAcrossUnitSystems()
        Dim Main As FormMain = Nothing
        Dim Input = OpenAnalysis(Main, False)
        Input._optSimulate_1Check.Checked = True
        Main.IPInchPoundToolStripMenuItem.PerformClick()
        Assert.Equal(DataTableUnits.Rows(2)("Temperature"), Input.lblUnitTemp.Text)

        Assert.Empty(Enter(Input, Input.txtEvapHTFinRef, "68"))
        Assert.Equal("68.00", Input.txtEvapHTFinRef.Text)
        Enter(Input, Input.txtEvapSupRef, "9")
        Enter(Input, Input.txtEvapDiaRef, "0.5")
        Enter(Input, Input.txtTubeLengthEvapRef, "10")
        Enter(Input, Input.txtCoolCap, "34.121")
        Enter(Input, Input.TextIsentropicEfficiency, ".7")

        Main.SIKelvinToolStripMenuItem.PerformClick()
        Assert.Equal("293.15", Input.txtEvapHTFinRef.Text)
        Assert.Equal("5.00", Input.txtEvapSupRef.Text)
        Assert.Equal("0.01270", Input.txtEvapDiaRef.Text)
        Assert.Equal("3.04800", Input.txtTubeLengthEvapRef.Text)
        Assert.Equal("10.00", Input.txtCoolCap.Text)
        Assert.Equal("0.70", Input.TextIsentropicEfficiency.Text)

        ' A temperature in °C reaches the SI row as K; a drop in pressure mode is stored as kPa.
        Main.SIToolStripMenuItem.PerformClick()
        Enter(Input, Input.txtEVAPHTFoutRef, "5")
        WithMessages(Sub() Main.PressureToolStripMenuItem.PerformClick())
        Enter(Input, Input.txtEvapDPRef, "20")
        Main.SIKelvinToolStripMenuItem.PerformClick()
        Assert.Equal("278.15", Input.txtEVAPHTFoutRef.Text)
        Main.IPInchPoundToolStripMenuItem.PerformClick()
        Assert.Equal("2.90", Input.txtEvapDPRef.Text)

        WithMessages(Sub() Main.TemperatureToolStripMenuItem.PerformClick())
        Main.SIToolStripMenuItem.PerformClick()
        CloseMain(Main)
    End Sub

    <Fact>
    Public Sub OutOfRangeValuesAreRefusedOnTheirTab()
        Dim Main As FormMain = Nothing
        Dim Input = OpenAnalysis(Main, False)

        Input.FlagContolsOk = True
        Assert.Equal({"The evaporator superheat cannot be negative."}, Enter(Input, Input.txtEvapSupRef, "-1"))
        Assert.False(Input.FlagContolsOk)
        Assert.Same(Input.txtEvapSupRef, Input.ActiveControl)
        Assert.Empty(Enter(Input, Input.txtEvapSupRef, "3"))
        Assert.Equal({"The volumetric efficiency must be greater than 0 and not greater than 1."}, Enter(Input, Input.TextVolumetricEfficiency, "1.2"))
        Enter(Input, Input.TextVolumetricEfficiency, "1")
        Assert.Equal({"The evaporator HTF inlet temperature must be greater than -273.15 °C"}, Enter(Input, Input.txtEvapHTFinRef, "-300"))

        ' Run checks the boxes again through VerifyInput and does not start.
        Dim Texts = WithMessages(Sub() Main.Run_But.PerformClick())
        Assert.Equal({"The evaporator HTF inlet temperature must be greater than -273.15 °C"}, Texts)
        Assert.True(Main.Run_But.Enabled)
        Enter(Input, Input.txtEvapHTFinRef, "20")
        CloseMain(Main)
    End Sub

    <Fact>
    Public Sub NonNumericEntryIsRefused()
        Dim Main As FormMain = Nothing
        Dim Input = OpenAnalysis(Main, False)

        Input.FlagContolsOk = True
        Assert.Equal({"Please insert a numerical value"}, Enter(Input, Input.TxtIndoorFan, "abc"))
        Assert.False(Input.FlagContolsOk)
        Enter(Input, Input.TxtIndoorFan, "0")
        CloseMain(Main)
    End Sub

    <Fact>
    Public Sub RefusedValuesHoldTheirTabAndNeverRun()
        Dim Main As FormMain = Nothing
        Dim Input = OpenAnalysis(Main, False)
        Input.tabMain.SelectedIndex = 1
        Input.optCycleType_0.Checked = True
        Input.opt3EconOptimize_1.Checked = True
        Pump()
        ' The box lies over its option's label (wider under Mono), where a user clicks and reads it.
        Dim Box = Input.txtMiscEff
        Assert.Same(Box, Box.Parent.GetChildAtPoint(Box.Location + New Size(4, Box.Height \ 2)))
        ' A click on a tab focuses the strip (the box's Leave), then selects the tab.
        Dim Click = Function(Text As String) WithMessages(Sub()
                                                              Input.txtMiscEff.Focus()
                                                              Input.txtMiscEff.Text = Text
                                                              Input.tabMain.Focus()
                                                              Pump()
                                                              Input.tabMain.SelectedIndex = 2
                                                              Pump()
                                                          End Sub)
        Assert.Equal({"The liquid line/suction line heat exchanger effectiveness must be between 0 and 1 inclusive."}, Click("1.5"))
        Assert.Equal(1, Input.tabMain.SelectedIndex)
        ' Start checks the boxes again: a refused value runs nothing, and its tab and box are shown.
        Dim Refused = Sub(Refuser As TextBox, Tab As Integer)
                          RunAndWait(Main)
                          Assert.Empty(Main.MdiChildren.OfType(Of SummaryResults))
                          Assert.Equal(Tab, Input.tabMain.SelectedIndex)
                          Assert.Same(Refuser, Input.ActiveControl)
                      End Sub
        Refused(Input.txtMiscEff, 1)
        ' With no LLSL-HX (the box disabled) or a two- or three-stage cycle (the box hidden) the box
        ' holds no tab; a single stage with an LLSL-HX again holds it as before.
        Dim SelectTab = Sub(Tab As Integer)
                            Input.tabMain.SelectedIndex = Tab
                            Pump()
                        End Sub
        Dim Released = Sub(Away As RadioButton, Back As RadioButton)
                           Assert.Empty(WithMessages(Sub()
                                                         Away.Checked = True
                                                         SelectTab(2)
                                                     End Sub))
                           Assert.Equal(2, Input.tabMain.SelectedIndex)
                           Assert.Empty(WithMessages(Sub()
                                                         SelectTab(1)
                                                         Back.Checked = True
                                                         SelectTab(2)
                                                     End Sub))
                           Assert.Equal(1, Input.tabMain.SelectedIndex)
                       End Sub
        Released(Input.opt3EconOptimize_0, Input.opt3EconOptimize_1)
        Released(Input.optCycleType_2, Input.optCycleType_0)
        Assert.Empty(Click("0.80"))
        Assert.Equal(2, Input.tabMain.SelectedIndex)
        ' The same when the box was left for another tab.
        Enter(Input, Input.txtCondSubRef, "-1")
        WithMessages(Sub() Input.tabMain.SelectedIndex = 0)
        Refused(Input.txtCondSubRef, 2)
        CloseMain(Main)
    End Sub

    <Fact>
    Public Sub RunAsksForAFluidUntilOneIsChosen()
        Dim Main As FormMain = Nothing
        Dim Input = OpenAnalysis(Main, True)

        Dim Texts = WithMessages(Sub() Main.Run_But.PerformClick())
        Assert.Equal({"You must select a refrigerant."}, Texts)
        Assert.Equal(0, Input.tabMain.SelectedIndex)
        Assert.False(Input.FlagContolsOk)
        CloseMain(Main)

        ' Last.xml holds propane and valid inputs: the fluid is set up and every check passes.
        Input = OpenAnalysis(Main, False)
        Texts = WithMessages(Sub()
                                 Input.ControlAndSetUpFluid()
                                 Input.VerifyInput()
                             End Sub)
        Assert.Empty(Texts)
        Assert.True(Input.FlagContolsOk)
        CloseMain(Main)
    End Sub

End Class
