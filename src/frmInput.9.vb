' Collects the form's refrigerant, cycle, compressor and heat-exchanger settings into fixed-size
' buffers, hands them to an external cycle calculation, and then sends the returned arrays on to
' output handling. The single procedure first saves the boundary conditions. It then fills a
' 30-slot integer option vector and a 120-slot double vector; the meaning of some slots changes
' with the unit system and the cycle type. It also builds character buffers for the component
' names, the reference state, the compressor description, both folders and a timestamp. The same
' values are written to Test.txt in the user folder, in the order they are passed to the call. The
' results come back in preallocated arrays that PostData and BuildTableForOutput consume, and the
' legacy Err number picks a follow-up action.
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads form state directly: TypeRefrigerant, FlagTranscritical, the option buttons, the text
    ''' boxes and the boundary-condition and fluid feature objects must all be set before the call.
    ''' Text box values are converted to Double implicitly, so a non-numeric entry raises a
    ''' conversion error at its assignment.
    ''' </summary>
    Friend Sub CallDllFortran()

        WriteControlVariables()

        ' The boundary conditions are saved to Last.xml before any input is built, so the file is
        ' written even if a later conversion or the calculation fails.
        BordConditionsLocalIstance.SaveFile(UserApplicationFolder & "\Last.xml")


        '***********************************************************************************************************

        'Program Cycle_D_HX ! This program loads the refrigerant properties and initiates 
        'cycle calculation

        Dim FileList(0 To 639) As Char
        ' The 80-character ReDims below are replaced whole wherever a CType string conversion is
        ' assigned, so a buffer's final length equals its source string's length. For a pure fluid
        ' the four extra component buffers keep their 80 null characters.
        Dim condUnit_File, condUnitEnt_File, condUnitAir_File, condUnitSub_File, condUnitFin_File, RefState_File, UnitCompType, Fluid_File, condUnitPath_File, bordCond_File, AppFolder_File As Char()
        Dim LengthFolder As Integer
        ' These two stay 240 characters long: the folder string is copied into the start and the
        ' rest remains null characters. ConstrainedCopy throws if a folder path is longer than
        ' 240.
        Dim path_File(0 To 239) As Char  'Path of the application folder
        Dim UnitPath_File(0 To 239) As Char  'Path of the user application folder
        ReDim condUnitPath_File(0 To 79)
        ReDim bordCond_File(0 To 79)
        ReDim condUnit_File(0 To 79)
        ReDim condUnitEnt_File(0 To 79)
        ReDim condUnitAir_File(0 To 79)
        ReDim condUnitSub_File(0 To 79)
        ReDim condUnitFin_File(0 To 79)
        ReDim RefState_File(0 To 79)
        ReDim UnitCompType(0 To 79)
        ReDim Fluid_File(0 To 79)
        Dim CompressorMap(,) As Double
        Dim CompressorDescription_File() As Char
        Dim AddDate(0 To 80) As Char

        Dim IsEff1, IsEff2, VolEff1, VolEff2, ElEff1, ElEff2 As Double
        Dim MiscEff As Double
        Dim EvapSupValue As Double
        Dim IndoorFanPower As Double
        Dim OutdoorFanPower As Double
        Dim CoolCap As Double

        'Compressors features (2 stage)
        Dim IsEff2Stage1 As Double
        Dim IsEff2Stage2 As Double
        Dim VolEff2Stage2 As Double
        Dim ElEff2Stage1 As Double
        Dim IsEff3Stage1 As Double
        Dim IsEff3Stage2 As Double
        Dim VolEff3Stage2 As Double
        Dim ElEff3Stage1 As Double

        Dim LMTD As Double()
        Dim TypeCalculationMode_INT As Integer
        Dim OptionCoolCap_INT, ModelItem, OptionMap_INT, NoOfCompMaps_INT As Integer
        ' IntegerInput holds option codes in slots 0 to 29, all left at 0 unless set below.
        ' SizeComposition_INT holds one name length per possible component, five at most.
        Dim IntegerInput, SizeComposition_INT As Integer()
        Dim TypeOfCalculationModeForTranscriticalCycle_INT, TypeModosINPUT_INT, ReturnCode As Integer
        Dim TestFile As String
        Dim PowerForControls, DischargeLineDt, SuctionLineDt As Double
        Dim Power_Input, Qcorrection As Double()
        Dim FluidName() As Char
        Dim workRefrigerantMassFlowRate() As DataRow
        Dim workCompressorDescription As DataRow
        Dim Areas As Double()
        Dim tempFluidName As String = Nothing
        ReDim FluidName(0 To 79)
        ReDim IntegerInput(0 To 29)
        ReDim SizeComposition_INT(0 To 4)
        Dim quality(,) As Double
        Dim MassFlowRate As Double()
        Dim UserFolder_File As Char()
        Dim path_HiddenFiles As Integer
        Dim UserFolderName As String
        Dim CoolingCapacity, FlagMassComp As Double()
        ' Hidden layout: 0-4 composition, 5-49 scalar settings, 50-99 the flattened quality grid,
        ' 100-119 the compressor map. Slots not assigned below, such as 34 and 35, stay zero.
        Dim Hidden(0 To 119) As Double
        Dim PressureSuctionValue, PressureDischargeValue As Double
        Dim PressureImposedAtGasCooler, CondSubValue As Double
        Dim IntPr, OptionPr As Double
        Dim DateTest As Date
        ReDim Qcorrection(0 To 9)
        ReDim FlagMassComp(0 To 4)

        ' These string lengths go to IntegerInput(21) and IntegerInput(24), next to the
        ' null-padded 240-character folder buffers that carry the same paths.
        path_HiddenFiles = UserApplicationFolder.Length
        LengthFolder = ApplicationFolder.Length
        UserFolderName = UserApplicationFolder
        ReDim UserFolder_File(0 To 239)
        ReDim AppFolder_File(0 To 239)
        workCompressorDescription = Nothing
        workRefrigerantMassFlowRate = Nothing
        ReDim CompressorDescription_File(0 To 39)
        ' Row 0 holds mass-flow/cooling-capacity map points and row 1 power input, ten of each.
        ' The map is filled only on the simple-cycle reference-capacity path and otherwise reaches
        ' Hidden(100) to Hidden(119) as zeros.
        ReDim CompressorMap(0 To 1, 0 To 9)
        ReDim quality(0 To 9, 0 To 4)
        ReturnCode = 0
        ' The result arrays are handed to the calculation through their first elements and are
        ' then read by PostData and BuildTableForOutput, so these lengths are the room available
        ' for results.
        ReDim MassFlowRate(0 To 22)
        ReDim Power_Input(0 To 22)
        ReDim LMTD(0 To 22)
        ReDim Areas(0 To 22)
        ReDim CoolingCapacity(0 To 22)
        FlagMassComp.Initialize()

        ' A pure fluid counts as one component with mass fraction 1.0, and its file name fills the
        ' first FileList slot.
        If TypeRefrigerant = frmInput.enumRefrigerant.Pure Then  'Pure fluid is selected
            tempFluidName = PureFluidFeatureLocalIstance.FluidFeature.FileName
            condUnit_File = CType(tempFluidName, Char())
            condUnitPath_File = CType(tempFluidName, Char())
            ' FileList is laid out in 80-character slots: components at 0, 80, 160, 240 and 320,
            ' reference state at 400, compressor description at 480, fluid name at 560. A string
            ' longer than 80 characters runs into the next slot, and one past the end of the
            ' 640-character array makes ConstrainedCopy throw.
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 0, condUnitPath_File.Length)
            NoOfCompMaps_INT = 1
            FlagMassComp(0) = 1.0
            SizeComposition_INT(0) = tempFluidName.Length

        ElseIf TypeRefrigerant = frmInput.enumRefrigerant.PseudoPure_4Component _
            Or TypeRefrigerant = frmInput.enumRefrigerant.PseudoPure_5Component Then  ' Pseudo Pure fluid is selected

            ' All five comp entries are read here whatever nc holds, so a four-component mixture
            ' still needs a fifth entry.
            tempFluidName = MixtureFeatureLocalIstance.MixtureFeature.comp(0)
            condUnit_File = CType(tempFluidName, Char())
            condUnitPath_File = CType(tempFluidName, Char())
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 0, condUnitPath_File.Length)

            tempFluidName = MixtureFeatureLocalIstance.MixtureFeature.comp(1)
            condUnitPath_File = CType(tempFluidName, Char())
            condUnitEnt_File = CType(tempFluidName, Char())
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 80, condUnitPath_File.Length)

            tempFluidName = MixtureFeatureLocalIstance.MixtureFeature.comp(2)
            condUnitPath_File = CType(tempFluidName, Char())
            condUnitAir_File = CType(tempFluidName, Char())
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 160, condUnitPath_File.Length)

            tempFluidName = MixtureFeatureLocalIstance.MixtureFeature.comp(3)
            condUnitPath_File = CType(tempFluidName, Char())
            condUnitSub_File = CType(tempFluidName, Char())
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 240, condUnitPath_File.Length)

            tempFluidName = MixtureFeatureLocalIstance.MixtureFeature.comp(4)
            condUnitPath_File = CType(tempFluidName, Char())
            condUnitFin_File = CType(tempFluidName, Char())
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 320, condUnitPath_File.Length)

            ' FlagMassComp is replaced by the mixture's X array, so the five-element array
            ' allocated earlier is discarded on this path.
            NoOfCompMaps_INT = MixtureFeatureLocalIstance.MixtureFeature.nc
            FlagMassComp = MixtureFeatureLocalIstance.MixtureFeature.X

            ' Used components get their name length and unused ones get 1. For example, nc = 4
            ' with names of lengths 3, 4, 3, 5 gives {3, 4, 3, 5, 1}.
            For i As Integer = 0 To SizeComposition_INT.Length - 1
                If i < NoOfCompMaps_INT Then
                    SizeComposition_INT(i) = MixtureFeatureLocalIstance.MixtureFeature.comp(i).Length
                Else
                    SizeComposition_INT(i) = 1
                End If
            Next

        End If

        ' RefState_File and bordCond_File refer to the same array, which occupies FileList slot
        ' 400.
        bordCond_File = CType(BordConditions.RefStateString, Char())
        RefState_File = bordCond_File
        System.Array.ConstrainedCopy(bordCond_File, 0, FileList, 400, bordCond_File.Length)


        ' If neither refrigerant branch applies, tempFluidName keeps whatever the composition
        ' block left in it.
        If TypeRefrigerant = frmInput.enumRefrigerant.Pure Then
            tempFluidName = PureFluidFeatureLocalIstance.FluidFeature.fluid
        ElseIf TypeRefrigerant = frmInput.enumRefrigerant.PseudoPure_4Component _
            Or TypeRefrigerant = frmInput.enumRefrigerant.PseudoPure_5Component Then
            tempFluidName = MixtureFeatureLocalIstance.MixtureFeature.fluid
        End If
        FluidName = CType(tempFluidName, Char())
        Fluid_File = CType(tempFluidName, Char())
        System.Array.ConstrainedCopy(FluidName, 0, FileList, 560, FluidName.Length)

        UserFolder_File = CType(UserFolderName, Char())
        System.Array.ConstrainedCopy(UserFolder_File, 0, UnitPath_File, 0, UserFolder_File.Length)
        AppFolder_File = CType(ApplicationFolder, Char())
        System.Array.ConstrainedCopy(AppFolder_File, 0, path_File, 0, AppFolder_File.Length)

        ' Slot 23 carries the fluid name length so that the padded text can be matched to its real
        ' length.
        IntegerInput(23) = FluidName.Length

        ' Both default to 2. Only the transcritical simple cycle changes the first to 4 or 5,
        ' which then selects the Hidden(11) and Hidden(12) formulas below.
        TypeOfCalculationModeForTranscriticalCycle_INT = 2
        TypeModosINPUT_INT = 2 'guest values (one or more)

        '*********************************************************************************************
        'Determination of UnitSystem type
        '*********************************************************************************************
        Select Case BordConditions.Unit
            ' The unit label must match one of these strings exactly. It maps to 1 for SI with K,
            ' 2 for SI with °C and 0 for I-P, and any other label falls back to 1.
            Case "SI with K"
                IntegerInput(0) = 1
            Case "SI with °C"
                IntegerInput(0) = 2
            Case "I-P Inch-Pund"
                IntegerInput(0) = 0
            Case Else
                IntegerInput(0) = 1
        End Select
        '******************************************************************************************

        IsEff1 = -1 ' Isentropic Efficiency of the compressor for a pure Vapor compression refrigeration cycle
        ' These -1 defaults reach Hidden(5) to Hidden(7) unless the simple cycle with imposed
        ' efficiencies overwrites the first set from the text boxes.
        VolEff1 = -1 ' Volumetric efficiency of the compressor for a pure Vapor compression refrigeration cycle
        ElEff1 = -1 ' Compressor Electricity efficiency
        IsEff2 = -1
        VolEff2 = -1
        ElEff2 = -1

        ' Each cycle-type branch sets IntegerInput(3), the intermediate-pressure pair
        ' IntPr/OptionPr, the subcooling value and the cooling capacity. Efficiencies are set only
        ' where that cycle uses them.
        If optCycleType_0.Checked = True Then ' Calculation Mode type for Simple Vapor Compression Refrigeration Cycle (optCycleType_0)

            If opt3EconOptimize_1.Checked = True Then
                ' MiscEff is taken from the text box only when opt3EconOptimize_1 is checked, and
                ' it reaches Hidden(13).
                MiscEff = Me.txtMiscEff.Text
            Else
                MiscEff = 0.0
            End If

            ' For a transcritical run, CondSubValue holds the gas cooler exit temperature rather
            ' than a subcooling difference. That is why the unit conversions below treat
            ' Hidden(12) differently for modes 4 and 5.
            If FlagTranscritical Then ' Transcritical mode

                If optGCPress.Checked Then
                    TypeOfCalculationModeForTranscriticalCycle_INT = 4 ' It represents Imposed Pr at Gas Cooler Transcritical Mode

                    ' The imposed pressure is read from row 0 of the Pressure table, in the column
                    ' named after the text box, rather than from the text box itself.
                    PressureImposedAtGasCooler = DataSetUnit.Tables("Pressure").Rows(0)(TxtImposePressureGasCooler.Name)
                Else
                    TypeOfCalculationModeForTranscriticalCycle_INT = 5 ' It represents Imposed optimized Pr at Gas Cooler Transcritical Mode
                    PressureImposedAtGasCooler = 0.0
                End If
                CondSubValue = TxtExitTemperatureGasCooler.Text

            Else
                CondSubValue = txtCondSubRef.Text  'Condenser exit subcooling

            End If


            ' No compressor record is loaded in this branch, so the 40-character
            ' CompressorDescription_File allocated above is what reaches UnitCompType and
            ' IntegerInput(22).
            If CompressorEfficienciesSelected Then
                'Set Calculation Mode option to Imposed Efficiencies
                TypeCalculationMode_INT = 1  ' Imposed Compressor Efficiencies
                IntPr = -1.0
                OptionPr = -1.0

                IntegerInput(3) = 1

                IsEff1 = TextIsentropicEfficiency.Text
                VolEff1 = TextVolumetricEfficiency.Text
                ElEff1 = TextElectricEfficiency.Text
                CoolCap = txtCoolCap.Text
                OptionCoolCap_INT = 1

            Else
                'Set Calculation Mode option to Imposed Reference Cooling Capacity
                TypeCalculationMode_INT = 2 'Imposed Reference Cooling Capacity
                IntPr = -1.0
                OptionPr = -1.0

                IntegerInput(3) = 2

                ' The OptionCoolCap_INT value chosen here also decides below whether an I-P
                ' capacity is converted from kBtu/h or passed through as a multiplier.
                If optCoolingCapacity.Checked Then
                    CoolCap = txtCoolCap1.Text
                    OptionCoolCap_INT = 1 'Cooling Capacity
                Else
                    CoolCap = txtCoolCap2.Text
                    OptionCoolCap_INT = 2  'Evaporator capacity
                End If

                'Compressor features imported from database
                CompressorFeatureForDll(workCompressorDescription, workRefrigerantMassFlowRate)

                'Prepare Compressor Maps for Simple Vapor Compression Refrigeration Cycle
                CompressorDescription_File = CType(workCompressorDescription("CompressorDescription"), Char())
                ' The stored correlation index is shifted to start at 1, so a stored 0 becomes 1.
                ' OptionMap is inverted: stored 0 gives 1 and stored 1 gives 0, and any other
                ' value leaves OptionMap_INT at 0.
                ModelItem = CInt(workCompressorDescription("optCorrelation")) + 1
                If CInt(workCompressorDescription("OptionMap")) = 0 Then
                    OptionMap_INT = 1
                ElseIf CInt(workCompressorDescription("OptionMap")) = 1 Then
                    OptionMap_INT = 0
                End If

                ' Each mass-flow row fills one map column. More than ten rows throws an index
                ' error, and fewer leave the remaining columns at zero.
                For i As Integer = 0 To workRefrigerantMassFlowRate.Length - 1
                    CompressorMap(0, i) = workRefrigerantMassFlowRate(i)("RefrigerantMassFlowRate_CoolingCapacity")
                    CompressorMap(1, i) = workRefrigerantMassFlowRate(i)("Power_Input")
                Next

                ' The compressor record's suction superheat and subcooling go into quality row 4,
                ' which becomes Hidden(70) and Hidden(71).
                quality(4, 0) = workCompressorDescription("SuctionSupeheat")
                quality(4, 1) = workCompressorDescription("Subcooling")
            End If

            ' This copy runs only for the simple cycle. The other cycle types leave UnitCompType
            ' as 80 null characters and IntegerInput(22) at 0.
            condUnitPath_File = CompressorDescription_File
            UnitCompType = CompressorDescription_File
            System.Array.ConstrainedCopy(condUnitPath_File, 0, FileList, 480, condUnitPath_File.Length)
            IntegerInput(22) = CompressorDescription_File.Length

        ElseIf optCycleType_1.Checked = True Then ' Calculation Mode type for Two Stage Vapor Compression Refrigeration Cycle (optCycleType_1)
            IntegerInput(3) = 1
            If opt3EconOptimize_0.Checked Then ' optimized Intermediate pressure
                TypeCalculationMode_INT = 3  'optimized Intermediate pressure
                ' When the intermediate pressure is not taken from the text box, both values stay
                ' -1, which the unit conversion below passes through unchanged.
                IntPr = TextIntermediatePressure.Text
                OptionPr = -1.0
            Else ' Imposed Intermediate pressure
                TypeCalculationMode_INT = 4  'Imposed Intermediate pressure
                IntPr = -1.0
                OptionPr = -1.0
            End If

            IsEff2Stage1 = txtIsEff1.Text
            IsEff2Stage2 = txtIsEff2Stage1.Text
            VolEff2Stage2 = txtVolEff1.Text
            ElEff2Stage1 = txtElEff1.Text
            CondSubValue = txtCondSubRef.Text
            OptionCoolCap_INT = 1 'Imposed Cooling capacity
            CoolCap = txtCoolCap.Text


        ElseIf optCycleType_2.Checked = True Then ' Calculation Mode type for Cascade Vapor Compression Refrigeration Cycle (optCycleType_2)
            ' For the cascade cycle, the low-pressure stage fills the stage-2 variables and the
            ' high-pressure stage fills the stage-3 variables. IsEff2Stage2 and IsEff3Stage2 stay
            ' 0.
            IntegerInput(3) = 1
            TypeCalculationMode_INT = 5  'Cascade cycle type imposed values
            IntPr = TextIntermediatePressure.Text
            OptionPr = -1.0
            CondSubValue = txtCondSubRef.Text
            IsEff2Stage1 = TexblIsEffLowPressure2.Text
            VolEff2Stage2 = txtlVolEffLowPressure2.Text
            ElEff2Stage1 = txtElecEffLowPressure2.Text
            IsEff3Stage1 = TexblIsEffHighPressure2.Text
            VolEff3Stage2 = txtlVolEffHighPressure2.Text
            ElEff3Stage1 = txtElecEffHighPressure2.Text
            OptionCoolCap_INT = 1 'Imposed Cooling capacity
            CoolCap = txtCoolCap.Text

        ElseIf optCycleType_3.Checked = True Then

            IntegerInput(3) = 1

            TypeCalculationMode_INT = 6  'Economized cycle type imposed values

            If opt3EconOptimize_0.Checked Then  'optimized Intermediate pressure
                OptionPr = TextIntermediatePressureHighStage.Text
                IntPr = TextIntermediatePressureLowStage.Text
            Else
                ' The two intermediate pressures are weighted geometric means of suction and
                ' discharge pressure. With suction 100 and discharge 800, IntPr is about 400 and
                ' OptionPr about 200, which splits the overall ratio of 8 into three steps of 2.
                IntPr = Math.Pow(PressureSuctionValue, 0.3333333) * Math.Pow(PressureDischargeValue, 0.66666666666)
                OptionPr = Math.Pow(PressureDischargeValue, 0.33333333) * Math.Pow(PressureSuctionValue, 0.666666666666)
            End If

            CondSubValue = txtCondSubRef.Text

            IsEff2Stage1 = txtcomp1a.Text
            IsEff2Stage2 = txtcomp1d.Text
            VolEff2Stage2 = txtcomp1b.Text
            ElEff2Stage1 = txtcomp1c.Text
            IsEff3Stage1 = txtcomp2a.Text
            IsEff3Stage2 = txtcomp2d.Text
            VolEff3Stage2 = txtcomp2b.Text
            ElEff3Stage1 = txtcomp2c.Text
            OptionCoolCap_INT = 1 'Imposed Cooling capacity
            CoolCap = txtCoolCap.Text

        End If

        ' These inputs are read the same way for every cycle type.
        EvapSupValue = txtEvapSupRef.Text
        SuctionLineDt = TxtSuctionLineDt.Text
        DischargeLineDt = TxtDischargeLineDt.Text
        IndoorFanPower = TxtIndoorFan.Text
        OutdoorFanPower = TxtOutdoorFan.Text
        PowerForControls = TexPowerForControls.Text


        ' Slot 11 is 1 for the economized cycle with option 0, 2 for it with option 2, and 0 in
        ' all other cases.
        If optCycleType_3.Checked And opt3EconOptimize_0.Checked Then  'represent Intermediate Pressure range for Economized cycle type imposed values
            IntegerInput(11) = 1
        ElseIf optCycleType_3.Checked And opt3EconOptimize_2.Checked Then
            IntegerInput(11) = 2
        Else
            IntegerInput(11) = 0
        End If

        If optCycleType_1.Checked And opt3EconOptimize_1.Checked Then  'represent Intermediate Pressure range for 2 stage cycle type imposed values
            IntegerInput(9) = 2
        Else
            IntegerInput(9) = 1
        End If

        ' Slot 7 is 1 for the simple cycle, 2 for two-stage or economized and 3 for cascade. Slot
        ' 8 is 3 for economized, 2 for two-stage and 0 otherwise, and the repeat assignment of
        ' slot 7 to 2 matches the earlier choice.
        If optCycleType_1.Checked Or optCycleType_3.Checked Then
            IntegerInput(7) = 2
        ElseIf optCycleType_2.Checked Then
            IntegerInput(7) = 3
        Else
            IntegerInput(7) = 1
        End If

        If optCycleType_3.Checked Then
            IntegerInput(8) = 3
            IntegerInput(7) = 2
        ElseIf optCycleType_1.Checked Then
            IntegerInput(8) = 2
        Else
            IntegerInput(8) = 0
        End If

        ' I-P conversion: temperature differences are divided by 1.8, so 9 °F of superheat gives
        ' 5. Absolute temperatures use (x − 32) × 5/9, so a 95 °F gas cooler exit gives 35.
        ' Capacity goes through ConvertUnit.kBtu_htokW unless it is a multiplier.
        If IntegerInput(0) = 0 Then
            'IMPERIAL UNIT
            If OptionCoolCap_INT = 2 Then Hidden(8) = CoolCap Else Hidden(8) = ConvertUnit.kBtu_htokW(CoolCap) 'the multiplier has no unit
            Hidden(9) = 0.0

            Hidden(10) = EvapSupValue / 1.8

            ' The default mode 2 takes Hidden(11) and Hidden(12) through the first pair of
            ' formulas. The transcritical modes 4 and 5 take them through the second pair, where
            ' Hidden(12) is an absolute temperature.
            If TypeOfCalculationModeForTranscriticalCycle_INT < 4 Then
                Hidden(11) = (PressureImposedAtGasCooler - 32) * 5 / 9
            End If

            If TypeOfCalculationModeForTranscriticalCycle_INT < 4 Then
                Hidden(12) = CondSubValue / 1.8
            End If

            If TypeOfCalculationModeForTranscriticalCycle_INT > 3 Then
                Hidden(11) = PressureImposedAtGasCooler
            End If
            If TypeOfCalculationModeForTranscriticalCycle_INT > 3 Then
                Hidden(12) = (CondSubValue - 32) * 5 / 9
            End If
            Hidden(17) = SuctionLineDt / 1.8
            Hidden(18) = DischargeLineDt / 1.8

            'I-P  guest values
            If IntPr > -1 And Not optCycleType_3.Checked Then
                Hidden(22) = IntPr * 6.8947
                Hidden(23) = OptionPr
            ElseIf IntPr > -1 And optCycleType_3.Checked Then
                Hidden(22) = OptionPr * 6.8947
                Hidden(23) = IntPr * 6.8947
            ElseIf IntPr <= -1 And Not optCycleType_3.Checked Then
                Hidden(22) = IntPr
                Hidden(23) = OptionPr
            Else
                Hidden(22) = OptionPr
                Hidden(23) = IntPr
            End If

        End If


        ' SI with K carries the offset -273.15 in Hidden(9), against 0.0 for the other systems.
        ' For transcritical modes, a 308.15 K gas cooler exit becomes 35 in Hidden(12).
        If IntegerInput(0) = 1 Then
            'Hidden variables for cycle_d_hx program  %SI with K%

            Hidden(8) = CoolCap
            Hidden(9) = -273.15
            Hidden(10) = EvapSupValue

            If TypeOfCalculationModeForTranscriticalCycle_INT < 4 Then
                Hidden(11) = PressureImposedAtGasCooler - 273.15
            End If

            If TypeOfCalculationModeForTranscriticalCycle_INT < 4 Then

                Hidden(12) = CondSubValue
            End If

            If TypeOfCalculationModeForTranscriticalCycle_INT > 3 Then
                Hidden(11) = PressureImposedAtGasCooler
            End If
            If TypeOfCalculationModeForTranscriticalCycle_INT > 3 Then

                Hidden(12) = CondSubValue - 273.15
            End If

            Hidden(17) = SuctionLineDt
            Hidden(18) = DischargeLineDt

            'SI with K guest values
            If optCycleType_3.Checked Then
                Hidden(22) = OptionPr
                Hidden(23) = IntPr
            Else
                Hidden(22) = IntPr
                Hidden(23) = OptionPr
            End If

        End If


        ' In SI with °C the values are passed without conversion.
        If IntegerInput(0) = 2 Then
            'SI with °C guest values
            Hidden(8) = CoolCap
            Hidden(9) = 0.0
            Hidden(10) = EvapSupValue
            Hidden(11) = PressureImposedAtGasCooler
            Hidden(12) = CondSubValue
            Hidden(17) = SuctionLineDt
            Hidden(18) = DischargeLineDt

            If optCycleType_3.Checked Then
                Hidden(22) = OptionPr
                Hidden(23) = IntPr
            Else
                Hidden(22) = IntPr
                Hidden(23) = OptionPr
            End If

        End If


        IntegerInput(1) = TypeModosINPUT_INT
        IntegerInput(2) = TypeOfCalculationModeForTranscriticalCycle_INT
        IntegerInput(4) = NoOfCompMaps_INT  'Number of compositions
        IntegerInput(5) = ModelItem
        IntegerInput(6) = OptionCoolCap_INT

        ' One component puts its mass fraction into Hidden(0). Mixtures copy WmElements from slot
        ' 0, and Hidden(5) onward is assigned after this copy, so entries beyond the fifth would
        ' be overwritten.
        If NoOfCompMaps_INT = 1 Then
            Hidden(0) = FlagMassComp(0)
        Else
            With MixtureFeatureLocalIstance.MixtureFeature
                System.Array.ConstrainedCopy(.WmElements, 0, Hidden, 0, .WmElements.Length)
            End With
        End If

        Hidden(5) = IsEff1  'Estimated Isentropic efficiency (decimal)
        Hidden(6) = VolEff1 'Estimated volumetric efficiency (decimal)
        Hidden(7) = ElEff1  'Estimated Electric efficiency (decimal)
        Hidden(13) = MiscEff
        Hidden(14) = IndoorFanPower
        Hidden(15) = OutdoorFanPower
        Hidden(16) = PowerForControls
        ' Each pressure drop is written twice, evaporator to 19 and 32 and condenser to 20 and 33.
        ' The condenser pair is zeroed for transcritical runs.
        Hidden(19) = txtEvapDPRef.Text
        Hidden(32) = txtEvapDPRef.Text

        If FlagTranscritical Then
            Hidden(20) = 0.0
            Hidden(33) = 0.0
        Else
            Hidden(20) = txtCondDPRef.Text
            Hidden(33) = txtCondDPRef.Text
        End If

        If BordConditions.InputTypeEvCondSat = 0 And FlagTranscritical Then
            Hidden(20) = 0.0
            Hidden(33) = 0.0
        End If


        ' The stage efficiency slots 24 to 31 stay zero for the simple cycle, which never assigns
        ' these variables.
        Hidden(24) = IsEff2Stage1
        Hidden(25) = IsEff2Stage2
        Hidden(26) = VolEff2Stage2
        Hidden(27) = ElEff2Stage1

        Hidden(28) = IsEff3Stage1
        Hidden(29) = IsEff3Stage2
        Hidden(30) = VolEff3Stage2
        Hidden(31) = ElEff3Stage1


        ' Slot 10 encodes the refrigerant type as 1, 2 or 3, and stays 0 if none of the three
        ' matches.
        If TypeRefrigerant = frmInput.enumRefrigerant.Pure Then
            IntegerInput(10) = 1
        ElseIf TypeRefrigerant = frmInput.enumRefrigerant.PseudoPure_4Component Then
            IntegerInput(10) = 2
        ElseIf TypeRefrigerant = frmInput.enumRefrigerant.PseudoPure_5Component Then
            IntegerInput(10) = 3
        End If

        If optElecMotor_0.Checked = True Then
            IntegerInput(12) = 1
        ElseIf optElecMotor_1.Checked = True Then
            IntegerInput(12) = 2
        ElseIf optElecMotor_2.Checked = True Then
            IntegerInput(12) = 3
        Else
            IntegerInput(12) = 1
        End If

        If BordConditions.InputTypeEvCondSat = 0 Then
            IntegerInput(13) = 1
        Else
            IntegerInput(13) = 2
        End If

        ' The condenser and evaporator type slots default to 3 when neither of the first two
        ' options is checked.
        If _optCondType_0.Checked Then
            IntegerInput(14) = 1
        ElseIf _optCondType_1.Checked Then
            IntegerInput(14) = 2
        Else
            IntegerInput(14) = 3
        End If

        If Me._optEvapType_0.Checked Then
            IntegerInput(15) = 1
        ElseIf Me._optEvapType_1.Checked Then
            IntegerInput(15) = 2
        Else
            IntegerInput(15) = 3
        End If

        If optUA.Checked Then
            IntegerInput(19) = 1
        Else
            IntegerInput(19) = 2
        End If

        ' The condenser choice in slot 17 survives only when neither simulate option applies. The
        ' block below overrides it with 2, so it must run after this one.
        If optCondOptYesNo_0.Checked Then
            IntegerInput(17) = 1
        Else
            IntegerInput(17) = 2
        End If
        If optEvapOptYesNo_0.Checked Then
            IntegerInput(27) = 1
        Else
            IntegerInput(27) = 2
        End If

        IntegerInput(18) = 1

        ' Slot 16 is 1 for simulation without the extra check, 2 with it, and 3 otherwise.
        If _optSimulate_0.Checked And _optSimulate_1Check.Checked = False Then
            IntegerInput(16) = 1
            IntegerInput(17) = 2
        ElseIf _optSimulate_0.Checked And _optSimulate_1Check.Checked Then
            IntegerInput(16) = 2
            IntegerInput(17) = 2
        Else
            IntegerInput(16) = 3
        End If

        IntegerInput(20) = OptionMap_INT
        IntegerInput(21) = path_HiddenFiles
        IntegerInput(24) = LengthFolder

        ' The tube surface flags are 1 only for enhanced and 0 for smooth or no selection.
        If SmoothCondRad.Checked = True Then
            IntegerInput(25) = 0
        ElseIf EnhancedCondRad.Checked = True Then
            IntegerInput(25) = 1
        Else
            IntegerInput(25) = 0
        End If

        If SmoothEvapRad.Checked = True Then
            IntegerInput(26) = 0
        ElseIf EnhancedEvapRad.Checked = True Then
            IntegerInput(26) = 1
        Else
            IntegerInput(26) = 0
        End If


        '***************************************************

        Hidden(36) = txtEvapHTFinRef.Text
        ' The evaporator block takes Hidden(36) to Hidden(42) and the condenser block Hidden(43)
        ' to Hidden(49) in the same order, with Hidden(39) and Hidden(46) fixed at 1.0.
        Hidden(37) = txtEVAPHTFoutRef.Text
        Hidden(38) = txtEVAPUARef.Text
        Hidden(39) = 1.0
        Hidden(40) = EvapAreaTXTRef.Text
        Hidden(41) = txtEvapDiaRef.Text
        Hidden(42) = txtNumOfCircEvapRef.Text

        Hidden(43) = txtCondHTFinRef.Text
        Hidden(44) = txtCondHTFoutRef.Text
        Hidden(45) = txtCondUARef.Text
        Hidden(46) = 1.0
        Hidden(47) = CondAreaTXTRef.Text
        Hidden(48) = txtCondDiaRef.Text
        Hidden(49) = txtNumOfCircCondRef.Text


        ' The grid is flattened row by row: Hidden(50 + 5r + c) = quality(r, c). For example, the
        ' subcooling in quality(4, 1) lands in Hidden(71).
        For i As Integer = 0 To 4
            Hidden(50 + i) = quality(0, i)
            Hidden(55 + i) = quality(1, i)
            Hidden(60 + i) = quality(2, i)
            Hidden(65 + i) = quality(3, i)
            Hidden(70 + i) = quality(4, i)
            Hidden(75 + i) = quality(5, i)
            Hidden(80 + i) = quality(6, i)
            Hidden(85 + i) = quality(7, i)
            Hidden(90 + i) = quality(8, i)
            Hidden(95 + i) = quality(9, i)
        Next

        For i As Integer = 0 To 9
            Hidden(100 + i) = CompressorMap(0, i)
            Hidden(110 + i) = CompressorMap(1, i)
        Next

        ' The timestamp uses the current culture's default format, so its length, recorded in slot
        ' 28, varies between machines.
        DateTest = My.Computer.Clock.LocalTime
        AddDate = CType(DateTest.ToString, Char())
        IntegerInput(28) = AddDate.Length

        'Pressure Ratio Check
        If PressureRatioCheck.Checked Then
            IntegerInput(29) = 1
        Else
            IntegerInput(29) = 0
        End If

        TestFile = UserApplicationFolder & "\Test.txt"


        ' Output mode replaces any earlier Test.txt. The file holds the eleven string buffers,
        ' then the 30 integers, then the 120 doubles, one per line. Null padding characters in the
        ' buffers are written as they are.
        FileOpen(1, TestFile, OpenMode.Output)
        PrintLine(1, New String(condUnit_File))
        PrintLine(1, New String(condUnitEnt_File))
        PrintLine(1, New String(condUnitAir_File))
        PrintLine(1, New String(condUnitSub_File))
        PrintLine(1, New String(condUnitFin_File))
        PrintLine(1, New String(RefState_File))
        PrintLine(1, New String(UnitCompType))
        PrintLine(1, New String(Fluid_File))
        PrintLine(1, New String(path_File))
        PrintLine(1, New String(UnitPath_File))
        PrintLine(1, New String(AddDate))

        For i As Integer = 0 To IntegerInput.Length - 1
            PrintLine(1, IntegerInput(i))
        Next

        For i As Integer = 0 To Hidden.Length - 1
            PrintLine(1, Hidden(i))
        Next

        FileClose(1)
        ' The process-wide current directory is changed before the call, and it stays changed for
        ' any later relative paths in the application.
        System.IO.Directory.SetCurrentDirectory(UserApplicationFolder)


