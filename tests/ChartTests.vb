''' <summary>
''' Job 7 (T-s and P-h diagrams, Modify graph) through Chart as FormMain.CreateChart builds it after a
''' run of the last analysis, and the rules they rest on.
''' </summary>
Public Class ChartTests

    ''' <summary>Shows a main window, which opens the last analysis, and runs it as Run > Start does.</summary>
    Private Shared Function RunMain() As FormMain
        ' OpenMain shows the main window with the last analysis loaded, and RunAndWait runs it, so
        ' the first frmInput ends up holding the output data that every chart test reads.
        Dim Main As FormMain = OpenMain()
        RunAndWait(Main)
        ' The assertions that follow read this data set, and each diagram is drawn from it.
        Assert.NotNull(Main.MdiChildren.OfType(Of frmInput).First().CyclePointOutputDS)
        Return Main
    End Function

    ''' <summary>Opens a diagram from the Display Results menu and returns it.</summary>
    Private Shared Function OpenChart(ByVal Main As FormMain, ByVal Item As ToolStripMenuItem) As Chart
        Item.PerformClick()
        ' Pump lets the menu handler create and show the MDI child before it is looked up.
        Pump()
        ' A diagram matches when the menu item's text starts with its TypeChart, such as "T-s";
        ' Single throws if no open diagram matches or if more than one does.
        Return Main.MdiChildren.OfType(Of Chart).Single(Function(c) Item.Text.StartsWith(c.TypeChart))
    End Function

    ''' <summary>
    ''' This gives the tests the project's default form instances, which is how they reach the
    ''' ModifyGraph editor that a chart's button opens.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.CYCLE_D_HX.My.MyProject.MyForms
        Get
            Return Global.CYCLE_D_HX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The tests below read series 0 and 1 as the liquid and vapour sides of the dome, and series 2
    ''' as the cycle.
    ''' </summary>
    Private Shared Function Points(ByVal Diagram As Chart, ByVal Series As Integer) As List(Of DataVisualization.Charting.DataPoint)
        Return Diagram.Chart1.Series(Series).Points
    End Function

    <Fact>
    Public Sub DiagramsShowTheCycleOverTheDomeAndRedrawInNewUnits()
        Dim Unit As String = BordConditions.Unit
        Dim Main = RunMain()
        Try
            Dim Input = Main.MdiChildren.OfType(Of frmInput).First()
            Dim Ts = OpenChart(Main, Main.TsStateDiagramToolStripMenuItem)
            Dim Ph = OpenChart(Main, Main.PhStateDiagramToolStripMenuItem)
            ' Once both diagrams are open, neither toolbar button is enabled.
            Assert.False(Main.T_SBut.Enabled Or Main.P_HBut.Enabled)
            Assert.Equal("Temperature [°C]", Ts.Chart1.ChartAreas(0).AxisY.Title)
            Assert.Equal("Enthalpy [kJ/kg]", Ph.Chart1.ChartAreas(0).AxisX.Title)
            ' Each row of table 1 becomes one point of the P-h cycle series, so row 3's pressure
            ' is the Y value of point 3.
            Dim Cycle As DataTable = Input.CyclePointOutputDS.Tables(1)
            Assert.Equal(Cycle.Rows.Count, Points(Ph, 2).Count)
            Assert.Equal(CDbl(Cycle.Rows(3)("Pressure")), Points(Ph, 2)(3).YValues(0))
            For Each Diagram In {Ts, Ph}
                ' Each side of the dome must have more than 30 points.
                Assert.True(Points(Diagram, 0).Count > 30 And Points(Diagram, 1).Count > 30)
            Next

            ' Changing units redraws the open diagrams, so the T-s chart is found again by its
            ' TypeChart below.
            Main.IPInchPoundToolStripMenuItem.PerformClick()
            Pump()
            Ts = Main.MdiChildren.OfType(Of Chart).Single(Function(c) c.TypeChart = "T-s")
            Assert.Equal("Temperature [°F]", Ts.Chart1.ChartAreas(0).AxisY.Title)
            ' After the change, the first T-s cycle point takes its entropy from table 2.
            Assert.Equal(CDbl(Input.CyclePointOutputDS.Tables(2).Rows(0)("Entropy")), Points(Ts, 2)(0).XValue)
        Finally
            ' Unit is shared state, so the value read at the start is put back for the tests that
            ' follow.
            BordConditions.Unit = Unit
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ModifyGraphPreviewsOnApplyRestoresOnCancelAndKeepsOnOk()
        Dim Main = RunMain()
        Try
            Dim Ts = OpenChart(Main, Main.TsStateDiagramToolStripMenuItem)
            ' XAxisProperties holds the committed settings, while Axis is the live chart axis that
            ' Apply previews on.
            Dim Original = Ts.XAxisProperties
            Dim Axis = Ts.Chart1.ChartAreas(0).AxisX
            Ts.ModifyGraphBut.PerformClick()
            Pump()
            Forms.ModifyGraph.XAxisMinTxt.Text = "1.5"
            Forms.ModifyGraph.ApplyBut.PerformClick()
            Assert.Equal(1.5, Axis.Minimum)
            ' Apply changes only the live axis and leaves the committed settings alone, so Cancel
            ' can restore the axis from them.
            Assert.Equal(Original.Minimum, Ts.XAxisProperties.Minimum)
            Forms.ModifyGraph.CancelBut.PerformClick()
            Assert.Equal(Original.Minimum, Axis.Minimum)

            Ts.ModifyGraphBut.PerformClick()
            Pump()
            With Forms.ModifyGraph
                .XAxisMaxTxt.Text = "3"
                .yAxisLogRad.Checked = True
                .xAxisGridlinesCheck.Checked = False
                ' Format type "E" with 3 digits gives the label format string "E3", as asserted
                ' below.
                .xAxisFormatTypeCmb.SelectedItem = "E"
                .xAxisFormatNumCmb.SelectedItem = 3
                .XAxisFontSize.Text = "14"
                ' These indices give the asserted results: colour index 2 is Red, line index 3 is
                ' BorderWidth 4, and marker index 6 is Diamond.
                .ColorSelectCmb.SelectedIndex = 2
                .LineSelectCmb.SelectedIndex = 3
                .MarkerSelectCmb.SelectedIndex = 6
                .OkBut.PerformClick()
            End With
            Assert.Equal(3, Ts.XAxisProperties.Maximum)
            Assert.True(Ts.Chart1.ChartAreas(0).AxisY.IsLogarithmic)
            Assert.False(Axis.MajorGrid.Enabled)
            Assert.Equal("E3", Axis.LabelStyle.Format)
            Assert.Equal(14, Axis.TitleFont.Size)
            With Ts.Chart1.Series(2)
                Assert.Equal(Color.Red, .Color)
                Assert.Equal(4, .BorderWidth)
                Assert.Equal(DataVisualization.Charting.MarkerStyle.Diamond, .MarkerStyle)
            End With
            ' OK stores the chosen colour in the SeriesFeature row of the same series as well.
            Assert.Equal(Color.Red, Ts.SeriesFeature.Rows(2)("Color"))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DomeSidesMeetAtTheCriticalPoint()
        Dim Main = RunMain()
        Try
            Dim Ts = OpenChart(Main, Main.TsStateDiagramToolStripMenuItem)
            Dim Refprop As New RefpropClass
            ' This sets up the analysis's own fluid, so tc is that fluid's critical temperature in
            ' kelvin; subtracting 273.15 gives °C, which is compared to 6 decimals.
            Refprop.CAllRefpropSetUp(0, Main.MdiChildren.OfType(Of frmInput).First().BordConditionsLocalIstance.PureFluidFeatureIstance.FluidFeature)
            Dim Liquid = Points(Ts, 0).Last()
            Dim Vapour = Points(Ts, 1).Last()
            ' The last point of each side is the shared top of the dome.
            Assert.Equal(Liquid.XValue, Vapour.XValue)
            Assert.Equal(Refprop.tc - 273.15, Liquid.YValues(0), 6)
            Assert.Equal(Refprop.tc - 273.15, Vapour.YValues(0), 6)
            ' The top lies between the sides' highest solved states: liquid entropy below, vapour above.
            Assert.InRange(Liquid.XValue, Points(Ts, 0)(Points(Ts, 0).Count - 2).XValue, Points(Ts, 1)(Points(Ts, 1).Count - 2).XValue)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingGivesBackItsButtonsKeepsItsPlaceAndClosesModifyGraph()
        Dim Main = RunMain()
        Try
            Dim Ts = OpenChart(Main, Main.TsStateDiagramToolStripMenuItem)
            Dim Ph = OpenChart(Main, Main.PhStateDiagramToolStripMenuItem)
            Ts.ModifyGraphBut.PerformClick()
            Pump()
            Dim Editor As ModifyGraph = Forms.ModifyGraph
            ' Ts is moved before it closes, so the position it leaves in ChartLocation can be
            ' checked.
            Ts.Location = New Point(40, 30)
            Ts.Close()
            ' Closing Ts re-enables only its own button and menu item, while the open P-h diagram
            ' keeps its own disabled.
            Assert.True(Main.T_SBut.Enabled And Main.TsStateDiagramToolStripMenuItem.Enabled)
            Assert.False(Main.P_HBut.Enabled Or Main.PhStateDiagramToolStripMenuItem.Enabled)
            Assert.Equal(New Point(40, 30), Main.ChartLocation)
            ' Closing Ts also disposes the ModifyGraph editor that was opened from it.
            Assert.True(Editor.IsDisposed)
            Ph.Close()
            Assert.True(Main.P_HBut.Enabled And Main.PhStateDiagramToolStripMenuItem.Enabled)
        Finally
            Main.Close()
        End Try
    End Sub

End Class
