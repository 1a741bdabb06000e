Imports System.Reflection

''' <summary>
''' Job 6 and 7: Run > Start as FormMain runs it (FrmWait, the background worker's CallDllFortran,
''' PostData, BuildTableForOutput, the Summary), Quit, the diagnostic path, and the rules of the program's
''' own code that a run rests on.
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

    Private Shared Function Cop(ByVal Summary As String) As Double
        Dim Line As String = Summary.Split({vbCrLf, vbLf}, StringSplitOptions.None).First(Function(l) l.Contains("COP (compressor only)"))
        Return Double.Parse(Line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Last(), Globalization.CultureInfo.InvariantCulture)
    End Function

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
            Assert.True(Cop(SummaryText()) < Cop(First))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RunAfterSwitchingToMapsUsesTheShownMap()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Try
            Input.tabMain.SelectedTab = Input.tabMain.TabPages.Cast(Of TabPage).First(Function(Page) Page.Contains(Input.ButSwitchEfficiencyMaps))
            Input.ButSwitchEfficiencyMaps.PerformClick()
            Assert.Empty(RunAndWait(Main))
            Assert.Contains("Compressor:             map", SummaryText())
            ' The run saved Last.xml with the map: reopened, it runs with the same map.
            Main.Close()
            Main = New FormMain
            WithMessages(Sub() Main.Show())
            Assert.Empty(RunAndWait(Main))
            Assert.Contains("Compressor:             map", SummaryText())
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub QuitOnTheWaitWindowShowsNoResults()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Try
            RunAndWait(Main, Quit:=True)
            Assert.Null(SummaryText())
            Assert.Empty(Application.OpenForms.OfType(Of FrmWait))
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

    Private Shared Sub PostData(ByVal Input As frmInput, ByVal t() As Double, ByVal p() As Double, ByVal h() As Double)
        Dim v(22), s(22), Ref(9) As Double
        GetType(frmInput).GetMethod("PostData", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Input, {t, p, v, h, s, Ref})
    End Sub

    ''' <summary>The evaporator drop box's Leave, as VerifyInput raises it.</summary>
    Private Shared Sub LeaveDrop(ByVal Input As frmInput)
        GetType(frmInput).GetMethod("txtEvapDPREf_Leave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Input, {Nothing, Nothing})
    End Sub

    <Fact>
    Public Sub PostDataRefusesAnUnrealisticDropAndReadsErrref()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Try
            Dim t(22), p(22), h(22) As Double
            For i As Integer = 0 To 22
                t(i) = 280 : p(i) = 500 : h(i) = 400 + i
            Next
            Dim ErrRef As String = Path.Combine(UserApplicationFolder, "ERREF.txt")

            ' No evaporator drop computed, 3 K entered: refused and reset.
            BordConditions.InputTypeEvCondSat = 0
            Input.txtEvapDPRef.Text = "3"
            LeaveDrop(Input)
            Dim Texts = WithMessages(Sub() PostData(Input, t, p, h))
            Assert.Equal({"The evaporator saturation temperature drop specification is unrealistic."}, Texts)
            Assert.False(Input.FlagControlPostDataOk)
            Assert.Equal(0.0, CDbl(Input.txtEvapDPRef.Text))

            ' Within the drop, blnError follows whether ERREF.txt has content.
            t(8) = 277
            File.WriteAllText(ErrRef, "a problem")
            Assert.Empty(WithMessages(Sub() PostData(Input, t, p, h)))
            Assert.True(Input.FlagControlPostDataOk)
            Assert.True(Input.blnError)
            File.WriteAllText(ErrRef, "")
            PostData(Input, t, p, h)
            Assert.False(Input.blnError)
        Finally
            Input.txtEvapDPRef.Text = "0"
            LeaveDrop(Input)
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BuildTableForOutputGivesThreeAgreeingUnitTables()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Try
            Dim t(22), p(22), v(22), h(22), s(22), Ref(9) As Double
            For i As Integer = 0 To 22
                t(i) = 250 + 5 * i : p(i) = 200 + 50 * i : v(i) = 0.01 * (i + 1) : h(i) = 200 + 10 * i : s(i) = 1 + 0.05 * i
            Next
            Ref(0) = 150
            GetType(frmInput).GetMethod("BuildTableForOutput", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Input, {t, p, v, h, s, Ref})
            Dim K = Input.CyclePointFromDllDS.Tables(0), C = Input.CyclePointFromDllDS.Tables(1), E = Input.CyclePointFromDllDS.Tables(2)
            For i As Integer = 0 To 22
                Assert.Equal(K.Rows(i)("Temperature") - 273.15, C.Rows(i)("Temperature"), 9)
                Assert.Equal((C.Rows(i)("Temperature")) * 1.8 + 32, E.Rows(i)("Temperature"), 9)
                Assert.Equal(K.Rows(i)("Pressure"), C.Rows(i)("Pressure"))
                Assert.Equal(K.Rows(i)("Pressure") / 6.8947, E.Rows(i)("Pressure"), 9)
                Assert.Equal(1 / v(i), C.Rows(i)("Density"), 9)
                Assert.Equal(C.Rows(i)("Density") / 16.019, E.Rows(i)("Density"), 9)
                Assert.Equal(C.Rows(i)("Enthalpy") * 0.43021, E.Rows(i)("Enthalpy"), 9)
                Assert.Equal(C.Rows(i)("Entropy") * 0.23901, E.Rows(i)("Entropy"), 9)
            Next
            ' The diagram table runs the single-stage loop from the compressor suction back to it.
            Dim Ordered = Input.CyclePointOutputDS.Tables(0)
            Assert.Equal({2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 1, 2}, Ordered.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Point"))).ToArray())
            Input.SetReferenceOutput()
            Assert.Equal(150.0, CDbl(Input.EvapMassFluxTXT.Text))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SwithcLMTDToDtRelabelsTheThreeSummaries()
        Dim Input As frmInput = Nothing
        Dim Main = OpenMain(Input)
        Try
            For Each Name In {"dotput_SIK.txt", "dotput_SIC.txt", "dotput_ENG.txt"}
                File.WriteAllText(Path.Combine(UserApplicationFolder, Name), "HX LMTD 5" & vbCrLf & "LMTD 6")
            Next
            Input.SwithcLMTDToDt()
            For Each Name In {"dotput_SIK.txt", "dotput_SIC.txt", "dotput_ENG.txt"}
                Assert.Equal("ΔT 5" & vbCrLf & "ΔT   6", File.ReadAllText(Path.Combine(UserApplicationFolder, Name)))
            Next
        Finally
            Main.Close()
        End Try
    End Sub

End Class
