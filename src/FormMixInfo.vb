''' <summary>
''' Shows one fluid mixture's name, its critical temperature, pressure and density, and a grid of
''' its composition. TBPerSummary and MixtureFeature must be set before the form loads, because the
''' Load handler reads both. On load, BordConditions.Unit picks a row of DataTableUnits for the unit
''' labels and decides which values are converted. The labels are filled with rounded values, and
''' the grid is bound to a copy of the table, made unsortable and sized to its rows. The OK button
''' only closes the form.
''' </summary>
Public Class FormMixInfo
    ''' <summary>
    ''' The grid is bound to a Copy of this table, so edits made in the grid do not reach it.
    ''' </summary>
    Friend TBPerSummary As DataTable
    Friend MixtureFeature As FluidFeatureSTR

    Private Sub FormMixInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------------------------------------------------
        '   Begin procedure FormMixInfo_Load
        ' Purpose: set the initial values in the form 
        '------------------------------------------------------------------------------------------------------------------
        Dim Tc, Pc, Dc As Double
        Dim UnitDensVis As String
        Dim UnitTemp As String
        Dim UnitPress As String

        Tc = MixtureFeature.tc
        Pc = MixtureFeature.pc
        ' The density shown is dc times wm. For example, dc 5 and wm 20 give 100 before any unit
        ' conversion.
        Dc = MixtureFeature.dc * MixtureFeature.wm

        ' Rows 0, 1 and 2 of DataTableUnits hold the labels for the three named systems. Any other
        ' Unit string falls back to row 0 and converts nothing.
        Select Case BordConditions.Unit
            Case "SI with K"
                UnitPress = DataTableUnits.Rows(0).Item("Pressure").ToString
                UnitTemp = DataTableUnits.Rows(0).Item("Temperature").ToString
                UnitDensVis = DataTableUnits.Rows(0).Item("Density").ToString

            Case "SI with °C"
                UnitPress = DataTableUnits.Rows(1).Item("Pressure").ToString
                UnitTemp = DataTableUnits.Rows(1).Item("Temperature").ToString
                UnitDensVis = DataTableUnits.Rows(1).Item("Density").ToString

                ' Only temperature changes here, while pressure and density keep their stored
                ' values.
                Tc = ConvertUnit.TKtoTC(Tc)


            Case "I-P Inch-Pund"
                UnitPress = DataTableUnits.Rows(2).Item("Pressure").ToString
                UnitTemp = DataTableUnits.Rows(2).Item("Temperature").ToString
                UnitDensVis = DataTableUnits.Rows(2).Item("Density").ToString

                Pc = ConvertUnit.KPAtoPSI(Pc)
                Tc = ConvertUnit.TKtoTE(Tc)
                Dc = ConvertUnit.DSItoDE(Dc)
            Case Else

                UnitPress = DataTableUnits.Rows(0).Item("Pressure").ToString
                UnitTemp = DataTableUnits.Rows(0).Item("Temperature").ToString
                UnitDensVis = DataTableUnits.Rows(0).Item("Density").ToString


        End Select

        Me.lblFluid.Text = MixtureFeature.fluid

        ' Rounds to two decimals, so 190.5649 shows as 190.56, followed by a space and the unit
        ' label.
        Me.lblCritTemp.Text = Math.Round(Tc, 2).ToString + " " + UnitTemp
        Me.lblCritPress.Text = Math.Round(Pc, 2).ToString + " " + UnitPress
        Me.lblCritDens.Text = Math.Round(Dc, 2).ToString + " " + UnitDensVis


        GridComposition.DataSource = TBPerSummary.Copy
        'deactivate the sorting
        For I As Integer = 0 To Me.GridComposition.Columns.Count - 1
            ' Without sorting, rows stay in the table's own order.
            Me.GridComposition.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next I
        'adjust the heigth of grid
        Me.GridComposition.Height = Me.GridComposition.RowTemplate.Height * (Me.GridComposition.Rows.Count + 1)

        '------------------------------------------------------------------------------------------------------------------
        '   End procedure FormMixInfo_Load
        '------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Closing is all this button does, and no values are handed back.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        '------------------------------------------------------------------------------------------------------------------
        ' Purpose: close the FormMixInfo
        '------------------------------------------------------------------------------------------------------------------
        Me.Close()
        '------------------------------------------------------------------------------------------------------------------
        ' End procedure cmdOk_Click
        '------------------------------------------------------------------------------------------------------------------
    End Sub

End Class
