''' <summary>
''' Helpers shared by the input forms, and the enumerations that name the cycle and refrigerant codes.
''' </summary>
Public Module Methods

    ''' <summary>Refrigerant kinds as BordConditionFormInputClass.TypeRefrigerant stores them.</summary>
    Public Enum RefrigerantTypeValues
        Pure = 0
        predefinedmixture = 1
        zeotropicmixture = 2
    End Enum

    ''' <summary>Cycle types as BordConditionFormInputClass.CycleType stores them.</summary>
    Public Enum CYCLES
        single_stage = 0
        two_stage_flash_tank_ = 1
        two_stage_with_subcooler = 2
        cascade_cycles = 3
    End Enum

    ''' <summary>
    ''' Absolute zero in the unit system named by Unit (a BordConditionClass.Unit label); UnitLabel
    ''' receives that system's temperature label from the unit table.
    ''' </summary>
    Public Function CalculateTheAbsoluteZeroTemp(ByVal Unit As String, ByRef UnitLabel As String) As Double
        Dim UnitRow As Integer
        Dim TZero As Double
        Select Case Unit
            Case "SI with °C"
                UnitRow = 1
                TZero = TKtoTC(0)
            Case "I-P Inch-Pund"
                UnitRow = 2
                TZero = TKtoTE(0)
            Case Else
                UnitRow = 0
                TZero = 0
        End Select
        UnitLabel = CStr(DataTableUnits.Rows(UnitRow).Item("Temperature"))
        Return TZero
    End Function

End Module
