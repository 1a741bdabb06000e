Imports System.Windows.Forms.DataVisualization.Charting
''' <summary>
''' T-s or P-h state diagram of a computed cycle over the fluid's saturation dome (FormMain.CreateChart
''' builds it; FrmPrint prints it; ModifyGraph edits its axes and series).
''' </summary>
Public Class Chart

    Public Structure AxisPropertiesSTR
        Public Name As String
        Public Minimum As Double
        Public Maximum As Double
        Public IncMax As Double
        Public FormatType As String
        Public FormatNum As Integer
        Public LogScale As Boolean
        Public MajorGridEnabled As Boolean
        Public Font As System.Drawing.Font
    End Structure

    Private val_TypeChart As String
    Friend FluidMixtureClass As New MixtureFeatureClass
    Friend BordCondition As BordConditionFormInputClass
    Friend CyclePointOrderedToPlotDS As DataSet
    Friend CyclePointFromDllDS As DataSet
    Friend FormCalling As FormMain
    Friend XAxisProperties As AxisPropertiesSTR
    Friend YAxisProperties As AxisPropertiesSTR
    Friend SeriesFeature As DataTable

    ''' <summary>Points computed on each side of the dome, from the lowest temperature up to Tc.</summary>
    Private Const DomePoints As Integer = 60
    Private FlagLoaded As Boolean = False

    ''' <summary>
    ''' One index selects both the row of DataTableUnits and the table of the cycle points, so labels
    ''' and values always use the same unit set.
    ''' </summary>
    Private ReadOnly Property iunit() As Integer
        Get
            Return BordConditions.UnitInteger
        End Get
    End Property

    ''' <summary>
    ''' "T-s" or "P-h". Set before Show; FrmPrint also changes it on a chart already loaded, which is
    ''' then plotted again as the new diagram.
    ''' </summary>
    Friend Property TypeChart As String
        Get
            Return val_TypeChart
        End Get
        Set(ByVal value As String)
            Dim FlagChanged As Boolean = (value <> val_TypeChart)
            val_TypeChart = value
            If FlagLoaded And FlagChanged Then PlotChart()
        End Set
    End Property

#Region "FormFunction"
    Private Sub Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Liquid side, vapour side and cycle, in this order: ModifyGraph opens on the third row.
        SeriesFeature = New DataTable
        SeriesFeature.Columns.Add("Name", GetType(System.String))
        SeriesFeature.Columns.Add("Width", GetType(System.Int32))
        SeriesFeature.Columns.Add("Marker", GetType(System.Int32))
        SeriesFeature.Columns.Add("Color", GetType(System.Drawing.Color))
        SeriesFeature.Rows.Add("Saturated liquid", 2, 0, Color.Blue)
        SeriesFeature.Rows.Add("Saturated vapour", 2, 0, Color.Red)
        SeriesFeature.Rows.Add("Cycle", 2, 2, Color.Black)

        PlotChart()
        FlagLoaded = True
    End Sub

    ''' <summary>
    ''' Gives the diagram's button and menu item back to FormCalling, keeps the location for the next
    ''' chart and closes the graph editor.
    ''' </summary>
    Private Sub Chart_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If TypeChart = "T-s" Then
            FormCalling.T_SBut.Enabled = True
            FormCalling.TsStateDiagramToolStripMenuItem.Enabled = True
        ElseIf TypeChart = "P-h" Then
            FormCalling.P_HBut.Enabled = True
            FormCalling.PhStateDiagramToolStripMenuItem.Enabled = True
        End If
        FormCalling.ChartLocation = Me.Location
        ModifyGraph.Close()
    End Sub

    ''' <summary>
    ''' Opens the graph editor on this chart with two separate copies of the series table: one it
    ''' changes, one it restores on Cancel.
    ''' </summary>
    Private Sub ModifyGraphBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyGraphBut.Click
        ' An editor already open for a chart is closed first, so the new one loads these values.
        ModifyGraph.Close()
        ModifyGraph.MdiParent = FormCalling
        ModifyGraph.CalligFormIstance = Me
        ModifyGraph.ChartXAxisPropOriginal = XAxisProperties
        ModifyGraph.ChartYAxisPropOriginal = YAxisProperties
        ModifyGraph.ChartSeriesFeatureOriginal = SeriesFeature.Copy
        ModifyGraph.ChartXAxisPropChangeable = XAxisProperties
        ModifyGraph.ChartYAxisPropChangeable = YAxisProperties
        ModifyGraph.ChartSeriesFeatureChangeable = SeriesFeature.Copy
        ModifyGraph.Show()
    End Sub
#End Region

#Region "Plot"
    ''' <summary>
    ''' Plots the dome and the cycle for TypeChart in the current unit system, with axes fitted to them.
    ''' </summary>
    Private Sub PlotChart()
        Dim XQuantity, YQuantity As String
        If TypeChart = "P-h" Then
            XQuantity = "Enthalpy"
            YQuantity = "Pressure"
        Else
            XQuantity = "Entropy"
            YQuantity = "Temperature"
        End If

        Dim FluidName As String
        If FluidMixtureClass.TypeRefrigerant = 0 Then
            FluidName = FluidMixtureClass.FluidsFeature(0).fluid
        Else
            FluidName = FluidMixtureClass.MixtureFeature.fluid
        End If
        Me.Text = TypeChart & " State Diagram - " & FluidName

        Chart1.Series.Clear()
        For Each row As DataRow In SeriesFeature.Rows
            Chart1.Series.Add(New Series(row("Name").ToString))
            Chart1.Series(Chart1.Series.Count - 1).ChartType = SeriesChartType.Line
        Next

        PlotDome(XQuantity, YQuantity)
        For Each row As DataRow In CyclePointOrderedToPlotDS.Tables(iunit).Rows
            Chart1.Series(2).Points.AddXY(CDbl(row(XQuantity)), CDbl(row(YQuantity)))
        Next

        XAxisProperties = FitAxis(XQuantity, 0)
        YAxisProperties = FitAxis(YQuantity, 1)
        SetAxisFeatures(XAxisProperties, YAxisProperties)
        SetSeriesFeatures(SeriesFeature)
    End Sub

    ''' <summary>
    ''' Saturated liquid (q = 0) and vapour (q = 1) from 10 K below the coldest cycle point (but not
    ''' under 0.45 Tc) up to the critical point, where both sides end. Points spread closer towards Tc,
    ''' where the dome bends most. States the property library can't solve are left out; as it may not
    ''' solve the saturated states at Tc itself, the critical point takes Tc and pc with the mean h and s
    ''' of the two sides' states closest to it.
    ''' </summary>
    Private Sub PlotDome(ByVal XQuantity As String, ByVal YQuantity As String)
        Dim Refprop As New RefpropClass
        If FluidMixtureClass.TypeRefrigerant = 0 Then
            Refprop.CAllRefpropSetUp(0, FluidMixtureClass.FluidsFeature(0))
        Else
            Refprop.CAllRefpropSetUp(FluidMixtureClass.TypeRefrigerant, FluidMixtureClass.MixtureFeature)
        End If
        If Refprop.tc <= 0 Then Exit Sub

        ' Table 0 holds the cycle in K.
        Dim TMin As Double = Refprop.tc
        For Each row As DataRow In CyclePointOrderedToPlotDS.Tables(0).Rows
            TMin = Math.Min(TMin, CDbl(row("Temperature")) - 10)
        Next
        TMin = Math.Max(TMin, 0.45 * Refprop.tc)

        Dim Quantities() As String = {XQuantity, YQuantity}
        Dim Nearest(1, 1) As Double
        For i As Integer = 0 To DomePoints - 1
            Dim t As Double = Refprop.tc - (Refprop.tc - TMin) * (1 - i / DomePoints) ^ 2
            For Side As Integer = 0 To 1
                Refprop.TQFLSH(t, Side)
                If Refprop.ierr = 0 Then
                    For c As Integer = 0 To 1
                        Nearest(Side, c) = InCurrentUnits(SaturationValue(Refprop, Quantities(c)), Quantities(c))
                    Next
                    Chart1.Series(Side).Points.AddXY(Nearest(Side, 0), Nearest(Side, 1))
                End If
            Next
        Next
        If Chart1.Series(0).Points.Count = 0 Or Chart1.Series(1).Points.Count = 0 Then Exit Sub

        Dim Critical(1) As Double
        For c As Integer = 0 To 1
            If Quantities(c) = "Temperature" Then
                Critical(c) = InCurrentUnits(Refprop.tc, "Temperature")
            ElseIf Quantities(c) = "Pressure" Then
                Critical(c) = InCurrentUnits(Refprop.pc, "Pressure")
            Else
                Critical(c) = (Nearest(0, c) + Nearest(1, c)) / 2
            End If
        Next
        For Side As Integer = 0 To 1
            Chart1.Series(Side).Points.AddXY(Critical(0), Critical(1))
        Next
    End Sub

    ''' <summary>A property of the state last flashed, in K, kPa, kJ/kg or kJ/(kg K).</summary>
    Private Function SaturationValue(ByVal Refprop As RefpropClass, ByVal Quantity As String) As Double
        Select Case Quantity
            Case "Temperature"
                Return Refprop.t
            Case "Pressure"
                Return Refprop.p
            Case "Enthalpy"
                Return Refprop.hMassBasis
            Case Else
                Return Refprop.sMassBasis
        End Select
    End Function

    ''' <summary>Converts a value in K, kPa, kJ/kg or kJ/(kg K) to the current unit system.</summary>
    Private Function InCurrentUnits(ByVal Value As Double, ByVal Quantity As String) As Double
        If iunit = 1 And Quantity = "Temperature" Then Return TKtoTC(Value)
        If iunit = 2 Then
            Select Case Quantity
                Case "Temperature"
                    Return TKtoTE(Value)
                Case "Pressure"
                    Return KPAtoPSI(Value)
                Case "Enthalpy"
                    Return h_SI_to_h_E(Value)
                Case "Entropy"
                    Return s_SI_to_s_E(Value)
            End Select
        End If
        Return Value
    End Function

    ''' <summary>
    ''' A linear axis titled with the quantity and its current unit, spanning all plotted points with
    ''' a small margin and about eight round steps (1, 2 or 5 times a power of ten).
    ''' </summary>
    Private Function FitAxis(ByVal Quantity As String, ByVal Coordinate As Integer) As AxisPropertiesSTR
        Dim ValueMin As Double = Double.MaxValue
        Dim ValueMax As Double = Double.MinValue
        For Each PlotSeries As Series In Chart1.Series
            For Each PlotPoint As DataPoint In PlotSeries.Points
                Dim Value As Double = If(Coordinate = 0, PlotPoint.XValue, PlotPoint.YValues(0))
                ValueMin = Math.Min(ValueMin, Value)
                ValueMax = Math.Max(ValueMax, Value)
            Next
        Next
        If ValueMax <= ValueMin Then
            ValueMax = ValueMin + 1
        End If
        ' A margin of 3 % of the span keeps the outermost points off the frame.
        Dim Margin As Double = 0.03 * (ValueMax - ValueMin)
        ValueMin -= Margin
        ValueMax += Margin

        Dim Power As Double = 10 ^ Math.Floor(Math.Log10((ValueMax - ValueMin) / 8))
        Dim IncMax As Double = 10 * Power
        For Each Multiple As Double In New Double() {1, 2, 5}
            If Multiple * Power >= (ValueMax - ValueMin) / 8 Then
                IncMax = Multiple * Power
                Exit For
            End If
        Next

        Dim Axis As New AxisPropertiesSTR
        Axis.Name = Quantity & " [" & DataTableUnits.Rows(iunit)(Quantity).ToString & "]"
        Axis.IncMax = IncMax
        Axis.Minimum = Math.Floor(ValueMin / IncMax) * IncMax
        Axis.Maximum = Math.Ceiling(ValueMax / IncMax) * IncMax
        Axis.FormatType = "F"
        Axis.FormatNum = Math.Max(0, CInt(-Math.Floor(Math.Log10(IncMax))))
        Axis.LogScale = False
        Axis.MajorGridEnabled = True
        Axis.Font = New Font(Me.Font.FontFamily, 10)
        Return Axis
    End Function
#End Region

#Region "Features"
    ''' <summary>Shows the two axes as given (ModifyGraph's Apply, OK and Cancel call it too).</summary>
    Friend Sub SetAxisFeatures(ByVal XAxis As AxisPropertiesSTR, ByVal YAxis As AxisPropertiesSTR)
        SetAxis(Chart1.ChartAreas(0).AxisX, XAxis)
        SetAxis(Chart1.ChartAreas(0).AxisY, YAxis)
        Chart1.Invalidate()
    End Sub

    Private Sub SetAxis(ByVal ChartAxis As Axis, ByVal AxisProperties As AxisPropertiesSTR)
        With AxisProperties
            ChartAxis.Title = .Name
            ChartAxis.TitleFont = .Font
            ChartAxis.Minimum = .Minimum
            ChartAxis.Maximum = .Maximum
            ChartAxis.Interval = .IncMax
            ChartAxis.IsLogarithmic = .LogScale
            ChartAxis.MajorGrid.Enabled = .MajorGridEnabled
            ChartAxis.LabelStyle.Format = .FormatType & .FormatNum
            ChartAxis.LabelStyle.Font = .Font
        End With
    End Sub

    ''' <summary>
    ''' Row i of Series (columns Name, Width, Marker, Color) styles the chart's series i.
    ''' </summary>
    Friend Sub SetSeriesFeatures(ByVal Series As DataTable)
        For i As Integer = 0 To Series.Rows.Count - 1
            With Chart1.Series(i)
                .BorderWidth = CInt(Series.Rows(i)("Width"))
                .MarkerStyle = CType(Series.Rows(i)("Marker"), MarkerStyle)
                .Color = CType(Series.Rows(i)("Color"), Color)
            End With
        Next
        Chart1.Invalidate()
    End Sub
#End Region

End Class
