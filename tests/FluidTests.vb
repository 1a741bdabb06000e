Imports System.Reflection

''' <summary>
''' Job 3: the refrigerant of an analysis (pure fluid, predefined mixture, new mixture) through the
''' dialogs that frmInput opens, and the fluid data.
''' </summary>
Public Class FluidTests

    ''' <summary>Dialog watchers still waiting; stopped when the test ends.</summary>
    Private Shared ReadOnly Waiters As New List(Of Timer)

    ''' <summary>Runs Act once on the first visible form of type T (named TypeName if given) that opens.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal Act As Action(Of T), Optional ByVal TypeName As String = Nothing)
        ' The watcher polls every 100 ms. Its ticks come through the message loop, including the
        ' loop of a modal dialog. So the watcher is armed first, and it can then act on a dialog
        ' opened by a ShowDialog call that blocks the caller.
        Dim Waiter As New Timer With {.Interval = 100}
        AddHandler Waiter.Tick, Sub()
                                    ' Only visible forms count, so a form that is built but not
                                    ' yet shown is skipped until a later tick. TypeName narrows
                                    ' the match by runtime type name when T is a base type such as
                                    ' Form.
                                    Dim F = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso (TypeName Is Nothing OrElse x.GetType().Name = TypeName))
                                    If F Is Nothing Then Return
                                    ' The watcher stops before Act runs. Act usually clicks
                                    ' buttons that open further modal dialogs, and the form is
                                    ' still visible inside them. A watcher still running would
                                    ' find the form again from that nested loop and run Act a
                                    ' second time.
                                    Waiter.Stop()
                                    Act(F)
                                End Sub
        ' Each watcher is registered so that Run can dispose any watcher whose dialog never
        ' appeared. Otherwise it would go on polling into later tests.
        Waiters.Add(Waiter)
        Waiter.Start()
    End Sub

    ''' <summary>Runs Act answering message boxes, then stops the watchers it left.</summary>
    Private Shared Sub Run(ByVal Act As Action)
        Try
            WithMessages(Act)
        Finally
            ' Watchers that already fired stopped themselves in their tick handler. Disposing
            ' covers the rest, and Clear leaves the shared list empty for the next test.
            Waiters.ForEach(Sub(W) W.Dispose())
            Waiters.Clear()
        End Try
    End Sub

    ''' <summary>File > New analysis in a main window shown as the program shows it; Act gets the analysis.</summary>
    Private Shared Sub InNewAnalysis(ByVal Act As Action(Of frmInput))
        Run(Sub()
                ' FormMain is built and shown the way the program shows it. Pump lets its start-up
                ' work finish before the menu is clicked.
                Dim Main As New FormMain
                Main.Show()
                Pump()
                ' File > New must leave exactly one frmInput child. Single fails the test when
                ' there are none or several.
                Main.NewToolStripMenuItem.PerformClick()
                Pump()
                Try
                    Act(Main.MdiChildren.OfType(Of frmInput).Single())
                Finally
                    ' The main window is closed in Finally, so a failed assertion still closes it
                    ' before Run disposes the watchers.
                    Main.Close()
                End Try
            End Sub)
    End Sub

    ''' <summary>Selects the list row whose Column holds Value (lists are bound to a DataView).</summary>
    Private Shared Sub SelectRow(ByVal List As ListBox, ByVal Column As String, ByVal Value As String)
        ' The row is found in the bound DataView by the text of Column, and SelectedValue is set
        ' to that row's ValueMember field. This selects by content, not by position in the list.
        ' First throws when no row matches, which fails the test.
        List.SelectedValue = CType(List.DataSource, DataView).Cast(Of DataRowView).First(Function(r) CStr(r(Column)) = Value)(List.ValueMember)
    End Sub

    ''' <summary>Types Value into a cell of the composition grid as a user does (CellEndEdit runs).</summary>
    Private Shared Sub TypeCell(ByVal Grid As DataGridView, ByVal Col As Integer, ByVal Row As Integer, ByVal Value As Double)
        ' The cell is made current, put into edit mode, given text in its editing control and
        ' committed with EndEdit. This goes through the grid's normal edit path, so the form's
        ' CellEndEdit handler reacts. Setting the cell's Value directly would skip that path.
        Grid.CurrentCell = Grid(Col, Row)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = CStr(Value)
        Grid.EndEdit()
    End Sub

    ''' <summary>With formDefine open next: picks Files, OK, then Act on the FormMixComp it opens.</summary>
    Private Shared Sub OnDefine(ByVal Files() As String, ByVal Act As Action(Of FormMixComp))
        ' formDefine is opened modally by the caller's next click, so its watcher must already be
        ' armed.
        OnDialog(Of formDefine)(Sub(D)
                                    ' Files are selected and added in array order. Later checks
                                    ' rely on this order, for example comp(1) being the second
                                    ' file.
                                    For Each FileName In Files
                                        SelectRow(D.lstAvailable, "NameFluidoFile", FileName)
                                        D.cmdAdd.PerformClick()
                                    Next
                                    ' The FormMixComp watcher is armed before OK is clicked. OK
                                    ' opens FormMixComp modally and returns only after it closes.
                                    OnDialog(Act)
                                    D.cmdOk.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub PureFluidChosenForAnalysisShowsItsCriticalPointAndInfo()
        ' The label text is captured inside the FormPureInfo handler and asserted only after all
        ' dialogs have closed.
        Dim InfoTc As String = ""
        InNewAnalysis(Sub(Analysis)
                          ' Watchers are armed from the outside in: FormPure first, then, inside
                          ' its handler, FormPureInfo just before cmdInfo opens it.
                          OnDialog(Of FormPure)(Sub(P)
                                                    SelectRow(P.lstPure, "NameFluidoFile", "R134A.FLD")
                                                    OnDialog(Of FormPureInfo)(Sub(I)
                                                                                  InfoTc = I.lblCritTemp.Text
                                                                                  I.cmdOk.PerformClick()
                                                                              End Sub)
                                                    P.cmdInfo.PerformClick()
                                                    ' OK is clicked only after cmdInfo returns, which
                                                    ' happens once the info dialog's own OK has closed
                                                    ' it.
                                                    P.cmdOk.PerformClick()
                                                End Sub)
                          ' This click blocks in FormPure's modal loop, where the armed watcher
                          ' picks R134A.FLD and confirms.
                          Analysis.cmdPureFluid.PerformClick()
                          Assert.Equal("R134a", Analysis.REfNameLBL.Text)
                          ' ConvertTc turns the kelvin value 374.21 into the current unit system,
                          ' and the result is rounded to two places as the label shows it. In °C
                          ' this is the 101.06 that the unit test below also expects.
                          Assert.Equal(CStr(Math.Round(ConvertTc(374.21), 2)), Analysis.CritTLBL.Text)
                          ' StartsWith is used because the info label puts a unit after the
                          ' number, as in "374.21 K".
                          Assert.StartsWith(CStr(Math.Round(ConvertTc(374.21), 2)), InfoTc)
                      End Sub)
    End Sub

    <Fact>
    Public Sub PredefinedMixtureChosenForAnalysisShowsItsCompositionAndInfo()
        Dim InfoRows As Integer
        InNewAnalysis(Sub(Analysis)
                          OnDialog(Of FormPredefined)(Sub(P)
                                                          SelectRow(P.lstPredefined, "NameMixture", "R410A")
                                                          OnDialog(Of FormMixInfo)(Sub(I)
                                                                                       ' The number of composition rows is read while
                                                                                       ' FormMixInfo is open, before its OK closes it.
                                                                                       InfoRows = I.GridComposition.Rows.Count
                                                                                       I.cmdOk.PerformClick()
                                                                                   End Sub)
                                                          P.cmdInfo.PerformClick()
                                                          P.cmdOk.PerformClick()
                                                      End Sub)
                          Analysis.cmdPredefinedMixture.PerformClick()
                          Dim Mixture = Analysis.MixtureFeatureLocalIstance.MixtureFeature
                          Assert.Equal("R410A", Analysis.REfNameLBL.Text)
                          Assert.Equal(2, InfoRows)
                          ' WmElements holds mass fractions: the new-mixture test types 0.3 as a
                          ' mass and reads it back here. R410A's first component is therefore
                          ' expected at 0.5 by mass.
                          Assert.Equal(0.5, Mixture.WmElements(0), 3)
                          ' The critical temperature is checked by range, in kelvin. The next line
                          ' checks the label against it after unit conversion.
                          Assert.InRange(Mixture.tc, 340, 350)
                          Assert.Equal(CStr(Math.Round(ConvertTc(Mixture.tc), 2)), Analysis.CritTLBL.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub NewMixtureStoredIsListedAndLoadedByPredefined()
        ' The stored blend is expected in the UserDefinedMixture folder under the user application
        ' folder.
        Dim Stored As String = Path.Combine(UserApplicationFolder, "UserDefinedMixture", "TestBlend.mix")
        InNewAnalysis(Sub(Analysis)
                          ' The file is deleted first, so File.Exists below proves that this run
                          ' wrote it. File.Delete does not throw when the file is absent.
                          File.Delete(Stored)
                          OnDefine({"R32.FLD", "R134A.FLD"}, Sub(M)
                                                                 ' Column 1 takes mass fractions, one row per
                                                                 ' component in Files order: 0.3 for R32 and 0.7 for
                                                                 ' R134a.
                                                                 TypeCell(M.GridComposition, 1, 0, 0.3)
                                                                 TypeCell(M.GridComposition, 1, 1, 0.7)
                                                                 ' The save dialog is matched as a plain Form by its
                                                                 ' runtime type name "DialogForm". SaveAs is given
                                                                 ' M's SaveFileDialog1 and the name TestBlend.
                                                                 OnDialog(Of Form)(Sub(SaveForm) SaveAs(M.SaveFileDialog1, "TestBlend"), "DialogForm")
                                                                 ' cmdStore opens the save dialog, so that dialog's
                                                                 ' watcher is armed just before the click.
                                                                 M.cmdStore.PerformClick()
                                                             End Sub)
                          Analysis.cmdDefineNewMixture.PerformClick()
                          ' The refrigerant takes the saved file's name, without its extension.
                          Assert.Equal("TestBlend", Analysis.REfNameLBL.Text)
                          Assert.True(File.Exists(Stored))

                          ' The stored blend is reloaded through the predefined-mixture list,
                          ' which shows that the list picks it up.
                          OnDialog(Of FormPredefined)(Sub(P)
                                                          SelectRow(P.lstPredefined, "NameMixture", "TestBlend")
                                                          P.cmdOk.PerformClick()
                                                      End Sub)
                          Analysis.cmdPredefinedMixture.PerformClick()
                          Dim Mixture = Analysis.MixtureFeatureLocalIstance.MixtureFeature
                          Assert.Equal("TestBlend", Mixture.fluid)
                          Assert.Equal(2, Mixture.nc)
                          Assert.Equal("R134A.FLD", Mixture.comp(1))
                          ' Mass 0.3/0.7 of R32 (52.024 g/mol) and R134a (102.03 g/mol).
                          Assert.Equal(0.4567, Mixture.X(0), 3)
                          ' X holds mole fractions derived from the typed masses:
                          ' (0.3/52.024)/(0.3/52.024 + 0.7/102.03) ≈ 0.005767/0.012627 ≈ 0.4567.
                          ' WmElements keeps the typed mass 0.3.
                          Assert.Equal(0.3, Mixture.WmElements(0), 3)
                      End Sub)
    End Sub

    ''' <summary>A new blend left before its composition is confirmed keeps the analysis's refrigerant.</summary>
    <Fact>
    Public Sub NewBlendLeftUnconfirmedKeepsTheRefrigerant()
        ' R134a is chosen first, so the analysis has a refrigerant that each unconfirmed blend
        ' must leave unchanged.
        InNewAnalysis(Sub(Analysis)
                          OnDialog(Of FormPure)(Sub(P)
                                                    SelectRow(P.lstPure, "NameFluidoFile", "R134A.FLD")
                                                    P.cmdOk.PerformClick()
                                                End Sub)
                          Analysis.cmdPureFluid.PerformClick()
                          ' One component only (refused), then two with the composition cancelled.
                          For Each Files In {({"R32.FLD"}), ({"R32.FLD", "R125.FLD"})}
                              ' Each pass arms a fresh formDefine watcher whose FormMixComp
                              ' handler cancels. Message boxes raised by a refusal are answered by
                              ' the WithMessages wrapper in Run.
                              OnDefine(Files, Sub(M) M.cmdCancel.PerformClick())
                              Analysis.cmdDefineNewMixture.PerformClick()
                              ' The check runs after each pass, so both ways of leaving must keep
                              ' R134a.
                              Assert.Equal("R134a", Analysis.REfNameLBL.Text)
                          Next
                      End Sub)
    End Sub

    <Fact>
    Public Sub MixCompConvertsMoleFractionsToMassFractions()
        ' Both values are captured inside the FormMixComp handler and asserted after Run, once the
        ' dialogs are gone.
        Dim Mass0, Sum As Double
        Run(Sub()
                ' No main window is used here. The watcher drives a formDefine that is shown
                ' directly below.
                OnDefine({"R32.FLD", "R125.FLD"}, Sub(M)
                                                       ' Index 1 switches entry to mole fractions in column
                                                       ' 2. Column 1 then shows the mass fractions derived
                                                       ' from them.
                                                       M.comboFraction.SelectedIndex = 1
                                                       ' The mole fractions 0.697612 (R32) and 0.302388
                                                       ' (R125) add up to exactly 1.
                                                       TypeCell(M.GridComposition, 2, 0, 0.697612)
                                                       TypeCell(M.GridComposition, 2, 1, 0.302388)
                                                       Mass0 = CDbl(M.GridComposition(1, 0).Value)
                                                       ' TextSum is read as the total of the fractions, and
                                                       ' the test expects exactly 1.
                                                       Sum = CDbl(M.TextSum.Text)
                                                       M.cmdOk.PerformClick()
                                                   End Sub)
                ' ShowDialog blocks while the armed watchers drive formDefine and then
                ' FormMixComp. It returns once the chain closes, and MixtureFeature is read while
                ' the form is still inside Using.
                Using Define As New formDefine
                    Define.ShowDialog()
                    ' The typed mole fraction must reach the resulting mixture, to five places.
                    Assert.Equal(0.697612, Define.MixtureFeature.X(0), 5)
                End Using
            End Sub)
        ' R410A: these mole fractions are 50/50 by mass.
        Assert.Equal(0.5, Mass0, 4)
        ' The sum is compared exactly, not within a tolerance.
        Assert.Equal(1, Sum)
    End Sub

    <Fact>
    Public Sub EveryListedFluidHasItsFile()
        InNewAnalysis(Sub(Analysis)
                          ' FormPure is shown without ShowDialog, so its list is bound and can be
                          ' read without blocking.
                          Using Pure As New FormPure
                              Pure.Show()
                              Dim Files = CType(Pure.lstPure.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("NameFluidoFile"))).ToList()
                              ' The pure-fluid list is expected to hold 36 files.
                              Assert.Equal(36, Files.Count)
                              For Each FileName In Files
                                  ' SetFluidFeature is called as a shared member for each listed
                                  ' file. A file that yields no positive critical temperature
                                  ' fails the test, with the file name as the message.
                                  Assert.True(FormPure.SetFluidFeature(FileName).tc > 0, FileName)
                              Next
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub CriticalDataShownInEachUnitSystem()
        ' BordConditions.Unit is global state shared with other tests, so it is saved here and
        ' restored in Finally.
        Dim Saved As String = BordConditions.Unit
        InNewAnalysis(Sub(Analysis)
                          Try
                              ' Each entry holds the unit system name, then the critical
                              ' temperature, pressure and density that FormPureInfo should show
                              ' for R134A.FLD, separated by '|'.
                              For Each Expected In {"SI with K|374.21 K|4059.28 kPa|511.89 kg/m³", "SI with °C|101.06 °C|4059.28 kPa|511.89 kg/m³", "I-P Inch-Pund|213.91 °F|588.75 psi|31.96 lb/ft³"}
                                  Dim Parts = Expected.Split("|"c)
                                  BordConditions.Unit = Parts(0)
                                  Using Info As New FormPureInfo
                                      ' FluidFeature is assigned before Show, and the three labels
                                      ' are read right after it.
                                      Info.FluidFeature = FormPure.SetFluidFeature("R134A.FLD")
                                      Info.Show()
                                      Assert.Equal({Parts(1), Parts(2), Parts(3)}, {Info.lblCritTemp.Text, Info.lblCritPress.Text, Info.lblCritDens.Text})
                                  End Using
                              Next
                          Finally
                              BordConditions.Unit = Saved
                          End Try
                      End Sub)
    End Sub

    ''' <summary>The critical temperature as frmInput shows it in the current units.</summary>
    Private Shared Function ConvertTc(ByVal Tk As Double) As Double
        ' Only the two non-kelvin systems convert. Any other unit name, such as "SI with K", falls
        ' through and returns Tk unchanged.
        Select Case BordConditions.Unit
            Case "SI with °C" : Return ConvertUnit.TKtoTC(Tk)
            Case "I-P Inch-Pund" : Return ConvertUnit.TKtoTE(Tk)
        End Select
        Return Tk
    End Function

End Class
