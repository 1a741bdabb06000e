''' <summary>
''' Dialog that edits the axis settings and the per-series line width, marker and colour of the
''' Chart form held in CalligFormIstance. Load reads the Changeable fields, so they must be set
''' before the form is shown; it builds three lookup tables for the owner-drawn combo boxes and
''' copies the Changeable values into the controls. Picking a series loads its style into the
''' combos, and any combo change is written straight into ChartSeriesFeatureChangeable, while the
''' axis boxes are copied back only by SaveAxisModifies when Apply or OK is clicked. Apply redraws
''' the chart and marks that Cancel must restore the Original values; OK also stores the Changeable
''' values on the chart and closes. Leave handlers on the numeric boxes set FlagControlsOk, which
''' gates both buttons.
''' </summary>
Public Class ModifyGraph
    'Private Components
    Private DataTableColor As DataTable
    ''' <summary>
    ''' Like DataTableColor above, these tables are copies of the ones built in Load and bound to
    ''' their combo boxes; the DrawItem handlers read rows from them by item index, so row order
    ''' must match list order.
    ''' </summary>
    Private DataTableMarker As DataTable
    Private DataTableLines As DataTable

    'Recived values
    Friend ChartXAxisPropOriginal As Chart.AxisPropertiesSTR
    ''' <summary>
    ''' The Original axis properties and series table are only read here: Cancel writes them back to
    ''' the chart after an Apply.
    ''' </summary>
    Friend ChartYAxisPropOriginal As Chart.AxisPropertiesSTR
    Friend ChartSeriesFeatureOriginal As DataTable


    'Values used for changing
    Friend ChartXAxisPropChangeable As Chart.AxisPropertiesSTR
    ''' <summary>
    ''' The Changeable pair is rewritten by SaveAxisModifies and pushed to the chart by Apply and
    ''' OK.
    ''' </summary>
    Friend ChartYAxisPropChangeable As Chart.AxisPropertiesSTR
    ''' <summary>
    ''' Series table with Name, Width, Marker and Color columns, one row per SeriesList entry; the
    ''' combo handlers write into its rows as soon as a selection changes.
    ''' </summary>
    Friend ChartSeriesFeatureChangeable As DataTable


    ''' <summary>
    ''' Holds the result of the last Leave check that ran; Apply and OK do nothing while it is
    ''' False.
    ''' </summary>
    Private FlagControlsOk As Boolean = True

    'Istance of chart, created in the main form and passed by it
    Friend CalligFormIstance As Chart
    ''' <summary>
    ''' Set by Apply so Cancel knows the chart shows values that were not confirmed and must restore
    ''' the Original ones.
    ''' </summary>
    Private FlagApplyPusched As Boolean = False

