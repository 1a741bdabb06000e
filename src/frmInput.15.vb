Partial Public Class frmInput

    ''' <summary>
    ''' Builds CyclePointFromDllDS: three tables in unit order (SI with K, SI with °C, I-P), each with the
    ''' Double columns Temperature, Pressure, Density, Enthalpy and Entropy and one row per state point
    ''' (row i = point i + 1, density = 1 / v). CyclePointOutputDS holds the same tables with the points in
    ''' the order the cycle runs through them, for the T-s and P-h diagrams; its Point column gives the point
    ''' number. The reference heat-exchanger values come from RefDataOut and go to the unit tables that
    ''' SetReferenceOutput shows.
    ''' </summary>
    Private Sub BuildTableForOutput(ByVal tout As Double(), ByVal pout As Double(), ByVal vOut As Double(), ByVal hout As Double(), ByVal sout As Double(), ByVal RefDataOut As Double())
        Dim TableNames() As String = {"SI with K", "SI with °C", "I-P Inch-Pund"}
        Dim Columns() As String = {"Temperature", "Pressure", "Density", "Enthalpy", "Entropy"}
        Dim CycleOrder() As Integer

        ' Points (1-based) in the order the refrigerant passes them; the loop closes on its first point.
        Select Case BordConditionsLocalIstance.CycleType
            Case CYCLES.two_stage_flash_tank_
                CycleOrder = {2, 12, 13, 3, 4, 5, 6, 7, 8, 18, 19, 9, 10, 11, 1, 2}
            Case CYCLES.two_stage_with_subcooler
                CycleOrder = {2, 14, 12, 3, 4, 5, 6, 7, 8, 9, 10, 11, 1, 2}
            Case CYCLES.cascade_cycles
                CycleOrder = {2, 12, 14, 15, 16, 3, 4, 5, 6, 7, 8, 18, 19, 21, 22, 9, 10, 11, 1, 2}
            Case Else
                CycleOrder = {2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 1, 2}
        End Select

        CyclePointFromDllDS = New DataSet("CyclePointFromDll")
        CyclePointOutputDS = New DataSet("CyclePointOutput")
        For u As Integer = 0 To 2
            Dim Table As New DataTable(TableNames(u))
            For Each Name As String In Columns
                Table.Columns.Add(Name, GetType(Double))
            Next
            For i As Integer = 0 To tout.Length - 1
                Dim Density As Double = If(vOut(i) > 0, 1 / vOut(i), 0)
                Select Case u
                    Case 0
                        Table.Rows.Add(tout(i), pout(i), Density, hout(i), sout(i))
                    Case 1
                        Table.Rows.Add(ConvertUnit.TKtoTC(tout(i)), pout(i), Density, hout(i), sout(i))
                    Case Else
                        Table.Rows.Add(ConvertUnit.TKtoTE(tout(i)), ConvertUnit.KPAtoPSI(pout(i)), ConvertUnit.DSItoDE(Density),
                                       ConvertUnit.h_SI_to_h_E(hout(i)), ConvertUnit.s_SI_to_s_E(sout(i)))
                End Select
            Next
            CyclePointFromDllDS.Tables.Add(Table)

            Dim Ordered As DataTable = Table.Clone()
            Ordered.Columns.Add("Point", GetType(Integer))
            For Each PointNo As Integer In CycleOrder
                Dim Row As DataRow = Ordered.Rows.Add(Table.Rows(PointNo - 1).ItemArray)
                Row("Point") = PointNo
            Next
            CyclePointOutputDS.Tables.Add(Ordered)
        Next

        ' Reference heat-exchanger values, SI in RefDataOut.
        UpdateUnitsValue(EvapMassFluxTXT.Name, "MassFlux", RefDataOut(0), 0)
        UpdateUnitsValue(CondMassFluxTXT.Name, "MassFlux", RefDataOut(1), 0)
        UpdateUnitsValue(RefThermalResistanceEvapTXT.Name, "ThResistance", RefDataOut(2), 0)
        UpdateUnitsValue(HTFThermalResistanceEvapTXT.Name, "ThResistance", RefDataOut(3), 0)
        UpdateUnitsValue(RefThermalResistanceCondTXT.Name, "ThResistance", RefDataOut(4), 0)
        UpdateUnitsValue(HTFThermalResistanceCondTXT.Name, "ThResistance", RefDataOut(5), 0)
        UpdateUnitsValue(FrictionFactorEvapTXT.Name, "FrictionParameter", RefDataOut(6), 0)
        UpdateUnitsValue(FrictionFactorCondTXT.Name, "FrictionParameter", RefDataOut(9), 0)
    End Sub

End Class