#Region "CALL DLL FORTRAN"
        ' These strings keep the trailing null characters of the padded buffers, so path strings
        ' are 240 characters long whatever the real folder length.
        Dim FileList1 As String = New String(condUnit_File)
        Dim FileList2 As String = New String(condUnitEnt_File)
        Dim FileList3 As String = New String(condUnitAir_File)
        Dim FileList4 As String = New String(condUnitSub_File)
        Dim FileList5 As String = New String(condUnitFin_File)
        Dim FileList6 As String = New String(RefState_File)
        Dim FileList7 As String = New String(UnitCompType)
        Dim FileList8 As String = New String(Fluid_File)
        Dim FileList9 As String = New String(path_File)
        Dim FileList10 As String = New String(UnitPath_File)
        Dim FileList11 As String = New String(AddDate)

        ' The callee receives the first element of each array together with the eleven strings.
        ' After it returns, the result arrays are read by PostData.
        Refrop9.CYCLEDHX_V1(ReturnCode, IntegerInput(0), Hidden(0), SizeComposition_INT(0), MassFlowRate(0), LMTD(0), CoolingCapacity(0),
                            Power_Input(0), Areas(0), Qcorrection(0),
                            FileList1, FileList2, FileList3, FileList4, FileList5, FileList6, FileList7, FileList8, FileList9, FileList10, FileList11)
#End Region


        '************************************************************************************************************
        PostData(MassFlowRate, Power_Input, CoolingCapacity, LMTD, Areas, Qcorrection)

        ' The output tables and the efficiency flag are refreshed only when FlagControlPostDataOk
        ' is set.
        If FlagControlPostDataOk Then
            BuildTableForOutput(MassFlowRate, Power_Input, CoolingCapacity, LMTD, Areas, Qcorrection)
            SwithcLMTDToDt()
            flagLastReferenceEff = flagLastReferenceEffFunc()
        End If

        ' The follow-up depends on the VB Err object: 0 does nothing, 53 shows a message, 55 runs
        ' VerifyInput, and any other number calls PostData a second time.
        Select Case Err.Number
            Case 53
                MsgBox("You must first run an Imposed as Reference case.")
            Case 55
                VerifyInput()
            Case 0
            Case Else
                PostData(MassFlowRate, Power_Input, CoolingCapacity, LMTD, Areas, Qcorrection)
        End Select

    End Sub

End Class
