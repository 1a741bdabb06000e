' Fills the reference output boxes with unit-dependent values, keeps each smooth/enhanced radio
' pair mutually exclusive, and recomputes heat-exchanger areas whenever a geometry box changes.
' Every geometry TextChanged handler calls AreaCalculation with the side name "Condenser" or
' "Evaporator". AreaCalculation computes the internal tube area and then asks ExternalArea for the
' heat-transfer-fluid side area. Both area methods read the shared FlagPrimoGiro flag and yield
' zero while it is set. Each result is passed to UpdateUnitsValue and then written to its box with
' FormatAreaDisp.
Imports System.Math
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    '................................................................
    '............Function that manages round off................
    Private Function Round(ByVal ToRound As Double) As Double

        ' Precision shrinks as magnitude grows: below 10 keeps three decimals (3.14159 becomes
        ' 3.142), from 10 to below 1000 keeps two (123.456 becomes 123.46), and 1000 or more keeps
        ' one. Negative inputs always take the first branch. Math.Round's default midpoint rule
        ' rounds halves to the even digit.
        If ToRound < 10 Then Return Math.Round(ToRound, 3)
        If ToRound < 1000 Then Return Math.Round(ToRound, 2)

        Return Math.Round(ToRound, 1)

    End Function

    ''' <summary>
    ''' Each box is read from the DataSetUnit table row indexed by BordConditions.UnitInteger, in
    ''' the column whose name equals the box's Name. Renaming a box in the designer therefore needs
    ''' a matching column rename, or the lookup fails.
    ''' </summary>
    Friend Sub SetReferenceOutput()
        'Setto le resistenze termiche e i coefficienti d'attrito per il Reference
        Dim UnitInteger As Integer = BordConditions.UnitInteger

        CondMassFluxTXT.Text = String.Format(FormatMassFluxDisp, DataSetUnit.Tables("MassFlux").Rows(UnitInteger).Item(CondMassFluxTXT.Name))
        EvapMassFluxTXT.Text = String.Format(FormatMassFluxDisp, DataSetUnit.Tables("MassFlux").Rows(UnitInteger).Item(EvapMassFluxTXT.Name))

        RefThermalResistanceCondTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger).Item(RefThermalResistanceCondTXT.Name))
        HTFThermalResistanceCondTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger).Item(HTFThermalResistanceCondTXT.Name))
        RefThermalResistanceEvapTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger).Item(RefThermalResistanceEvapTXT.Name))
        HTFThermalResistanceEvapTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger).Item(HTFThermalResistanceEvapTXT.Name))

        ' Both friction values use the FrictionParameter table and FormatFricFactDisp, parallel to
        ' the thermal resistances above.
        FrictionFactorCondTXT.Text = String.Format(FormatFricFactDisp, DataSetUnit.Tables("FrictionParameter").Rows(UnitInteger).Item(FrictionFactorCondTXT.Name))
        FrictionFactorEvapTXT.Text = String.Format(FormatFricFactDisp, DataSetUnit.Tables("FrictionParameter").Rows(UnitInteger).Item(FrictionFactorEvapTXT.Name))

    End Sub

#Region "codice uso generale"

    ''' <summary>
    ''' Each handler sets its partner to the opposite state. The partner's handler then writes back
    ''' the value the sender already holds. Setting Checked to its current value raises no
    ''' CheckedChanged, so the chain stops after one round trip.
    ''' </summary>
    Private Sub SmoothCondRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmoothCondRad.CheckedChanged
        If SmoothCondRad.Checked Then EnhancedCondRad.Checked = False Else EnhancedCondRad.Checked = True
    End Sub
    Private Sub EnhancedCondRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnhancedCondRad.CheckedChanged
        If EnhancedCondRad.Checked Then SmoothCondRad.Checked = False Else SmoothCondRad.Checked = True
    End Sub
    Private Sub SmoothEvapRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmoothEvapRad.CheckedChanged
        If SmoothEvapRad.Checked Then EnhancedEvapRad.Checked = False Else EnhancedEvapRad.Checked = True
    End Sub
    Private Sub EnhancedEvapRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnhancedEvapRad.CheckedChanged
        If EnhancedEvapRad.Checked Then SmoothEvapRad.Checked = False Else SmoothEvapRad.Checked = True
    End Sub

#End Region

