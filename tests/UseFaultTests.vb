Imports System.Reflection

''' <summary>Faults that a user's job ran into under Mono: each test fails without its mend.</summary>
Public Class UseFaultTests

    ''' <summary>
    ''' Single throws when the main window holds none or several analysis windows, so every caller
    ''' also checks that there is exactly one.
    ''' </summary>
    Private Shared Function Analysis(ByVal Main As FormMain) As frmInput
        Return Main.MdiChildren.OfType(Of frmInput).Single()
    End Function

    ''' <summary>File > Open after a run opens the case into the analysis window, as it does before a run.</summary>
    <Fact>
    Public Sub OpenAfterARunOpensTheCase()
        Dim Main = OpenMain()
        Try
            RunAndWait(Main)
            ' A SummaryResults child proves the run finished, so the Open below really comes after
            ' a run.
            Assert.NotEmpty(Main.MdiChildren.OfType(Of SummaryResults))
            ' Answering waits for Mono's file dialog, and SaveAs names the example there and
            ' presses Open; no message box may appear meanwhile.
            Assert.Empty(WithMessages(Sub() Answering(Sub() Main.OpenToolStripMenuItem.PerformClick(),
                                                      Sub(Dialog) SaveAs(Main.OpenFileDialog1, Path.Combine(ExamplesFolder, "SingleStage_R134a.xml")))))
            Pump()
            ' The refrigerant label reads R134a only once the example's case has been loaded into
            ' the analysis window.
            Assert.Equal("R134a", Analysis(Main).REfNameLBL.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>An unsolvable case shows its diagnostics with Copy, Print and Save inside the window.</summary>
    <Fact>
    Public Sub DiagnosticButtonsLieInsideTheWindow()
        Dim Main = OpenMain()
        Dim Input = Analysis(Main)
        Input.optCycleType_0.Checked = True
        Input.txtEvapHTFinRef.Text = "60"
        Input.txtEVAPHTFoutRef.Text = "50"
        Input.txtCondHTFinRef.Text = "35"
        Input.txtCondHTFoutRef.Text = "45"
        ' The timer fills Client and Buttons while RunAndWait pumps events; if FormError never
        ' shows they stay empty and the count check fails.
        Dim Client As Rectangle, Buttons As New List(Of Rectangle)
        Using Watcher As New Timer With {.Interval = 100}
            AddHandler Watcher.Tick, Sub()
                                         Dim Diagnostics = Application.OpenForms.OfType(Of FormError).FirstOrDefault(Function(f) f.Visible)
                                         If Diagnostics Is Nothing Then Return
                                         Client = Diagnostics.ClientRectangle
                                         Buttons.AddRange({Diagnostics.CopyBut.Bounds, Diagnostics.PrintBut.Bounds, Diagnostics.SaveBut.Bounds})
                                         ' Once closed, the form is no longer visible, so later
                                         ' ticks find nothing and Buttons gets exactly three
                                         ' entries.
                                         Diagnostics.Close()
                                     End Sub
            Watcher.Start()
            ' Yes answers the run's prompt so that the diagnostics window opens.
            RunAndWait(Main, DialogResult.Yes)
        End Using
        ' With no Try here, the main window is closed before the asserts so that a failing one
        ' cannot leave it open.
        Main.Close()
        Assert.Equal(3, Buttons.Count)
        Assert.All(Buttons, Sub(b) Assert.True(Client.Contains(b), b.ToString() & " in " & Client.ToString()))
    End Sub

    ''' <summary>Modify graph: Apply and OK take nothing while an axis box refuses its value.</summary>
    <Fact>
    Public Sub ModifyGraphTakesNothingWhileAValueIsRefused()
        Dim Main = OpenMain()
        Try
            RunAndWait(Main)
            Main.TsStateDiagramToolStripMenuItem.PerformClick()
            Pump()
            Dim Ts = Main.MdiChildren.OfType(Of Chart).Single()
            ' The axis maximum is taken before editing, so the test can show that the refused text
            ' never reaches the chart.
            Dim Maximum = Ts.Chart1.ChartAreas(0).AxisY.Maximum
            Ts.ModifyGraphBut.PerformClick()
            Pump()
            Dim Editor = Global.CYCLE_D_HX.My.MyProject.Forms.ModifyGraph
            Dim Texts = WithMessages(Sub()
                                         Editor.yAxisMaxTxt.Focus()
                                         Editor.yAxisMaxTxt.Text = "abc"
                                         ' Pressing a button takes the focus from the box first.
                                         Editor.ApplyBut.Focus()
                                         ' Pumping lets the focus change's events run before Apply
                                         ' is clicked.
                                         Pump()
                                         Editor.ApplyBut.PerformClick()
                                         Editor.OkBut.PerformClick()
                                     End Sub)
            ' Apply and OK are both clicked, yet exactly one refusal message is expected and the
            ' editor must stay open.
            Assert.Equal({"Please insert a numerical value"}, Texts)
            Assert.Equal(Maximum, Ts.Chart1.ChartAreas(0).AxisY.Maximum)
            Assert.True(Editor.Visible)
            WithMessages(Sub()
                             Editor.yAxisMaxTxt.Text = "500"
                             Editor.ApplyBut.Focus()
                             Pump()
                             Editor.ApplyBut.PerformClick()
                         End Sub)
            ' A numeric value does reach the axis, so the unchanged maximum above came from the
            ' refusal and not from a dead Apply.
            Assert.Equal(500, Ts.Chart1.ChartAreas(0).AxisY.Maximum)
            ' Enter clicks OK (the accept button) without leaving the box.
            Texts = WithMessages(Sub()
                                     Editor.XAxisMinTxt.Focus()
                                     Editor.XAxisMinTxt.Text = "abc"
                                     ' The focus stays in the box here, so OK itself must refuse
                                     ' the text.
                                     Editor.OkBut.PerformClick()
                                 End Sub)
            Assert.Equal({"Please insert a numerical value"}, Texts)
            Assert.True(Editor.Visible)
        Finally
            ' Any message box that closing opens is answered, so the cleanup cannot hang.
            WithMessages(Sub() Main.Close())
        End Try
    End Sub

    ''' <summary>A transcritical case shows the gas cooler's frame on top, where its boxes take input.</summary>
    <Fact>
    Public Sub TranscriticalCaseShowsTheGasCoolerOnTop()
        Dim Main = OpenMain()
        Try
            OpenCase(Main, Path.Combine(ExamplesFolder, "Transcritical_R744.xml"))
            Dim Input = Analysis(Main)
            Input.tabMain.SelectedIndex = 2
            Pump()
            Dim Frame = Input.frameGasCooler
            Assert.True(Frame.Visible)
            ' GetChildAtPoint returns the topmost child at the frame's centre, and that is the
            ' frame only if no sibling covers it.
            Assert.Same(Frame, Frame.Parent.GetChildAtPoint(Frame.Location + New Size(Frame.Width \ 2, Frame.Height \ 2)))
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>The compressor map list shows each map's name in its drop-down.</summary>
    <Fact>
    Public Sub CompressorMapListShowsTheNames()
        Dim Main = OpenMain()
        Try
            Dim Input = Analysis(Main)
            Input.tabMain.SelectedIndex = 2
            Input.ButSwitchEfficiencyMaps.PerformClick()
            ' The list is dropped, then pumped, slept and pumped again, so that it has painted
            ' before the screen is copied.
            Input.cboCompMaps.DroppedDown = True
            Pump()
            Threading.Thread.Sleep(300)
            Pump()
            ' listbox_ctrl is the private Mono ComboBox field that holds the drop-down list
            ' control.
            Dim List = CType(GetType(ComboBox).GetField("listbox_ctrl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Input.cboCompMaps), Control)
            ' The first item's row, inset 4 pixels and cut 24 short on the right, is turned into
            ' screen coordinates for CopyFromScreen.
            Dim Row = List.RectangleToScreen(New Rectangle(4, 4, List.ClientSize.Width - 24, Input.cboCompMaps.ItemHeight - 8))
            Using Shot As New Bitmap(Row.Width, Row.Height)
                Using G = Graphics.FromImage(Shot)
                    G.CopyFromScreen(Row.Location, Point.Empty, Row.Size)
                End Using
                Dim Colours As New HashSet(Of Integer)
                For x = 0 To Shot.Width - 1
                    For y = 0 To Shot.Height - 1
                        Colours.Add(Shot.GetPixel(x, y).ToArgb())
                    Next
                Next
                ' A drawn name adds shades to the row, so two or fewer colours mean that only
                ' background was painted.
                Assert.True(Colours.Count > 2, Colours.Count & " " & Row.ToString())
            End Using
        Finally
            Main.Close()
        End Try
    End Sub

End Class
