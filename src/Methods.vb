''' <summary>
''' Helpers shared by the forms, and the enumerations that name the cycle and refrigerant codes.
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

    ''' <summary>
    ''' Draws Window into Picture as it stands on the screen, in front, its client area at Offset from
    ''' the picture's corner (what DrawToBitmap gives on Windows; under Mono, DrawToBitmap paints only
    ''' the window's background).
    ''' </summary>
    Public Sub DrawFromScreen(ByVal Window As Form, ByVal Picture As Bitmap, ByVal Offset As Point)
        Window.BringToFront()
        Window.Refresh()
        Application.DoEvents()
        Using FromScreen As Graphics = Graphics.FromImage(Picture)
            FromScreen.CopyFromScreen(Window.PointToScreen(New Point(-Offset.X, -Offset.Y)), Point.Empty, Window.Bounds.Size)
        End Using
    End Sub

    ''' <summary>
    ''' Lays out a printed page in points, scaled from hundredths of an inch: Mono's printer graphics
    ''' draw text in points whatever the page unit, and text and lines now meet. Mono keeps the
    ''' transform from page to page, so it is reset before each page is scaled.
    ''' </summary>
    Public Sub SetPrinterPageInHundredths(ByVal Page As Graphics)
        Page.PageUnit = GraphicsUnit.Point
        Page.ResetTransform()
        Page.ScaleTransform(0.72F, 0.72F)
    End Sub

End Module
