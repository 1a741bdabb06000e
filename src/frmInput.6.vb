' Keeps the input form's unit-dependent text boxes in step with the chosen unit system, switches
' between the condenser and gas-cooler frames, and opens the compressor-map dialog.
' SetUnitsStringFormat picks numeric format strings from BordConditions.Unit. BuildTheDSForUnits
' builds DataSetUnit with one table per kind of quantity, one column per text box keyed by the
' control's Name, and three zeroed rows. SetTextBoxes_Unit then reads row
' BordConditions.UnitInteger into the boxes and hands the pressure-drop and UA boxes to two
' helpers that pick a table from the option state. BuildTheDSForUnits formats with
' FormatNumOfCircDisp, FormatAreaRatio and FormatFricFactDisp, which SetUnitsStringFormat assigns.
#Region " IMPORTS "

Imports System.Windows.Forms
Imports System.Data.DataTable
Imports System.Math
Imports System.Drawing
Imports CYCLE_D_HX.GlobalModule
Imports CYCLE_D_HX.Methods
Imports Microsoft.Msdn.Support
Imports System.Drawing.Drawing2D
Imports System.Globalization.CultureInfo
#End Region


Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Set Units"

    ''' <summary>
    '''Sets the String format for the output of the variables
    ''' </summary>
    Friend Sub SetUnitsStringFormat()

        ' Two families of strings are set: the plain Format* fields are custom patterns without
        ' group separators, while the *Disp fields are composite strings using "N", which adds the
        ' culture's group separator; for 1234.5, "0.00" gives "1234.50" and "{0:N2}" gives
        ' "1,234.50" under a comma-grouping culture.
        Select Case BordConditions.Unit
            Case "SI with K"

                FormatLength = "0.00000"
                FormatArea = "0.00"
                FormatT = "0.00"
                FormatP = "0.00"
                FormatUA = "0.000"
                FormatLMTD = "0.00"
                FormatMassFlux = "0.0"
                FormatPower = "0.00"

                FormatLengthDisp = "{0:N5}"
                FormatAreaDisp = "{0:N2}"
                FormatTDisp = "{0:N2}"
                FormatPDisp = "{0:N3}"
                FormatUADisp = "{0:N3}"
                FormatLMTDDisp = "{0:N2}"
                FormatNumOfCircDisp = "{0:N1}"
                FormatPowerDisp = "{0:N2}"
                FormatMassFluxDisp = "{0:N1}"
                FormatThResDisp = "{0:N4}"

            ' Identical to the "SI with K" branch, so switching between the two SI variants
            ' changes no format.
            Case "SI with °C"

                FormatLength = "0.00000"
                FormatArea = "0.00"
                FormatT = "0.00"
                FormatP = "0.00"
                FormatUA = "0.000"
                FormatLMTD = "0.00"
                FormatMassFlux = "0.0"
                FormatPower = "0.00"

                FormatLengthDisp = "{0:N5}"
                FormatAreaDisp = "{0:N2}"
                FormatTDisp = "{0:N2}"
                FormatPDisp = "{0:N3}"
                FormatUADisp = "{0:N3}"
                FormatLMTDDisp = "{0:N2}"
                FormatNumOfCircDisp = "{0:N1}"
                FormatPowerDisp = "{0:N2}"
                FormatMassFluxDisp = "{0:N1}"
                FormatThResDisp = "{0:N4}"

            ' Differs from the SI branches only in FormatUA (one decimal), FormatPDisp (two
            ' decimals) and FormatPowerDisp (three decimals).
            Case "I-P Inch-Pund"
                FormatLength = "0.00000"
                FormatArea = "0.00"
                FormatT = "0.00"
                FormatP = "0.00"
                FormatUA = "0.0"
                FormatLMTD = "0.00"
                FormatMassFlux = "0.0"
                FormatPower = "0.00"

                FormatLengthDisp = "{0:N5}"
                FormatAreaDisp = "{0:N2}"
                FormatTDisp = "{0:N2}"
                FormatPDisp = "{0:N2}"
                FormatUADisp = "{0:N3}"
                FormatLMTDDisp = "{0:N2}"
                FormatNumOfCircDisp = "{0:N1}"
                FormatPowerDisp = "{0:N3}"
                FormatMassFluxDisp = "{0:N1}"
                FormatThResDisp = "{0:N4}"

            ' Any Unit string other than the three listed lands here.
            Case Else
                FormatLength = "0.00000"
                FormatArea = "0.00"
                FormatT = "0.00"
                FormatP = "0.00"
                FormatUA = "0.000"
                FormatMassFlux = "0.0"
                FormatPower = "0.00"

                FormatLengthDisp = "{0:N5}"
                FormatAreaDisp = "{0:N2}"
                FormatTDisp = "{0:N2}"
                FormatPDisp = "{0:N3}"
                FormatUADisp = "{0:N3}"
                FormatLMTDDisp = "{0:N2}"
                FormatNumOfCircDisp = "{0:N1}"
                FormatPowerDisp = "{0:N2}"

                FormatMassFluxDisp = "{0:N1}"
                FormatThResDisp = "{0:N4}"

        End Select

        ' Assigned after the Select, so these two hold for every unit system, including Case Else.
        FormatAreaRatio = "{0:N2}"
        FormatFricFactDisp = "{0:N3}"

    End Sub

    ''' <summary>
    '''Constructs the DataSet for the different units
    ''' </summary>
    Friend Sub BuildTheDSForUnits()
        ' Fill value written into every cell below.
        Dim Val As Double = 0.0
        Dim dtr As DataRow
        Dim dt As DataTable

        ' DataTableCollection.Add throws when a table of that name already exists, so this method
        ' can run only once per DataSetUnit; once it has run, Tables.Count is non-zero, which the
        ' two helper methods test before reading.
        DataSetUnit.Tables.Add("Length")
        DataSetUnit.Tables.Add("Length_1")
        DataSetUnit.Tables.Add("Area")
        DataSetUnit.Tables.Add("Temperature")
        DataSetUnit.Tables.Add("DTemperature")
        DataSetUnit.Tables.Add("Pressure")
        DataSetUnit.Tables.Add("UA")
        DataSetUnit.Tables.Add("MassFlux")
        DataSetUnit.Tables.Add("Power")
        DataSetUnit.Tables.Add("NumOF")
        DataSetUnit.Tables.Add("ThResistance")
        DataSetUnit.Tables.Add("FrictionParameter")

        ' Adds columns to the unit data set.
        DataSetUnit.Tables("Length_1").Columns.Add(txtCondDiaRef.Name, Type.GetType("System.Double"))
        ' Columns are named after each control's Name, so SetTextBoxes_Unit and the helpers find a
        ' box's value by the same key.
        DataSetUnit.Tables("Length_1").Columns.Add(txtEvapDiaRef.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("Length").Columns.Add(txtTubeLengthCondRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Length").Columns.Add(txtTubeLengthEvapRef.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("Area").Columns.Add(CondAreaTXTRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Area").Columns.Add(HTFCondAreaTXTRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Area").Columns.Add(EvapAreaTXTRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Area").Columns.Add(HTFEvapAreaTXTRef.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("NumOF").Columns.Add(txtCircuitTubesNumberCondRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("NumOF").Columns.Add(txtNumOfCircCondRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("NumOF").Columns.Add(txtCircuitTubesNumberEvapRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("NumOF").Columns.Add(txtNumOfCircEvapRef.Name, Type.GetType("System.Double"))

        ' txtCondHTFinRef and txtCondHTFoutRef also get columns in the Pressure table below, so
        ' each of them has a cell in both tables.
        DataSetUnit.Tables("Temperature").Columns.Add(txtCondHTFinRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Temperature").Columns.Add(txtCondHTFoutRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Temperature").Columns.Add(txtEvapHTFinRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Temperature").Columns.Add(txtEVAPHTFoutRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Temperature").Columns.Add(TxtExitTemperatureGasCooler.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("DTemperature").Columns.Add(txtCondSubRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("DTemperature").Columns.Add(txtEvapSupRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("DTemperature").Columns.Add(TxtSuctionLineDt.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("DTemperature").Columns.Add(TxtDischargeLineDt.Name, Type.GetType("System.Double"))
        ' The drop and UA boxes also get columns in Pressure and UA; this table holds their
        ' temperature-based values, which SetDp_DtUnit and SetUA_LMTDUnit read when that input
        ' mode is active.
        DataSetUnit.Tables("DTemperature").Columns.Add(txtCondDPRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("DTemperature").Columns.Add(txtEvapDPRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("DTemperature").Columns.Add(txtCondUARef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("DTemperature").Columns.Add(txtEVAPUARef.Name, Type.GetType("System.Double"))

        ' Pressure-based counterparts for boxes that also sit in Temperature or DTemperature.
        DataSetUnit.Tables("Pressure").Columns.Add(txtCondHTFinRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(txtCondHTFoutRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(TextIntermediatePressureLowStage.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(TextIntermediatePressure.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(TextIntermediatePressureHighStage.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(txtCondDPRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(txtEvapDPRef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Pressure").Columns.Add(TxtImposePressureGasCooler.Name, Type.GetType("System.Double"))


        ' UA values for the same two boxes whose LMTD values live in DTemperature.
        DataSetUnit.Tables("UA").Columns.Add(txtCondUARef.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("UA").Columns.Add(txtEVAPUARef.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("Power").Columns.Add(txtCoolCap.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("Power").Columns.Add(txtCoolCap1.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("MassFlux").Columns.Add(CondMassFluxTXT.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("MassFlux").Columns.Add(EvapMassFluxTXT.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("ThResistance").Columns.Add(RefThermalResistanceCondTXT.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("ThResistance").Columns.Add(HTFThermalResistanceCondTXT.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("ThResistance").Columns.Add(RefThermalResistanceEvapTXT.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("ThResistance").Columns.Add(HTFThermalResistanceEvapTXT.Name, Type.GetType("System.Double"))

        DataSetUnit.Tables("FrictionParameter").Columns.Add(FrictionFactorCondTXT.Name, Type.GetType("System.Double"))
        DataSetUnit.Tables("FrictionParameter").Columns.Add(FrictionFactorEvapTXT.Name, Type.GetType("System.Double"))

        ' Adds one row per unit system to each data table.
        For Each dt In DataSetUnit.Tables
            ' Rows 0, 1 and 2 are later indexed by BordConditions.UnitInteger; any UnitInteger
            ' outside 0 to 2 makes Rows() throw.
            For z As Integer = 0 To 2
                dtr = dt.NewRow()
                dt.Rows.Add(dtr)
            Next
        Next

        ' Sets every value of every table to zero.
        For Each dt In DataSetUnit.Tables
            ' New rows hold DBNull, which String.Format renders as empty text, so the zero fill
            ' makes every box show a formatted 0 instead.
            For Each column As DataColumn In dt.Columns
                For Each row As DataRow In dt.Rows
                    row(column.ColumnName) = Val
                Next
            Next
        Next

        ' Efficiencies start at 1.0, formatted with FormatEfficiencyStrings; these values live
        ' only in the text boxes, not in DataSetUnit.
        txtMiscEff.Text = String.Format(FormatEfficiencyStrings, 1.0)
        TextVolumetricEfficiency.Text = String.Format(FormatEfficiencyStrings, 1.0)
        TextElectricEfficiency.Text = String.Format(FormatEfficiencyStrings, 1.0)
        TextIsentropicEfficiency.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtIsEff2Stage1.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtVolEff1.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtElEff1.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtIsEff1.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtlVolEffHighPressure2.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtElecEffHighPressure2.Text = String.Format(FormatEfficiencyStrings, 1.0)
        TexblIsEffHighPressure2.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtlVolEffLowPressure2.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtElecEffLowPressure2.Text = String.Format(FormatEfficiencyStrings, 1.0)
        TexblIsEffLowPressure2.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtcomp1a.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtcomp1b.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtcomp1c.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtcomp1d.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtcomp2a.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtcomp2b.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtcomp2c.Text = String.Format(FormatEfficiencyStrings, 1.0)
        txtcomp2d.Text = String.Format(FormatEfficiencyStrings, 1.0)

        txtCoolCap.Text = String.Format(FormatEfficiencyStrings, 1.0)

        ' Line temperature differences and the fan and control power figures start at 0.
        TxtSuctionLineDt.Text = String.Format(FormatEfficiencyStrings, 0.0)
        TxtDischargeLineDt.Text = String.Format(FormatEfficiencyStrings, 0.0)
        TxtIndoorFan.Text = String.Format(FormatEfficiencyStrings, 0.0)
        TxtOutdoorFan.Text = String.Format(FormatEfficiencyStrings, 0.0)
        TexPowerForControls.Text = String.Format(FormatEfficiencyStrings, 0.0)

        txtCoolCap1.Text = String.Format(FormatEfficiencyStrings, 1.0)

        ' Power is the only table given a non-zero default: all three rows get 1, so
        ' SetTextBoxes_Unit shows the same 1 in the capacity boxes whichever unit row it reads.
        For Each dtr In DataSetUnit.Tables("Power").Rows
            dtr(txtCoolCap.Name) = 1
            dtr(txtCoolCap1.Name) = 1
        Next

        ' Set in the text only; the NumOF table stays at zero, and SetTextBoxes_Unit does not
        ' rewrite these four boxes.
        txtCircuitTubesNumberCondRef.Text = String.Format(FormatNumOfCircDisp, 1.0)
        txtNumOfCircCondRef.Text = String.Format(FormatNumOfCircDisp, 1.0)
        txtCircuitTubesNumberEvapRef.Text = String.Format(FormatNumOfCircDisp, 1.0)
        txtNumOfCircEvapRef.Text = String.Format(FormatNumOfCircDisp, 1.0)

        ' FormatAreaRatio comes from SetUnitsStringFormat, so with "{0:N2}" these show "1.00".
        txtEvapHTFAreaRatioRef.Text = String.Format(FormatAreaRatio, 1.0)
        txtCondHTFAreaRatioRef.Text = String.Format(FormatAreaRatio, 1.0)

        ' Matches the zeroed FrictionParameter table, so the later refresh shows the same value.
        FrictionFactorCondTXT.Text = String.Format(FormatFricFactDisp, 0.0)
        FrictionFactorEvapTXT.Text = String.Format(FormatFricFactDisp, 0.0)

    End Sub

    ''' <summary>
    '''Transforms the Units
    ''' </summary>
    Friend Sub SetTextBoxes_Unit()

        ' Row index into every table; it must be 0, 1 or 2, the rows that BuildTheDSForUnits
        ' creates.
        Dim UnitInteger As Integer = BordConditions.UnitInteger

        ' Each box gets the value stored for the current unit row, formatted for display; a
        ' diameter of 0.00952 under "{0:N5}" shows "0.00952".
        txtCondDiaRef.Text = String.Format(FormatLengthDisp, DataSetUnit.Tables("Length_1").Rows(UnitInteger)(txtCondDiaRef.Name))
        txtEvapDiaRef.Text = String.Format(FormatLengthDisp, DataSetUnit.Tables("Length_1").Rows(UnitInteger)(txtEvapDiaRef.Name))

        txtTubeLengthCondRef.Text = String.Format(FormatLengthDisp, DataSetUnit.Tables("Length").Rows(UnitInteger)(txtTubeLengthCondRef.Name))
        txtTubeLengthEvapRef.Text = String.Format(FormatLengthDisp, DataSetUnit.Tables("Length").Rows(UnitInteger)(txtTubeLengthEvapRef.Name))

        CondAreaTXTRef.Text = String.Format(FormatAreaDisp, DataSetUnit.Tables("Area").Rows(UnitInteger)(CondAreaTXTRef.Name))
        HTFCondAreaTXTRef.Text = String.Format(FormatAreaDisp, DataSetUnit.Tables("Area").Rows(UnitInteger)(HTFCondAreaTXTRef.Name))
        EvapAreaTXTRef.Text = String.Format(FormatAreaDisp, DataSetUnit.Tables("Area").Rows(UnitInteger)(EvapAreaTXTRef.Name))
        HTFEvapAreaTXTRef.Text = String.Format(FormatAreaDisp, DataSetUnit.Tables("Area").Rows(UnitInteger)(HTFEvapAreaTXTRef.Name))

        ' Temperatures read from the Temperature table, except the line differences, which come
        ' from DTemperature.
        txtCondHTFinRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("Temperature").Rows(UnitInteger)(txtCondHTFinRef.Name))
        txtCondHTFoutRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("Temperature").Rows(UnitInteger)(txtCondHTFoutRef.Name))
        txtEvapHTFinRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("Temperature").Rows(UnitInteger)(txtEvapHTFinRef.Name))
        txtEVAPHTFoutRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("Temperature").Rows(UnitInteger)(txtEVAPHTFoutRef.Name))
        TxtSuctionLineDt.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(TxtSuctionLineDt.Name))
        TxtDischargeLineDt.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(TxtDischargeLineDt.Name))

        TxtSuctionLineDt.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(TxtSuctionLineDt.Name))
        TxtDischargeLineDt.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(TxtDischargeLineDt.Name))

        ' TxtExitTemperatureGasCooler, a gas-cooler input, is refreshed here as well, whichever
        ' frame is showing.
        TxtExitTemperatureGasCooler.Text = String.Format(FormatTDisp, DataSetUnit.Tables("Temperature").Rows(UnitInteger)(TxtExitTemperatureGasCooler.Name))

        ' Subcooling and superheat are temperature differences, stored in DTemperature but shown
        ' with the temperature display format.
        txtCondSubRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtCondSubRef.Name))
        txtEvapSupRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtEvapSupRef.Name))

        ' Intermediate pressures come from the Pressure table with FormatPDisp, which has three
        ' decimals for the SI systems and two for I-P.
        TextIntermediatePressureLowStage.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TextIntermediatePressureLowStage.Name))
        TextIntermediatePressure.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TextIntermediatePressure.Name))
        TextIntermediatePressureHighStage.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TextIntermediatePressureHighStage.Name))

        TextIntermediatePressureLowStage.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TextIntermediatePressureLowStage.Name))
        TextIntermediatePressure.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TextIntermediatePressure.Name))
        TextIntermediatePressureHighStage.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TextIntermediatePressureHighStage.Name))

        TxtImposePressureGasCooler.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(TxtImposePressureGasCooler.Name))

        ' The drop and UA boxes are left to helpers because their source table depends on
        ' BordConditions.InputTypeEvCondSat and on the optUA/optLMTD state, not on the unit alone.
        SetDp_DtUnit()
        SetUA_LMTDUnit()

        ' Cooling capacities, 1 by default in every row.
        txtCoolCap.Text = String.Format(FormatPowerDisp, DataSetUnit.Tables("Power").Rows(UnitInteger)(txtCoolCap.Name))
        txtCoolCap1.Text = String.Format(FormatPowerDisp, DataSetUnit.Tables("Power").Rows(UnitInteger)(txtCoolCap1.Name))

        CondMassFluxTXT.Text = String.Format(FormatMassFluxDisp, DataSetUnit.Tables("MassFlux").Rows(UnitInteger)(CondMassFluxTXT.Name))
        EvapMassFluxTXT.Text = String.Format(FormatMassFluxDisp, DataSetUnit.Tables("MassFlux").Rows(UnitInteger)(EvapMassFluxTXT.Name))

        ' Thermal resistances use four decimals and friction factors three, taken from
        ' SetUnitsStringFormat.
        RefThermalResistanceCondTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger)(RefThermalResistanceCondTXT.Name))
        HTFThermalResistanceCondTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger)(HTFThermalResistanceCondTXT.Name))
        FrictionFactorCondTXT.Text = String.Format(FormatFricFactDisp, DataSetUnit.Tables("FrictionParameter").Rows(UnitInteger)(FrictionFactorCondTXT.Name))
        RefThermalResistanceEvapTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger)(RefThermalResistanceEvapTXT.Name))
        HTFThermalResistanceEvapTXT.Text = String.Format(FormatThResDisp, DataSetUnit.Tables("ThResistance").Rows(UnitInteger)(HTFThermalResistanceEvapTXT.Name))
        FrictionFactorEvapTXT.Text = String.Format(FormatFricFactDisp, DataSetUnit.Tables("FrictionParameter").Rows(UnitInteger)(FrictionFactorEvapTXT.Name))

    End Sub

    ''' <summary>
    '''Sets units for UA and LMTD
    ''' </summary>
    Private Sub SetUA_LMTDUnit()
        ' Chooses the table for the two UA boxes from the radio buttons and formats with the
        ' matching display string.
        Dim UnitInteger As Integer = BordConditions.UnitInteger

        ' Does nothing until BuildTheDSForUnits has created the tables, so it can be reached
        ' before the data set exists without failing on a missing table.
        If DataSetUnit.Tables.Count = 0 Then Exit Sub
        ' UA mode reads the UA table; for I-P and SI alike FormatUADisp has three decimals.
        If optUA.Checked Then
            txtCondUARef.Text = String.Format(FormatUADisp, DataSetUnit.Tables("UA").Rows(UnitInteger)(txtCondUARef.Name))
            txtEVAPUARef.Text = String.Format(FormatUADisp, DataSetUnit.Tables("UA").Rows(UnitInteger)(txtEVAPUARef.Name))
        ElseIf optLMTD.Checked Then
            txtCondUARef.Text = String.Format(FormatLMTDDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtCondUARef.Name))
            txtEVAPUARef.Text = String.Format(FormatLMTDDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtEVAPUARef.Name))
        Else
            txtCondUARef.Text = String.Format(FormatUADisp, DataSetUnit.Tables("UA").Rows(UnitInteger)(txtCondUARef.Name))
            txtEVAPUARef.Text = String.Format(FormatUADisp, DataSetUnit.Tables("UA").Rows(UnitInteger)(txtEVAPUARef.Name))
        End If

    End Sub

    ''' <summary>
    '''Sets units for pressure drop
    ''' </summary>
    Private Sub SetDp_DtUnit()
        ' Chooses between the temperature-based and pressure-based values for the two drop boxes,
        ' using BordConditions.InputTypeEvCondSat.
        Dim UnitInteger As Integer = BordConditions.UnitInteger

        ' Same guard as SetUA_LMTDUnit: nothing is read before the tables exist.
        If DataSetUnit.Tables.Count = 0 Then Exit Sub
        ' 0 reads DTemperature with the temperature format, 1 reads Pressure with the pressure
        ' format, and any other value, say 2, is treated like 0.
        If BordConditions.InputTypeEvCondSat = 0 Then
            txtCondDPRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtCondDPRef.Name))
            txtEvapDPRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtEvapDPRef.Name))
        ElseIf BordConditions.InputTypeEvCondSat = 1 Then
            txtCondDPRef.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(txtCondDPRef.Name))
            txtEvapDPRef.Text = String.Format(FormatPDisp, DataSetUnit.Tables("Pressure").Rows(UnitInteger)(txtEvapDPRef.Name))
        Else
            txtCondDPRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtCondDPRef.Name))
            txtEvapDPRef.Text = String.Format(FormatTDisp, DataSetUnit.Tables("DTemperature").Rows(UnitInteger)(txtEvapDPRef.Name))
        End If

    End Sub

#End Region

#Region " Goc based "

    ''' <summary>
    '''Sets the interface when fluid is without phase change
    ''' </summary>
    Private Sub ButSwitchToGasCooler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides the condenser inputs, shows the gas-cooler inputs and sets FlagTranscritical,
        ' which ButGasCoolerSwitchToCond_Click clears again.
        frameCond.Hide()
        frameGasCooler.Show()
        ' On top of the UA and pressure-drop frame, which it overlaps.
        frameGasCooler.BringToFront()
        FlagTranscritical = True
    End Sub

    ''' <summary>
    '''Sets the interface when fluid is with phase change
    ''' </summary>
    Private Sub ButGasCoolerSwitchToCond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButGasCoolerSwitchToCond.Click

        ' Reverses ButSwitchToGasCooler_Click: condenser frame back, FlagTranscritical cleared.
        frameGasCooler.Hide()
        frameCond.Show()
        FlagTranscritical = False

    End Sub

    ''' <summary>
    '''Transcritical Pressure Optimization
    ''' </summary>
    Private Sub optGCPress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGCPress.CheckedChanged
        ' Runs on both checking and unchecking without reading Checked; it only allows typing an
        ' imposed gas-cooler pressure.
        TxtImposePressureGasCooler.Enabled = True
    End Sub

    ''' <summary>
    '''Transcritical Pressure Optimization
    ''' </summary>
    Private Sub optGCOptimize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGCOptimize.CheckedChanged
        ' Greys out the imposed-pressure box; like optGCPress_CheckedChanged it does not read
        ' Checked.
        TxtImposePressureGasCooler.Enabled = False
    End Sub

#End Region

#Region " Map "
    ''' <summary>
    ''' Opens the compressor-data dialog to create a map, then refreshes the map list and, when the
    ''' dialog was confirmed, applies the chosen map's fluid properties.
    ''' </summary>
    Private Sub ButNewMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButNewMap.Click
        Dim NewCompMap As New FormCompressorData
        ' Tells the dialog to create a map rather than edit the one passed in IndexCompressor.
        NewCompMap.NewCompressor = True
        ' The dialog reports the current map until one is stored, so Cancel or a declined overwrite keeps it.
        NewCompMap.IndexCompressor = CLng(cboCompMaps.SelectedValue)

        ' The input form stays disabled until the dialog closes and the combo is refreshed.
        Me.Enabled = False

        ' Modal: the steps below run only after the dialog closes.
        NewCompMap.ShowDialog()
        ' Reloaded before SelectedValue is set, so a map stored by the dialog is among the items
        ' when it is selected.
        PopulateCompressorCombo()
        ' Selects whatever index the dialog reports, the stored map or, per the dialog's rule, the
        ' map passed in.
        cboCompMaps.SelectedValue = NewCompMap.IndexCompressor
        ' Fluid properties are applied only when the dialog reports PushOk; otherwise the list is
        ' refreshed but nothing else changes.
        If NewCompMap.PushOk Then SetFluidPropertiesFormcompressor(NewCompMap.IndexCompressor)
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here after its
        ' properties have been read.
        NewCompMap.Dispose()

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Same sequence as ButNewMap_Click, but the dialog opens in edit mode on the map selected in
    ''' cboCompMaps.
    ''' </summary>
    Private Sub ButEditMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEditMap.Click
        Dim NewCompMap As New FormCompressorData
        NewCompMap.NewCompressor = False
        ' The current selection is converted with CInt here, where ButNewMap_Click uses CLng.
        NewCompMap.IndexCompressor = CInt(cboCompMaps.SelectedValue)
        Me.Enabled = False

        NewCompMap.ShowDialog()
        ' Reloads the list so that any change saved in the dialog shows before the selection is
        ' restored.
        PopulateCompressorCombo()
        cboCompMaps.SelectedValue = NewCompMap.IndexCompressor
        ' As with a new map, fluid properties are applied only when PushOk is set.
        If NewCompMap.PushOk Then SetFluidPropertiesFormcompressor(NewCompMap.IndexCompressor)
        NewCompMap.Dispose()

        Me.Enabled = True

    End Sub

#End Region


End Class