#Region "FormFunction"
    Private Sub ModifyGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Useful variable for the form
        Dim rowColor As DataRow
        Dim rowMarker As DataRow
        Dim rowLine As DataRow
        Dim IndexSeries As Integer

        Dim TableColor As New DataTable
        Dim TableMarker As New DataTable
        Dim TableLines As New DataTable

        'Sets at the same level of the series chart
        Dim ChartYLocation As Integer = CalligFormIstance.Location.X
        ' When the form has no MDI parent, MdiParent is Nothing, the NullReferenceException is
        ' swallowed and the form keeps its default position.
        Try
            If MdiParent.Size.Width > ChartYLocation + CalligFormIstance.Size.Width + Me.Size.Width Then 'If the window fits in the main screen
                Me.Location = New Point(CalligFormIstance.Size.Width + ChartYLocation, CalligFormIstance.Location.Y)
            Else
                Me.Location = New Point(MdiParent.Size.Width - Me.Size.Width, CalligFormIstance.Location.Y)
            End If
        Catch ex As NullReferenceException

        End Try

        'Fill the combobox with axis format possibility
        xAxisFormatTypeCmb.DataSource = New Object() {"F", "E"}
        yAxisFormatTypeCmb.DataSource = New Object() {"F", "E"}
        xAxisFormatNumCmb.DataSource = New Object() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
        yAxisFormatNumCmb.DataSource = New Object() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}

        'Inizialize the arbitrary set of colour
        TableColor.Columns.Add("Index", GetType(System.Int32))
        TableColor.Columns.Add("Color", GetType(System.Object))
        ' Sixteen rows get their Index first; the Color column is then filled row by row below.
        For IndexSeries = 0 To 15
            rowColor = TableColor.NewRow
            rowColor("Index") = IndexSeries
            TableColor.Rows.Add(rowColor)
        Next
        TableColor.Rows(0)("Color") = Color.Black
        TableColor.Rows(1)("Color") = Color.Yellow
        TableColor.Rows(2)("Color") = Color.Red
        TableColor.Rows(3)("Color") = Color.Magenta
        TableColor.Rows(4)("Color") = Color.LightGreen
        TableColor.Rows(5)("Color") = Color.Cyan
        TableColor.Rows(6)("Color") = Color.HotPink
        TableColor.Rows(7)("Color") = Color.Blue
        TableColor.Rows(8)("Color") = Color.Gray
        TableColor.Rows(9)("Color") = Color.White
        TableColor.Rows(10)("Color") = Color.Brown
        TableColor.Rows(11)("Color") = Color.HotPink
        TableColor.Rows(12)("Color") = Color.DarkRed
        TableColor.Rows(13)("Color") = Color.Orange
        TableColor.Rows(14)("Color") = Color.LightGray
        TableColor.Rows(15)("Color") = Color.DarkGreen

        'Inizialize the set of available markers
        TableMarker.Columns.Add("Index", GetType(System.Int32))
        TableMarker.Columns.Add("Marker", GetType(System.String))
        TableMarker.Columns.Add("IndexVbMarker", GetType(System.Int32))
        ' Seven marker rows, whose order must match the Select Case in SimbolSelectCmb_DrawItem.
        For IndexSeries = 0 To 6
            rowMarker = TableMarker.NewRow
            rowMarker("Index") = IndexSeries
            TableMarker.Rows.Add(rowMarker)
        Next

        TableMarker.Rows(0)("Marker") = "None"
        TableMarker.Rows(1)("Marker") = "Cross"
        TableMarker.Rows(2)("Marker") = "Square"
        TableMarker.Rows(3)("Marker") = "Circle"
        TableMarker.Rows(4)("Marker") = "Triangle"
        TableMarker.Rows(5)("Marker") = "Star 6"
        TableMarker.Rows(6)("Marker") = "Diamond"

        ' IndexVbMarker is what gets stored in the series Marker column, not the row position:
        ' choosing Cross (row 1) writes 5, and a series whose Marker is 8 is shown as Star 6.
        TableMarker.Rows(0)("IndexVbMarker") = 0           'None
        TableMarker.Rows(1)("IndexVbMarker") = 5           'Cross
        TableMarker.Rows(2)("IndexVbMarker") = 1           'Square
        TableMarker.Rows(3)("IndexVbMarker") = 2           'Circle
        TableMarker.Rows(4)("IndexVbMarker") = 4           'Triangle
        TableMarker.Rows(5)("IndexVbMarker") = 8           'Star 6
        TableMarker.Rows(6)("IndexVbMarker") = 3           'Diamond

        'Inizialize the set of avialable line Width
        TableLines.Columns.Add("Index", GetType(System.Int32))
        TableLines.Columns.Add("LineWidth", GetType(System.Double))
        ' Four widths, 1 to 4, stored as Double in the LineWidth column.
        For IndexSeries = 0 To 3
            rowLine = TableLines.NewRow
            rowLine("Index") = IndexSeries
            TableLines.Rows.Add(rowLine)
        Next
        TableLines.Rows(0)("LineWidth") = 1
        TableLines.Rows(1)("LineWidth") = 2
        TableLines.Rows(2)("LineWidth") = 3
        TableLines.Rows(3)("LineWidth") = 4

        'Assign the new table to the combobox
        DataTableColor = TableColor.Copy
        ' DrawItem reads DataTableColor, the same table bound here, so the drawn swatch and the
        ' bound item always share a row.
        ColorSelectCmb.DataSource = DataTableColor
        ' With this ValueMember, SelectedValue is the Color itself, which
        ' SeriesList_SelectedIndexChanged sets and ColorSelectCmb_SelectedIndexChanged reads back.
        ColorSelectCmb.ValueMember = "Color"

        DataTableMarker = TableMarker.Copy
        MarkerSelectCmb.DataSource = DataTableMarker
        ' SelectedValue of this combo is the IndexVbMarker number, not the marker name.
        MarkerSelectCmb.ValueMember = "IndexVbMarker"

        DataTableLines = TableLines.Copy
        LineSelectCmb.DataSource = DataTableLines
        LineSelectCmb.ValueMember = "LineWidth"


        'Fill the GUI controls
        xAxisNameTxt.Text = ChartXAxisPropChangeable.Name
        XAxisMinTxt.Text = ChartXAxisPropChangeable.Minimum
        XAxisMaxTxt.Text = ChartXAxisPropChangeable.Maximum
        XAxisIntTxt.Text = ChartXAxisPropChangeable.IncMax
        xAxisFormatTypeCmb.SelectedItem = ChartXAxisPropChangeable.FormatType
        xAxisFormatNumCmb.SelectedItem = ChartXAxisPropChangeable.FormatNum  'num is int so it is not iden reference
        ' Exactly one of the two radio buttons is checked from LogScale.
        If ChartXAxisPropChangeable.LogScale Then
            xAxisLogRad.Checked = True
        Else
            xAxisLinearRad.Checked = True
        End If
        xAxisGridlinesCheck.Checked = ChartXAxisPropChangeable.MajorGridEnabled
        XAxisFontSize.Text = ChartXAxisPropChangeable.Font.Size


        yAxisNameTxt.Text = ChartYAxisPropChangeable.Name
        yAxisMinTxt.Text = ChartYAxisPropChangeable.Minimum
        yAxisMaxTxt.Text = ChartYAxisPropChangeable.Maximum
        yAxisIntTxt.Text = ChartYAxisPropChangeable.IncMax
        yAxisFormatTypeCmb.SelectedItem = ChartYAxisPropChangeable.FormatType
        yAxisFormatNumCmb.SelectedItem = ChartYAxisPropChangeable.FormatNum
        If ChartYAxisPropChangeable.LogScale Then
            yAxisLogRad.Checked = True
        Else
            yAxisLinearRad.Checked = True
        End If
        YAxisGridlinesCheck.Checked = ChartYAxisPropChangeable.MajorGridEnabled
        YAxisFontSize.Text = ChartYAxisPropChangeable.Font.Size

        'Fill the list of series
        SeriesList.DataSource = ChartSeriesFeatureChangeable
        SeriesList.DisplayMember = "Name"
        SeriesList.SelectedIndex = 2

    End Sub
