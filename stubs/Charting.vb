' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono copy is hollow (it throws on
' every chart area and series). Only the members the program's Chart form and FrmPrint use; the drawing
' and the printing are handed on to ZedGraph (package ZedGraph 5.2.1).
Imports System.Drawing.Printing

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>Marker codes as the program stores them (ModifyGraph's list).</summary>
    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
        Diamond = 3
        Triangle = 4
        Cross = 5
        Star6 = 8
    End Enum

    Public Enum SeriesChartType
        Line = 3
    End Enum

    ''' <summary>
    ''' A chart control: its first chart area's axes and its series are drawn by a ZedGraph pane each
    ''' time the control paints or prints.
    ''' </summary>
    Public Class Chart
        Inherits Control

        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property Series As New List(Of Series)
        Public ReadOnly Property Printing As PrintingManager

        Public Sub New()
            Printing = New PrintingManager(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawChart(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws the chart into Bounds of a screen or printer surface.</summary>
        Friend Sub DrawChart(g As Graphics, Bounds As Rectangle)
            Dim Pane As New ZedGraph.GraphPane(Bounds, "", "", "")
            Pane.IsFontsScaled = False
            Pane.Border.IsVisible = False
            Pane.Title.IsVisible = False
            Pane.Margin.Right = 25
            Pane.Fill = New ZedGraph.Fill(BackColor)
            Pane.Chart.Fill = New ZedGraph.Fill(BackColor)
            Pane.Legend.Position = ZedGraph.LegendPos.Bottom
            If ChartAreas.Count > 0 Then
                SetPaneAxis(Pane.XAxis, ChartAreas(0).AxisX)
                SetPaneAxis(Pane.YAxis, ChartAreas(0).AxisY)
            End If
            For Each S As Series In Series
                Dim Points As New ZedGraph.PointPairList
                For Each P As DataPoint In S.Points
                    Points.Add(P.XValue, P.YValues(0))
                Next
                Dim Curve As ZedGraph.LineItem = Pane.AddCurve(S.Name, Points, S.Color, PaneSymbol(S.MarkerStyle))
                Curve.Line.Width = S.BorderWidth
                Curve.Line.IsAntiAlias = True
                Curve.Symbol.Size = 5 ' the chart's default marker size
                Curve.Symbol.Fill = New ZedGraph.Fill(S.Color)
            Next
            Pane.AxisChange(g)
            ' ZedGraph rounds a log scale out to whole decades: the limits given are set again.
            If ChartAreas.Count > 0 Then
                SetPaneLimits(Pane.XAxis, ChartAreas(0).AxisX)
                SetPaneLimits(Pane.YAxis, ChartAreas(0).AxisY)
            End If
            Pane.Draw(g)
        End Sub

        Private Shared Sub SetPaneAxis(PaneAxis As ZedGraph.Axis, ChartAxis As Axis)
            ' The type first: changing it gives the axis a new scale.
            PaneAxis.Type = If(ChartAxis.IsLogarithmic, ZedGraph.AxisType.Log, ZedGraph.AxisType.Linear)
            PaneAxis.Title.Text = ChartAxis.Title
            SetPaneFont(PaneAxis.Title.FontSpec, ChartAxis.TitleFont)
            SetPaneFont(PaneAxis.Scale.FontSpec, ChartAxis.LabelStyle.Font)
            SetPaneLimits(PaneAxis, ChartAxis)
            If ChartAxis.Interval > 0 And Not ChartAxis.IsLogarithmic Then PaneAxis.Scale.MajorStep = ChartAxis.Interval
            PaneAxis.MajorGrid.IsVisible = ChartAxis.MajorGrid.Enabled
            PaneAxis.MajorGrid.Color = Color.LightGray
            PaneAxis.MajorGrid.DashOff = 0
            If ChartAxis.LabelStyle.Format <> "" Then PaneAxis.Scale.Format = ChartAxis.LabelStyle.Format
        End Sub

        ''' <summary>NaN leaves a limit to ZedGraph, as the real chart does.</summary>
        Private Shared Sub SetPaneLimits(PaneAxis As ZedGraph.Axis, ChartAxis As Axis)
            If Not Double.IsNaN(ChartAxis.Minimum) Then PaneAxis.Scale.Min = ChartAxis.Minimum
            If Not Double.IsNaN(ChartAxis.Maximum) Then PaneAxis.Scale.Max = ChartAxis.Maximum
        End Sub

        Private Shared Sub SetPaneFont(Spec As ZedGraph.FontSpec, Font As Font)
            If Font Is Nothing Then Return
            Spec.Family = Font.FontFamily.Name
            Spec.Size = Font.SizeInPoints
            Spec.IsBold = Font.Bold
        End Sub

        Private Shared Function PaneSymbol(Marker As MarkerStyle) As ZedGraph.SymbolType
            Select Case Marker
                Case MarkerStyle.Square : Return ZedGraph.SymbolType.Square
                Case MarkerStyle.Circle : Return ZedGraph.SymbolType.Circle
                Case MarkerStyle.Diamond : Return ZedGraph.SymbolType.Diamond
                Case MarkerStyle.Triangle : Return ZedGraph.SymbolType.Triangle
                Case MarkerStyle.Cross : Return ZedGraph.SymbolType.XCross
                Case MarkerStyle.Star6 : Return ZedGraph.SymbolType.Star
                Case Else : Return ZedGraph.SymbolType.None
            End Select
        End Function
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font
        ''' <summary>NaN: chosen from the data.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        ''' <summary>0: chosen from the data.</summary>
        Public Property Interval As Double
        Public Property IsLogarithmic As Boolean
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        ''' <summary>A .NET numeric format such as "F2" or "E3".</summary>
        Public Property Format As String = ""
        Public Property Font As Font
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint(xValue, yValue))
            Return Count - 1
        End Function
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub
    End Class

    Public Class PrintingManager
        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Prints the chart on one page, within the page margins; with showPrintDialog the user chooses
        ''' the printer first and Cancel prints nothing.
        ''' </summary>
        Public Sub Print(showPrintDialog As Boolean)
            Using Document As New PrintDocument
                Document.DocumentName = owner.FindForm().Text
                ' Mono's printer pages draw text in points whatever the page unit, so the chart is drawn in points.
                AddHandler Document.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                                   Dim M As Rectangle = e.MarginBounds
                                                   e.Graphics.PageUnit = GraphicsUnit.Point
                                                   owner.DrawChart(e.Graphics, New Rectangle(M.X * 72 \ 100, M.Y * 72 \ 100, M.Width * 72 \ 100, M.Height * 72 \ 100))
                                               End Sub
                If showPrintDialog Then
                    Using Dialog As New PrintDialog
                        Dialog.Document = Document
                        Dialog.UseEXDialog = True
                        If Dialog.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                Document.Print()
            End Using
        End Sub
    End Class

End Namespace
