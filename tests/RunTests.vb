Imports System.Reflection

''' <summary>
''' Job 6 and 7: Run > Start as FormMain runs it (FrmWait, the background worker's CallDllFortran,
''' PostData, BuildTableForOutput, the Summary) for every cycle type, with efficiencies and with a map, Quit
''' and the diagnostic path.
''' </summary>
Public Class RunTests

    ''' <summary>Shows a main window, which opens the last analysis, and sets single-stage HTF temperatures.</summary>
    Private Shared Function OpenMain(ByRef Input As frmInput) As FormMain
        Dim Main As FormMain = TestSupport.OpenMain()
        Input = Main.MdiChildren.OfType(Of frmInput).First()
        Input.optCycleType_0.Checked = True
        Input.txtEvapHTFinRef.Text = "12"
        Input.txtEVAPHTFoutRef.Text = "7"
        Input.txtCondHTFinRef.Text = "35"
        Input.txtCondHTFoutRef.Text = "40"
        Return Main
    End Function

    Private Shared Function SummaryText() As String
        Dim Summary = Application.OpenForms.OfType(Of SummaryResults).FirstOrDefault()
        Return If(Summary Is Nothing, Nothing, Summary.ResultText.Text)
    End Function

    ''' <summary>The first number on the summary line that starts with Label.</summary>
    Private Shared Function Figure(ByVal Summary As String, ByVal Label As String) As Double
        Dim Line As String = Summary.Split({vbCrLf, vbLf}, StringSplitOptions.None).First(Function(l) l.TrimStart().StartsWith(Label))
        Return Double.Parse(Line.Substring(Line.IndexOf(Label) + Label.Length).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).First(), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Picks the predefined mixture Name for the analysis through its dialog, as a user does.</summary>
    Private Shared Sub ChooseMixture(ByVal Input As frmInput, ByVal Name As String)
        Using Picker As New Timer With {.Interval = 100}
            AddHandler Picker.Tick, Sub()
                                        Dim Dialog = Application.OpenForms.OfType(Of FormPredefined).FirstOrDefault(Function(f) f.Visible)
                                        If Dialog Is Nothing Then Return
                                        Picker.Stop()
                                        Dialog.lstPredefined.SelectedValue = CType(Dialog.lstPredefined.DataSource, DataView).Cast(Of DataRowView).First(Function(r) CStr(r("NameMixture")) = Name)(Dialog.lstPredefined.ValueMember)
                                        Dialog.cmdOk.PerformClick()
                                    End Sub
            Picker.Start()
            WithMessages(Sub() Input.cmdPredefinedMixture.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub RunShowsSummaryFromTheInputsAndAChangedInputChangesIt()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Try
            Assert.Empty(RunAndWait(Main))
            Dim First As String = SummaryText()
            Assert.Contains("Single stage", First)
            Assert.Contains("12.00 °C / 7.00 °C", First)
            Assert.Equal(0, New FileInfo(Path.Combine(UserApplicationFolder, "ERREF.txt")).Length)
            Assert.Equal(3, Input.CyclePointFromDllDS.Tables.Count)
            Assert.Equal(23, Input.CyclePointFromDllDS.Tables(1).Rows.Count)
            Assert.True(Main.Schematic_But.Enabled)

            ' A colder evaporator HTF outlet lowers the evaporating temperature and the COP.
            Input.txtEVAPHTFoutRef.Text = "4"
            Assert.Empty(RunAndWait(Main))
            Assert.True(Figure(SummaryText(), "COP (compressor only)") < Figure(First, "COP (compressor only)"))
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The other cycles as the examples hold them (File > Open, Run) and a blend: each keeps the energy balance
    ''' (heat rejected = capacity + compressor power, within 1 %), its intermediate pressures lie in order between
    ''' the evaporating and condensing pressures, and the transcritical cycle rejects heat at the imposed pressure.
    ''' </summary>
    <Fact>
    Public Sub EachCycleTypeKeepsTheEnergyBalanceAndItsPressureLevels()
        Dim Main = TestSupport.OpenMain()
        Try
            For Each Example In {"TwoStageEconomizer_R134a", "TwoStageIntercooling_R134a", "ThreeStageEconomizer_R134a", "Transcritical_R744", "SingleStage_R134a"}
                OpenCase(Main, Path.Combine(ExamplesFolder, Example & ".xml"))
                Dim Input = Main.MdiChildren.OfType(Of frmInput).Single()
                If Example.StartsWith("Single") Then ChooseMixture(Input, "R410A")
                Assert.Empty(RunAndWait(Main))
                Dim Summary As String = SummaryText()
                Dim Rejected As Double = Figure(Summary, "Heat rejected")
                Assert.InRange(Figure(Summary, "Cooling capacity") + Figure(Summary, "Compressor power input"), 0.99 * Rejected, 1.01 * Rejected)
                Dim Points = Input.CyclePointFromDllDS.Tables(1)
                Dim Levels As New List(Of Double) From {CDbl(Points.Rows(9)("Pressure"))}
                For Each Label In {"Intermediate pressure", "High intermediate pressure"}
                    If Summary.Contains(Label) Then Levels.Add(Figure(Summary, Label))
                Next
                Levels.Add(CDbl(Points.Rows(4)("Pressure")))
                Assert.Equal(Levels.OrderBy(Function(p) p), Levels)
                Assert.Equal(Levels.Count, Levels.Distinct().Count())
                If Example.StartsWith("Transcritical") Then
                    Assert.Equal(9000.0, Figure(Summary, "Gas-cooler pressure"), 1)
                    Assert.Equal(9000.0, CDbl(Points.Rows(6)("Pressure")), 1)
                End If
            Next
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A run with the map shown uses its coefficients (twice the power and four times the flow at every point
    ''' give about half the power for the same capacity), and the saved case reopens with the map.
    ''' </summary>
    <Fact>
    Public Sub RunAfterSwitchingToMapsUsesTheShownMap()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Dim Base As String = Path.Combine(UserApplicationFolder, "Comp", "CompressorsDataBase.xml")
        Dim Shipped As String = File.ReadAllText(Base)
        Try
            Input.tabMain.SelectedTab = Input.tabMain.TabPages.Cast(Of TabPage).First(Function(Page) Page.Contains(Input.ButSwitchEfficiencyMaps))
            Input.ButSwitchEfficiencyMaps.PerformClick()
            Assert.Empty(RunAndWait(Main))
            Dim Summary As String = SummaryText()
            Assert.Contains("Compressor:             map", Summary)
            Dim Maps As New DataSet
            Maps.ReadXml(Base)
            For Each Row As DataRow In Maps.Tables("TbCoefficients").Rows
                Row("Power_Input") *= 2
                Row("RefrigerantMassFlowRate_CoolingCapacity") *= 4
            Next
            Maps.WriteXml(Base, XmlWriteMode.WriteSchema)
            Assert.Empty(RunAndWait(Main))
            Assert.InRange(Figure(SummaryText(), "Compressor power input") / Figure(Summary, "Compressor power input"), 0.45, 0.55)
            File.WriteAllText(Base, Shipped)
            ' The run saved Last.xml with the map: reopened, it runs with the same map.
            Main.Close()
            Main = New FormMain
            WithMessages(Sub() Main.Show())
            Assert.Empty(RunAndWait(Main))
            Assert.Contains("Compressor:             map", SummaryText())
        Finally
            File.WriteAllText(Base, Shipped)
            Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Quit while the calculation runs (the three-stage example optimises its pressures, the longest run):
    ''' it stops, shows no results and no message, and the reports stay those of the last finished run.
    ''' </summary>
    <Fact>
    Public Sub QuitStopsTheCalculationAndKeepsTheLastReports()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Dim Report As String = Path.Combine(UserApplicationFolder, "dotput_SIC.txt")
        Try
            Assert.Empty(RunAndWait(Main))
            Dim Finished As String = File.ReadAllText(Report)
            OpenCase(Main, Path.Combine(ExamplesFolder, "ThreeStageEconomizer_R134a.xml"))
            Assert.Empty(RunAndWait(Main, Quit:=True))
            Assert.Null(SummaryText())
            Assert.Empty(Application.OpenForms.OfType(Of FrmWait))
            Assert.Equal(Finished, File.ReadAllText(Report))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnsolvableCaseFillsErrrefAndTheDiagnosticPromptOpensFormError()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Dim Shown As String = Nothing
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    Dim Dialog = Application.OpenForms.OfType(Of FormError).FirstOrDefault()
                                    If Dialog IsNot Nothing AndAlso Dialog.Visible Then
                                        Shown = Dialog.ErrorText.Text
                                        Dialog.Close()
                                    End If
                                End Sub
        Try
            ' The condenser HTF leaves far above the critical temperature: no condensing state exists.
            Input.txtCondHTFoutRef.Text = "400"
            Closer.Start()
            Dim Texts = RunAndWait(Main, DialogResult.Yes)
            Closer.Stop()
            Assert.Contains(Texts, Function(t) t.Contains("unrealistic"))
            Assert.Contains(Texts, Function(t) t.Contains("view the diagnostic messages"))
            Assert.Contains("critical temperature", Shown)
            Assert.Null(SummaryText())
        Finally
            Main.Close()
        End Try
    End Sub

End Class