#End Region

#Region "Charts features section"
    ''' <summary>
    ''' Each item is a black-outlined swatch as tall as the row, at the left, followed by the
    ''' colour's name; e.Index picks the row in DataTableColor.
    ''' </summary>
    Private Sub ColorSelectCmb_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ColorSelectCmb.DrawItem
        Dim rect As Rectangle
        Dim actualColor As Color

        e.DrawBackground()

        ' With Bounds.Top 20 and Height 16 the swatch is the rectangle at (2, 22) sized 16 by 12.
        rect = New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)
        e.Graphics.DrawRectangle(Pens.Black, rect)
        ' Using disposes the brush after the fill.
        Using swatchBrush As New SolidBrush(CType(DataTableColor.Rows(e.Index)("Color"), Color))
            e.Graphics.FillRectangle(swatchBrush, rect)
        End Using
        actualColor = CType(DataTableColor.Rows(e.Index)("Color"), Color)
        ' The name starts 4 pixels right of the swatch, at Bounds.X + 16 + 4 for a row 16 high.
        e.Graphics.DrawString(actualColor.Name, ColorSelectCmb.Font, Brushes.Black, New RectangleF(e.Bounds.X + rect.Width + 4, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))

        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Draws the outline of each marker shape with black lines in a small box at the left, then the
    ''' marker's name from DataTableMarker.
    ''' </summary>
    Private Sub SimbolSelectCmb_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles MarkerSelectCmb.DrawItem
        e.DrawBackground()
        e.DrawFocusRectangle()

        Dim x1, x2, y1, y2 As Double

        ' With Bounds.X 0 and Height 16, x1 = 4 and x2 = 14, scaled to 3.6 and 12.6, so xm = 8.1;
        ' converting to Point rounds them to 4, 13 and 8.
        x1 = e.Bounds.X + 4
        x2 = e.Bounds.X + e.Bounds.Height - 2
        x1 *= 0.9
        x2 *= 0.9

        Dim xm As Double = (x2 + x1) / 2

        y1 *= 0.9
        y2 *= 0.9
        ' With Bounds.Top 20 and Bottom 36, y1 = 22, y2 = 34 and ym = 28, the vertical centre used
        ' by the Star and Diamond shapes.
        y1 = e.Bounds.Top + 2
        y2 = e.Bounds.Bottom - 2
        Dim ym As Double = (y1 + y2) / 2

        ' Case 0 draws no shape, so only the name appears.
        Select Case e.Index
            Case 0  'None
            Case 1  'Cross
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, y1), New Point(x2, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x2, y1), New Point(x1, y2))
            Case 2  'Square
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, y1), New Point(x2, y1))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x2, y1), New Point(x2, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x2, y2), New Point(x1, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, y2), New Point(x1, y1))
            Case 3  'Circle
                Dim circle As Rectangle
                circle = New Rectangle(CSng(x1), CSng(y1), (x2 + x1) / 2, (x2 + x1) / 2)
                e.Graphics.DrawEllipse(New Pen(Color.Black), circle)
            Case 4  'Triangle
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, y2), New Point(x2, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(xm, y1), New Point(x1, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(xm, y1), New Point(x2, y2))
            Case 5  'Star 6
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, ym), New Point(x2, ym))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(xm, y1), New Point(xm, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, y1), New Point(x2, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, y2), New Point(x2, y1))
            Case 6  'Diamond
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x1, ym), New Point(xm, y1))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(xm, y1), New Point(x2, ym))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(x2, ym), New Point(xm, y2))
                e.Graphics.DrawLine(New Pen(Color.Black), New Point(xm, y2), New Point(x1, ym))
        End Select

        ' The name is placed 4 pixels right of the shape's right edge x2, at its top y1.
        e.Graphics.DrawString(DataTableMarker.Rows(e.Index)("Marker").ToString, ColorSelectCmb.Font, Brushes.Black, New RectangleF(x2 + 4, y1, e.Bounds.Width * 0.9, e.Bounds.Height * 0.9))
    End Sub

    ''' <summary>
    ''' Draws one horizontal line across the item at mid-height, from 8 pixels inside the left edge
    ''' to 8 inside the right, with the row's width as pen width.
    ''' </summary>
    Private Sub LineSelectCmb_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles LineSelectCmb.DrawItem
        Dim ym As Double
        Dim rect As Rectangle

        e.DrawBackground()
        e.DrawFocusRectangle()

        ' With Bounds.Top 20 and Bottom 36 the line runs at y = 28.
        ym = (e.Bounds.Top + e.Bounds.Bottom) / 2
        rect = New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height)
        e.Graphics.DrawLine(New Pen(Color.Black, CInt(DataTableLines.Rows(e.Index)("LineWidth"))), New Point(e.Bounds.X + 8, ym), New Point(e.Bounds.Right - 8, ym))
    End Sub

    ''' <summary>
    ''' Loads the chosen series' width, marker and colour into the combos by value; each time a
    ''' combo's selection moves, its own handler writes that value back to the same row, so the row
    ''' keeps the value it already had.
    ''' </summary>
    Private Sub SeriesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeriesList.SelectedIndexChanged
        'Displays the actual configuration of the chart
        ' The line widths are Doubles; an Integer width matches none of them under Mono, which leaves
        ' no selection and makes the owner-drawn combo throw.
        LineSelectCmb.SelectedValue = CDbl(ChartSeriesFeatureChangeable.Rows(SeriesList.SelectedIndex)("Width"))
        ' The stored Marker must equal one of the IndexVbMarker numbers and the Color one of the
        ' sixteen colours for the combo to find it.
        MarkerSelectCmb.SelectedValue = ChartSeriesFeatureChangeable.Rows(SeriesList.SelectedIndex)("Marker")
        ColorSelectCmb.SelectedValue = ChartSeriesFeatureChangeable.Rows(SeriesList.SelectedIndex)("Color")
    End Sub

    ''' <summary>
    ''' Copies every axis control into the two Changeable property sets through implicit
    ''' conversions, so the numeric boxes must hold numbers; Apply and OK check FlagControlsOk
    ''' before calling it.
    ''' </summary>
    Private Sub SaveAxisModifies()
        'Updates the values on the x Axis 
        If xAxisLogRad.Checked And CDbl(XAxisMinTxt.Text) <= 1 Then
            XAxisMinTxt.Text = 1
        End If

        If yAxisLogRad.Checked And CDbl(yAxisMinTxt.Text) <= 1 Then
            yAxisMinTxt.Text = 1
        End If


        ChartXAxisPropChangeable.Name = xAxisNameTxt.Text
        ChartXAxisPropChangeable.Minimum = XAxisMinTxt.Text
        ChartXAxisPropChangeable.Maximum = XAxisMaxTxt.Text
        ChartXAxisPropChangeable.IncMax = XAxisIntTxt.Text
        ' With an array as DataSource, SelectedValue is the chosen item itself, "F" or "E".
        ChartXAxisPropChangeable.FormatType = xAxisFormatTypeCmb.SelectedValue
        ChartXAxisPropChangeable.FormatNum = xAxisFormatNumCmb.SelectedValue
        If xAxisLogRad.Checked Then
            ChartXAxisPropChangeable.LogScale = True
        Else
            ChartXAxisPropChangeable.LogScale = False
        End If
        ChartXAxisPropChangeable.MajorGridEnabled = xAxisGridlinesCheck.Checked
        ' A new Font is built from the old font's name and the typed size, since only the size is
        ' editable here.
        ChartXAxisPropChangeable.Font = New Font(ChartXAxisPropChangeable.Font.Name, CSng(XAxisFontSize.Text))

        'Updates the values on the y Axis 
        ChartYAxisPropChangeable.Name = yAxisNameTxt.Text
        ChartYAxisPropChangeable.Minimum = yAxisMinTxt.Text
        ChartYAxisPropChangeable.Maximum = yAxisMaxTxt.Text
        ChartYAxisPropChangeable.IncMax = yAxisIntTxt.Text
        ChartYAxisPropChangeable.FormatType = yAxisFormatTypeCmb.SelectedValue
        ChartYAxisPropChangeable.FormatNum = yAxisFormatNumCmb.SelectedValue
        If yAxisLogRad.Checked Then
            ChartYAxisPropChangeable.LogScale = True
        Else
            ChartYAxisPropChangeable.LogScale = False
        End If
        ChartYAxisPropChangeable.MajorGridEnabled = YAxisGridlinesCheck.Checked
        ' The Y font is rebuilt the same way from YAxisFontSize.
        ChartYAxisPropChangeable.Font = New Font(ChartYAxisPropChangeable.Font.Name, CSng(YAxisFontSize.Text))
    End Sub

    ''' <summary>
    ''' Without an earlier Apply the chart was never changed, so closing is enough; after Apply the
    ''' Original values are stored on the chart again and redrawn.
    ''' </summary>
    Private Sub CancelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        If FlagApplyPusched = True Then
            'Restore chart original feature
            CalligFormIstance.XAxisProperties = ChartXAxisPropOriginal
            CalligFormIstance.YAxisProperties = ChartYAxisPropOriginal
            ' The chart receives its own copy, so it does not share a table object with
            ' ChartSeriesFeatureOriginal.
            CalligFormIstance.SeriesFeature = ChartSeriesFeatureOriginal.Copy
            CalligFormIstance.SetAxisFeatures(ChartXAxisPropOriginal, ChartYAxisPropOriginal)    'Sets the original chart feature
            CalligFormIstance.SetSeriesFeatures(ChartSeriesFeatureOriginal)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the axis boxes, stores the Changeable values on the chart, redraws it and closes.
    ''' </summary>
    Private Sub OkBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBut.Click
        ' A box has refused its value (its message has been shown): nothing is taken.
        If Not FlagControlsOk Then Exit Sub
        ' Enter (OK is the accept button) and Alt+O click without leaving the box being typed in,
        ' so focus moves here first and that box's Leave check runs.
        OkBut.Focus()
        If Not FlagControlsOk Then Exit Sub
        'Updates the values on the x Axis 
        SaveAxisModifies()

        'Update formCalling data
        CalligFormIstance.XAxisProperties = ChartXAxisPropChangeable
        CalligFormIstance.YAxisProperties = ChartYAxisPropChangeable
        ' The chart keeps a copy, separate from the table this form goes on editing until it
        ' closes.
        CalligFormIstance.SeriesFeature = ChartSeriesFeatureChangeable.Copy

        'Set the parameters of the chart
        CalligFormIstance.SetAxisFeatures(ChartXAxisPropChangeable, ChartYAxisPropChangeable)    'Sets the new chart feature
        CalligFormIstance.SetSeriesFeatures(ChartSeriesFeatureChangeable)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same checks as OK, including moving focus to trigger the pending Leave check, then
    ''' redraws the chart; unlike OK it assigns neither XAxisProperties, YAxisProperties nor
    ''' SeriesFeature, and the form stays open.
    ''' </summary>
    Private Sub ApplyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBut.Click
        If Not FlagControlsOk Then Exit Sub
        ApplyBut.Focus()
        If Not FlagControlsOk Then Exit Sub
        ' Set before saving so that a later Cancel restores the Original values even after several
        ' Applies.
        FlagApplyPusched = True

        'Updates the values on the x Axis 
        SaveAxisModifies()

        CalligFormIstance.SetAxisFeatures(ChartXAxisPropChangeable, ChartYAxisPropChangeable)
        CalligFormIstance.SetSeriesFeatures(ChartSeriesFeatureChangeable)
    End Sub

    ''' <summary>
    ''' Writes the picked width into the selected series row as CInt, so 2.0 is stored as 2; any
    ''' exception, such as from a series index of -1 when nothing is selected, is swallowed and the
    ''' row stays unchanged.
    ''' </summary>
    Private Sub LineSelectCmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineSelectCmb.SelectedIndexChanged
        Try
            Dim SeriesSelected As Integer
            SeriesSelected = SeriesList.SelectedIndex
            ChartSeriesFeatureChangeable.Rows(SeriesSelected)("Width") = CInt(LineSelectCmb.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the IndexVbMarker number of the picked marker, for example 2 for Circle, in the
    ''' selected row.
    ''' </summary>
    Private Sub MarkerSelectCmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkerSelectCmb.SelectedIndexChanged
        Try
            Dim SeriesSelected As Integer
            SeriesSelected = SeriesList.SelectedIndex
            ChartSeriesFeatureChangeable.Rows(SeriesSelected)("Marker") = CInt(MarkerSelectCmb.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the picked Color in the selected row; failures are swallowed like those of the width
    ''' handler.
    ''' </summary>
    Private Sub ColorSelectCmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorSelectCmb.SelectedIndexChanged
        Try
            Dim SeriesSelected As Integer
            SeriesSelected = SeriesList.SelectedIndex
            ChartSeriesFeatureChangeable.Rows(SeriesSelected)("Color") = CType(ColorSelectCmb.SelectedValue, Color)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Boxcheck"
    ''' <summary>
    ''' Each Leave handler runs the checks for its own box, and whichever check runs last decides
    ''' FlagControlsOk for Apply and OK.
    ''' </summary>
    Private Sub XAxisMinTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles XAxisMinTxt.Leave
        CheckTextBox(XAxisMinTxt)
    End Sub

    Private Sub XAxisMaxTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles XAxisMaxTxt.Leave
        CheckTextBox(XAxisMaxTxt)
    End Sub

    ''' <summary>
    ''' CheckTextBox runs first and resets the flag to True; CheckTextBoxNegative may then clear it
    ''' again, so a non-positive interval still blocks Apply and OK.
    ''' </summary>
    Private Sub XAxisIntTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles XAxisIntTxt.Leave
        CheckTextBox(XAxisIntTxt)
        CheckTextBoxNegative(XAxisIntTxt)
    End Sub

    Private Sub yAxisMinTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yAxisMinTxt.Leave
        CheckTextBox(yAxisMinTxt)
    End Sub

    Private Sub yAxisMaxTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yAxisMaxTxt.Leave
        CheckTextBox(yAxisMaxTxt)
    End Sub

    Private Sub yAxisIntTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yAxisIntTxt.Leave
        CheckTextBox(yAxisIntTxt)
        CheckTextBoxNegative(yAxisIntTxt)
    End Sub


    ''' <summary>
    ''' Font sizes are tested as Single, the type the Font constructor in SaveAxisModifies receives.
    ''' </summary>
    Private Sub XAxisFontSize_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XAxisFontSize.Leave
        CheckTextBoxSingle(XAxisFontSize)
    End Sub

    Private Sub YAxisFontSize_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YAxisFontSize.Leave
        CheckTextBoxSingle(YAxisFontSize)
    End Sub

    ''' <summary>
    ''' Performs the implicit String-to-Double conversion only as a test: non-numeric text raises
    ''' InvalidCastException, shows a message, returns focus to the box and clears the flag. The
    ''' flag is reset to True first, so a valid entry in the next box checked clears an earlier
    ''' failure.
    ''' </summary>
    Private Sub CheckTextBox(ByVal ActualControl As TextBox)
        FlagControlsOk = True
        Try
            Dim textInsert As Double = ActualControl.Text
        Catch ex As InvalidCastException
            MsgBox("Please insert a numerical value")
            ActualControl.Focus()
            FlagControlsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Same test as CheckTextBox but for Single, so a size like 12.5 passes and text like abc is
    ''' refused.
    ''' </summary>
    Private Sub CheckTextBoxSingle(ByVal ActualControl As TextBox)
        FlagControlsOk = True
        Try
            Dim textInsert As Single = ActualControl.Text
        Catch ex As InvalidCastException
            MsgBox("Please insert a numerical value")
            ActualControl.Focus()
            FlagControlsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Never sets the flag to True; text that cannot convert returns quietly because CheckTextBox
    ''' has already reported it, and zero or negative intervals are refused: 0 and -2 fail, 0.5
    ''' passes.
    ''' </summary>
    Private Sub CheckTextBoxNegative(ByVal ActualControl As TextBox)
        Dim textInsert As Double
        Try
            textInsert = ActualControl.Text
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If textInsert <= 0 Then
            MsgBox("The tick interval must be greater than 0")
            ActualControl.Focus()
            FlagControlsOk = False
        End If
    End Sub
#End Region

End Class