#Region "aree, diametri e condizioni iniziali (di primo tentativo"

    ''' <summary>
    ''' Any condenser geometry box, including the area ratio box, triggers a full recomputation of
    ''' both condenser areas.
    ''' </summary>
    Private Sub txtCondDiaRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCondDiaRef.TextChanged
        AreaCalculation("Condenser")
    End Sub
    Private Sub txtTubeLengthCondRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTubeLengthCondRef.TextChanged
        AreaCalculation("Condenser")
    End Sub
    Private Sub txtCircuitTubesNumberCondRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCircuitTubesNumberCondRef.TextChanged
        AreaCalculation("Condenser")
    End Sub
    Private Sub txtNumOfCircCondRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumOfCircCondRef.TextChanged
        AreaCalculation("Condenser")
    End Sub
    Private Sub txtCondHTFAreaRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCondHTFAreaRatioRef.TextChanged
        AreaCalculation("Condenser")
    End Sub

    ''' <summary>
    ''' The evaporator boxes mirror the condenser ones and pass "Evaporator" instead.
    ''' </summary>
    Private Sub txtEvapDiaRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEvapDiaRef.TextChanged
        AreaCalculation("Evaporator")
    End Sub
    Private Sub txtTubeLengthEvapRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTubeLengthEvapRef.TextChanged
        AreaCalculation("Evaporator")
    End Sub
    Private Sub txtCircuitTubesNumberEvapRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCircuitTubesNumberEvapRef.TextChanged
        AreaCalculation("Evaporator")
    End Sub
    Private Sub txtNumOfCircEvapRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumOfCircEvapRef.TextChanged
        AreaCalculation("Evaporator")
    End Sub
    Private Sub txtEvapHTFAreaRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEvapHTFAreaRatioRef.TextChanged
        AreaCalculation("Evaporator")
    End Sub


    ''' <summary>
    ''' Area(0) holds the internal tube area and Area(1) the external area derived from it.
    ''' </summary>
    Private Sub AreaCalculation(ByVal FlagEvapCond As String)
        '*********************************************************************************
        '*********************** Calcola le aree in base ai diametri *********************
        '*********************************************************************************
        Dim Area(1) As Double
        Dim CondDia As Double
        Dim EvapDia As Double

        ' While FlagPrimoGiro is set, no box is parsed and both areas are stored and shown as
        ' zero.
        If Not FlagPrimoGiro Then
            Try
                'L'if è inserito per evitare problemi dovuti al fatto che se si stampa un valore in US, poi al ricalcolo l'output è in unità SI,
                'e quest'ultimo variabile che potrebbe causare problemi
                If BordConditions.UnitInteger = 2 Then
                    ' With unit index 2, both diameters go through ConvertUnit.LintoLft before
                    ' use. Any other index uses the text unchanged, even though only one side's
                    ' diameter is needed.
                    CondDia = ConvertUnit.LintoLft(txtCondDiaRef.Text)
                    EvapDia = ConvertUnit.LintoLft(txtEvapDiaRef.Text)
                Else
                    ' The Double takes the text through implicit conversion. A blank or
                    ' non-numeric box raises InvalidCastException, which is caught below and
                    ' zeroes the area.
                    CondDia = txtCondDiaRef.Text
                    EvapDia = txtEvapDiaRef.Text
                End If

                Select Case FlagEvapCond
                    Case "Evaporator" 'Evaporatore "freddo"
                        ' The area is the lateral surface of all tubes. For example, diameter
                        ' 0.01, length 2, 4 tubes per circuit and 3 circuits gives Pi*0.01*2*4*3,
                        ' about 0.754.
                        Area(0) = Pi * EvapDia * txtTubeLengthEvapRef.Text * txtCircuitTubesNumberEvapRef.Text * txtNumOfCircEvapRef.Text
                    Case "Condenser" 'Il condensatore
                        Area(0) = Pi * CondDia * txtTubeLengthCondRef.Text * txtCircuitTubesNumberCondRef.Text * txtNumOfCircCondRef.Text
                End Select
            Catch ex As InvalidCastException
                ' Only conversion failures are caught; any other exception leaves the method.
                Area(0) = 0
            End Try
        Else
            Area(0) = 0
        End If

        ' The external area is always derived from Area(0), so a zero internal area gives a zero
        ' external area.
        Area(1) = ExternalArea(FlagEvapCond, Area(0))
        ' A side name other than the two cases updates nothing.
        Select Case FlagEvapCond
            Case "Evaporator" 'Evaporatore "freddo"
                ' Each value is handed to UpdateUnitsValue under the box's name and the "Area"
                ' quantity before the box text is replaced.
                UpdateUnitsValue(EvapAreaTXTRef.Name, "Area", Area(0), -1)
                EvapAreaTXTRef.Text = String.Format(FormatAreaDisp, Area(0))
                UpdateUnitsValue(HTFEvapAreaTXTRef.Name, "Area", Area(1), -1)
                HTFEvapAreaTXTRef.Text = String.Format(FormatAreaDisp, Area(1))
            Case "Condenser" 'Il condensatore
                UpdateUnitsValue(CondAreaTXTRef.Name, "Area", Area(0), -1)
                CondAreaTXTRef.Text = String.Format(FormatAreaDisp, Area(0))
                UpdateUnitsValue(HTFCondAreaTXTRef.Name, "Area", Area(1), -1)
                HTFCondAreaTXTRef.Text = String.Format(FormatAreaDisp, Area(1))
        End Select

    End Sub
    ''' <summary>
    ''' Multiplies the internal area by the side's area ratio box. For example, 0.754 with a ratio
    ''' of 10 gives 7.54. It returns zero while FlagPrimoGiro is set or when the ratio text cannot
    ''' be converted. An unmatched side name reaches the end of the function, which yields the
    ''' Double default of zero.
    ''' </summary>
    Private Function ExternalArea(ByVal FlagEvapCond As String, ByVal InternalArea As Double) As Double
        '*********************************************************************************
        '******** Metodo che calcola l'area esterna del componente ***********************
        '*********************************************************************************
        If Not FlagPrimoGiro Then
            Try
                Select Case FlagEvapCond
                    Case "Evaporator" 'Evaporatore "freddo"
                        Return InternalArea * txtEvapHTFAreaRatioRef.Text
                    Case "Condenser"
                        Return InternalArea * txtCondHTFAreaRatioRef.Text
                End Select
            Catch ex As InvalidCastException
                Return 0
            End Try
        Else
            Return 0
        End If
    End Function
#End Region

End Class
