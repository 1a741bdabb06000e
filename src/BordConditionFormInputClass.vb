''' <summary>
''' Holds every input of one simulation case and saves or loads it as a single XML file. The file
''' holds a version table, the table copied from BordConditions, a RefMix table for the fluid and a
''' one-row CycleType table for all scalar settings.
''' </summary>
Public Class BordConditionFormInputClass

#Region "Public Variables"
    ''' <summary>
    ''' Chooses the fluid path in both file methods: 0 stores a pure fluid taken from
    ''' PureFluidFeatureIstance, 1 or 2 store a mixture taken from MixtureFeatureIstance, and any
    ''' other value stores no fluid rows at all.
    ''' </summary>
    Private varTypeRefrigerant As Integer
    ''' <summary>
    ''' Written into every RefMix row but read back only from row 0, and only when TypeRefrigerant
    ''' is 0, 1 or 2. For any other type, LoadFile leaves this value as it was.
    ''' </summary>
    Private varSelectedIndex As Integer
    ''' <summary>
    ''' Three slots, indices 0 to 2. They map one to one onto the columns SelectedFluiIndex_0 to
    ''' SelectedFluiIndex_2 that SaveFile writes and LoadFile reads back.
    ''' </summary>
    Private varSelectedFluidName(2) As String
    ''' <summary>
    ''' These two fields are public as well as wrapped by properties, so the field and its property
    ''' always refer to the same instance. Replacing one through either path replaces it for both.
    ''' </summary>
    Public varMixtureFeatureIstance As New MixtureFeatureClass()
    ''' <summary>
    ''' Neither file method replaces this instance. SaveFile reads its FluidFeature, and LoadFile
    ''' hands a rebuilt structure to SetProperties on the same object, so any reference taken before
    ''' a load still points at the loaded data.
    ''' </summary>
    Public varPureFluidFeatureIstance As New PureFluidFeatureClass()

    ''' <summary>
    ''' One of the scalars kept in the single-row CycleType table. The column and the table share
    ''' the name CycleType, and LoadFile uses both as lookup keys.
    ''' </summary>
    Private varCycleType As Integer
    Private varIncludeLquidVaporIHX As Boolean
    Private varIHXEffectiveness As Double
    Private varImposeIntermediatePressure As Boolean
    Private varIntermediatePressure As Double
    Private varIntermediatePressureHP As Double
    Private varIntermediatePressureLP As Double
    Private varTranscritical As Boolean
    Private varFlagReferenceToSimulate As Boolean
    ''' <summary>
    ''' Saved in an Int32 column and read back with a plain implicit conversion, not the
    ''' CDbl-then-CInt step used for the condenser and evaporator choices.
    ''' </summary>
    Private varHXUARefSimChoice As Integer
    Private varHXVersion As Integer
    ''' <summary>
    ''' This value and the next two are the condenser choices that LoadFile rounds through CDbl and
    ''' CInt instead of assigning directly.
    ''' </summary>
    Private varCondHeatExchangerType As Integer
    Private varCondOptmizeChoice As Integer
    ''' <summary>
    ''' SaveFile writes no column for this value and LoadFile reads none, so it keeps whatever it
    ''' held before a load.
    ''' </summary>
    Private varCondOptmizedDiamNCirc As Integer
    Private varCondTubeType As Integer
    ''' <summary>
    ''' Each condenser and evaporator quantity is kept twice, once with a Ref suffix and once with a
    ''' Sim suffix. SaveFile and LoadFile move both sets independently, so they never have to agree.
    ''' </summary>
    Private varCondHTFinRef As Double
    Private varCondHTFoutRef As Double
    Private varCondUARef As Double
    Private varCondDPRef As Double
    Private varCondSubRef As Double
    Private varCondDiamRef As Double
    Private varCondTubeLengthRef As Double
    Private varCondNumOfTubePerCircRef As Double
    Private varCondNumOfCircRef As Double
    Private varCondRefSideAreaRef As Double
    Private varCondHTFAreaRatioRef As Double
    Private varCondHTFAreaRef As Double
    ''' <summary>
    ''' First of the Sim set. It mirrors the Ref set above field for field, and each Sim value has
    ''' its own column in the CycleType table.
    ''' </summary>
    Private varCondHTFinSim As Double
    Private varCondHTFoutSim As Double
    Private varCondUASim As Double
    Private varCondDPSim As Double
    Private varCondSubSim As Double
    Private varCondDiamSim As Double
    Private varCondTubeLengthSim As Double
    Private varCondNumOfTubePerCircSim As Double
    Private varCondNumOfCircSim As Double
    Private varCondRefSideAreaSim As Double
    Private varCondHTFAreaRatioSim As Double
    Private varCondHTFAreaSim As Double
    ''' <summary>
    ''' These four condenser values exist only in a Ref form and have no Sim counterpart. They are
    ''' saved and loaded like the rest.
    ''' </summary>
    Private varCondMassFluxRef As Double
    Private varCondRefSideThResistanceRef As Double
    Private varCondHTFSideThResistanceRef As Double
    Private varCondFricFacotrRef As Double

    ''' <summary>
    ''' Stored as one Boolean and two Double columns. Nothing in this class ties them to
    ''' Transcritical; each is saved and loaded on its own.
    ''' </summary>
    Private varGasCoolerImposePressure As Boolean
    Private varImposedPressureGasCooler As Double
    Private varExitTemperatureGasCooler As Double

    ''' <summary>
    ''' Unlike HXVersion, this value has no column in the saved file, so a load neither sets nor
    ''' clears it.
    ''' </summary>
    Private varEvapVersion As Integer
    Private varEvapHeatExchangerType As Integer
    Private varEvapOptmizeChoice As Integer
    ''' <summary>
    ''' Like its condenser counterpart, this value is not written by SaveFile or read by LoadFile.
    ''' </summary>
    Private varEvapOptmizedDiamNCirc As Integer
    Private varEvapTubeType As Integer
    ''' <summary>
    ''' The evaporator set mirrors the condenser set, with Sup in place of Sub. Its fields are also
    ''' kept twice, once as Ref and once as Sim.
    ''' </summary>
    Private varEvapHTFinRef As Double
    Private varEvapHTFoutRef As Double
    Private varEvapUARef As Double
    Private varEvapDPRef As Double
    Private varEvapSupRef As Double
    Private varEvapDiamRef As Double
    Private varEvapTubeLengthRef As Double
    Private varEvapNumOfTubePerCircRef As Double
    Private varEvapNumOfCircRef As Double
    Private varEvapRefSideAreaRef As Double
    Private varEvapHTFAreaRatioRef As Double
    Private varEvapHTFAreaRef As Double
    Private varEvapHTFinSim As Double
    Private varEvapHTFoutSim As Double
    Private varEvapUASim As Double
    Private varEvapDPSim As Double
    Private varEvapSupSim As Double
    Private varEvapDiamSim As Double
    Private varEvapTubeLengthSim As Double
    Private varEvapNumOfTubePerCircSim As Double
    Private varEvapNumOfCircSim As Double
    Private varEvapRefSideAreaSim As Double
    Private varEvapHTFAreaRatioSim As Double
    Private varEvapHTFAreaSim As Double
    ''' <summary>
    ''' Evaporator values kept only in Ref form, paired with the four condenser Ref-only values
    ''' above.
    ''' </summary>
    Private varEvapMassFluxRef As Double
    Private varEvapRefSideThResistanceRef As Double
    Private varEvapHTFSideThResistanceRef As Double
    Private varEvapFricFacotrRef As Double

    ''' <summary>
    ''' Start of the compressor and auxiliary settings. All of them live in the CycleType row next
    ''' to the heat exchanger values.
    ''' </summary>
    Private varFlagCompEfficiencies As Boolean
    ''' <summary>
    ''' Held as Integer here but stored in an Int64 column. Widening on save loses nothing, and the
    ''' narrowing on load only fails for a number that was not written by this class.
    ''' </summary>
    Private varCompressorMapSelectedValue As Integer
    Private varOptMultiplerCapacity As Integer
    Private varCoolingCapacity As Double
    Private varCapacityMultiplier As Double
    Private varSuctionLineDT As Double
    Private varDischargeLineDt As Double
    Private varIndoorFanPower As Double
    Private varOutdoorFanPower As Double
    Private varPowerForControls As Double
    ''' <summary>
    ''' Integer property with an Int32 column, so it is saved and loaded without any conversion of
    ''' range.
    ''' </summary>
    Private varElectricMotorWasterHeat As Integer


    'Compressor boundary conditions
    Private varFirstCompressorAssignSecStageIsEfficiency As Boolean
    ''' <summary>
    ''' Together with the field above, this is saved under a column name ending in _1 or _2, not
    ''' under the property name. Searching the file for the property name will not find it.
    ''' </summary>
    Private varSecondCompressorAssignSecStageIsEfficiency As Boolean
    ''' <summary>
    ''' The LP and HP values form two parallel sets of four efficiencies each. Each value is saved
    ''' in its own Double column.
    ''' </summary>
    Private varIsFirsEffLP As Double
    ''' <summary>
    ''' This is the only setting that LoadFile can restore from a file that lacks its column; a
    ''' missing column yields False.
    ''' </summary>
    Private varFlagPressureRatioCheck As Boolean
    Private varVolEffLP As Double
    Private varElectEffLP As Double
    Private varSecondStageIsEffLP As Double
    Private varIsFirsEffHP As Double
    Private varVolEffHP As Double
    Private varElectEffHP As Double
    Private varSecondStageIsEffHP As Double

#End Region

#Region "Get/Set"
    ''' <summary>
    ''' Every property below stores the value as given, with no range or consistency check. Any
    ''' limits on these values are enforced elsewhere, if at all.
    ''' </summary>
    Public Property TypeRefrigerant As Integer
        Get
            Return varTypeRefrigerant
        End Get
        Set(value As Integer)
            varTypeRefrigerant = value
        End Set
    End Property

    ''' <summary>
    ''' The name matches the CycleType table, but this property only holds a number. The table is
    ''' built from scratch inside SaveFile.
    ''' </summary>
    Public Property CycleType As Integer
        Get
            Return varCycleType
        End Get
        Set(value As Integer)
            varCycleType = value
        End Set
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return varSelectedIndex
        End Get
        Set(value As Integer)
            varSelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the caller's array itself, not a copy, so later changes through either
    ''' reference are shared. SaveFile and LoadFile index 0 to 2, so any array assigned here needs
    ''' at least three elements.
    ''' </summary>
    Public Property SelectedFluidName() As String()
        Get
            ' Returns the stored array itself. When LoadFile assigns SelectedFluidName(0) to (2),
            ' it writes into whichever array was assigned last, so every holder of that array sees
            ' the loaded names.
            Return varSelectedFluidName
        End Get
        Set(value As String())
            ' If Nothing is assigned here, SaveFile and LoadFile throw NullReferenceException at
            ' their first index into the array, for TypeRefrigerant 0, 1 or 2.
            varSelectedFluidName = value
        End Set
    End Property

    ''' <summary>
    ''' For TypeRefrigerant 1 or 2, SaveFile reads MixtureFeature and FluidsFeature through this
    ''' property and LoadFile calls SetProperties on it, so it must not be Nothing when either runs.
    ''' </summary>
    Public Property MixtureFeatureIstance As MixtureFeatureClass
        Get
            Return varMixtureFeatureIstance
        End Get
        Set(value As MixtureFeatureClass)
            ' This writes the same public field shown above, so direct field access and this
            ' property can never disagree.
            varMixtureFeatureIstance = value
        End Set
    End Property

    ''' <summary>
    ''' Used only when TypeRefrigerant is 0. SaveFile reads FluidFeature from it, and LoadFile calls
    ''' SetProperties on it.
    ''' </summary>
    Public Property PureFluidFeatureIstance As PureFluidFeatureClass
        Get
            Return varPureFluidFeatureIstance
        End Get
        Set(value As PureFluidFeatureClass)
            ' Replaces the public field itself, since the property and field are the same storage.
            varPureFluidFeatureIstance = value
        End Set
    End Property

    ''' <summary>
    ''' Saved and loaded independently of IHXEffectiveness. The effectiveness value is kept in the
    ''' file even when this flag is False.
    ''' </summary>
    Public Property IncludeLquidVaporIHX As Boolean
        Get
            Return varIncludeLquidVaporIHX
        End Get
        Set(value As Boolean)
            varIncludeLquidVaporIHX = value
        End Set
    End Property

    Public Property IHXEffectiveness As Double
        Get
            Return varIHXEffectiveness
        End Get
        Set(value As Double)
            varIHXEffectiveness = value
        End Set
    End Property

    ''' <summary>
    ''' The flag and the pressures below are stored side by side, so pressures entered while the
    ''' flag is off still survive a save and load.
    ''' </summary>
    Public Property ImposeIntermediatePressure As Boolean
        Get
            Return varImposeIntermediatePressure
        End Get
        Set(value As Boolean)
            varImposeIntermediatePressure = value
        End Set
    End Property

    Public Property IntermediatePressure As Double
        Get
            Return varIntermediatePressure
        End Get
        Set(value As Double)
            varIntermediatePressure = value
        End Set
    End Property

    ''' <summary>
    ''' HP and LP pressures are separate columns from IntermediatePressure, and no code here derives
    ''' one from another.
    ''' </summary>
    Public Property IntermediatePressureHP As Double
        Get
            Return varIntermediatePressureHP
        End Get
        Set(value As Double)
            varIntermediatePressureHP = value
        End Set
    End Property

    Public Property IntermediatePressureLP As Double
        Get
            Return varIntermediatePressureLP
        End Get
        Set(value As Double)
            varIntermediatePressureLP = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a Boolean column. LoadFile restores it before the gas cooler values, but nothing
    ''' in this class links them.
    ''' </summary>
    Public Property Transcritical As Boolean
        Get
            Return varTranscritical
        End Get
        Set(value As Boolean)
            varTranscritical = value
        End Set
    End Property

    ''' <summary>
    ''' The property order here does not matter to the file. Column order comes only from the
    ''' Columns.Add calls in SaveFile.
    ''' </summary>
    Public Property GasCoolerImposePressure As Boolean
        Get
            Return varGasCoolerImposePressure
        End Get
        Set(value As Boolean)
            varGasCoolerImposePressure = value
        End Set
    End Property

    Public Property FlagReferenceToSimulate As Boolean
        Get
            Return varFlagReferenceToSimulate
        End Get
        Set(value As Boolean)
            varFlagReferenceToSimulate = value
        End Set
    End Property

    ''' <summary>
    ''' Read back by a direct implicit conversion. An Int32 cell converts to Integer without
    ''' rounding.
    ''' </summary>
    Public Property HXVersion As Integer
        Get
            Return varHXVersion
        End Get
        Set(value As Integer)
            varHXVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Persisted as Int32, like HXVersion.
    ''' </summary>
    Public Property HXUARefSimChoice As Integer
        Get
            Return varHXUARefSimChoice
        End Get
        Set(value As Integer)
            varHXUARefSimChoice = value
        End Set
    End Property

    ''' <summary>
    ''' Loaded via CDbl then CInt, so a stored value of 1.5 comes back as 2 and 2.5 comes back as 2.
    ''' </summary>
    Public Property CondHeatExchangerType As Integer
        Get
            Return varCondHeatExchangerType
        End Get
        Set(value As Integer)
            varCondHeatExchangerType = value
        End Set
    End Property

    Public Property CondOptmizeChoice As Integer
        Get
            Return varCondOptmizeChoice
        End Get
        Set(value As Integer)
            varCondOptmizeChoice = value
        End Set
    End Property

    ''' <summary>
    ''' Has no column in the saved file. It is set only by callers of this property.
    ''' </summary>
    Public Property CondOptmizedDiamNCirc As Integer
        Get
            Return varCondOptmizedDiamNCirc
        End Get
        Set(value As Integer)
            varCondOptmizedDiamNCirc = value
        End Set
    End Property

    Public Property CondTubeType As Integer
        Get
            Return varCondTubeType
        End Get
        Set(value As Integer)
            varCondTubeType = value
        End Set
    End Property

    ''' <summary>
    ''' The Ref set and the Sim set below it are written to different columns. Changing one never
    ''' changes the other.
    ''' </summary>
    Public Property CondHTFinRef As Double
        Get
            Return varCondHTFinRef
        End Get
        Set(value As Double)
            varCondHTFinRef = value
        End Set
    End Property

    Public Property CondHTFoutRef As Double
        Get
            Return varCondHTFoutRef
        End Get
        Set(value As Double)
            varCondHTFoutRef = value
        End Set
    End Property

    ''' <summary>
    ''' Like every Double here, it is stored as a Double column, and an empty cell in a file would
    ''' fail the implicit conversion when loaded.
    ''' </summary>
    Public Property CondUARef As Double
        Get
            Return varCondUARef
        End Get
        Set(value As Double)
            varCondUARef = value
        End Set
    End Property

    Public Property CondDPRef As Double
        Get
            Return varCondDPRef
        End Get
        Set(value As Double)
            varCondDPRef = value
        End Set
    End Property

    ''' <summary>
    ''' The condenser uses Sub where the evaporator uses Sup, and the column names follow the
    ''' property names exactly.
    ''' </summary>
    Public Property CondSubRef As Double
        Get
            Return varCondSubRef
        End Get
        Set(value As Double)
            varCondSubRef = value
        End Set
    End Property

    Public Property CondDiamRef As Double
        Get
            Return varCondDiamRef
        End Get
        Set(value As Double)
            varCondDiamRef = value
        End Set
    End Property

    Public Property CondTubeLengthRef As Double
        Get
            Return varCondTubeLengthRef
        End Get
        Set(value As Double)
            varCondTubeLengthRef = value
        End Set
    End Property

    Public Property CondNumOfTubePerCircRef As Double
        Get
            Return varCondNumOfTubePerCircRef
        End Get
        Set(value As Double)
            varCondNumOfTubePerCircRef = value
        End Set
    End Property

    Public Property CondNumOfCircRef As Double
        Get
            Return varCondNumOfCircRef
        End Get
        Set(value As Double)
            varCondNumOfCircRef = value
        End Set
    End Property

    Public Property CondRefSideAreaRef As Double
        Get
            Return varCondRefSideAreaRef
        End Get
        Set(value As Double)
            varCondRefSideAreaRef = value
        End Set
    End Property

    Public Property CondHTFAreaRatioRef As Double
        Get
            Return varCondHTFAreaRatioRef
        End Get
        Set(value As Double)
            varCondHTFAreaRatioRef = value
        End Set
    End Property

    Public Property CondHTFAreaRef As Double
        Get
            Return varCondHTFAreaRef
        End Get
        Set(value As Double)
            varCondHTFAreaRef = value
        End Set
    End Property

    ''' <summary>
    ''' First Sim property of the condenser. Its column sits after all Ref columns in the CycleType
    ''' table.
    ''' </summary>
    Public Property CondHTFinSim As Double
        Get
            Return varCondHTFinSim
        End Get
        Set(value As Double)
            varCondHTFinSim = value
        End Set
    End Property

    Public Property CondHTFoutSim As Double
        Get
            Return varCondHTFoutSim
        End Get
        Set(value As Double)
            varCondHTFoutSim = value
        End Set
    End Property

    Public Property CondUASim As Double
        Get
            Return varCondUASim
        End Get
        Set(value As Double)
            varCondUASim = value
        End Set
    End Property

    Public Property CondDPSim As Double
        Get
            Return varCondDPSim
        End Get
        Set(value As Double)
            varCondDPSim = value
        End Set
    End Property

    Public Property CondSubSim As Double
        Get
            Return varCondSubSim
        End Get
        Set(value As Double)
            varCondSubSim = value
        End Set
    End Property

    Public Property CondDiamSim As Double
        Get
            Return varCondDiamSim
        End Get
        Set(value As Double)
            varCondDiamSim = value
        End Set
    End Property

    Public Property CondTubeLengthSim As Double
        Get
            Return varCondTubeLengthSim
        End Get
        Set(value As Double)
            varCondTubeLengthSim = value
        End Set
    End Property

    Public Property CondNumOfTubePerCircSim As Double
        Get
            Return varCondNumOfTubePerCircSim
        End Get
        Set(value As Double)
            varCondNumOfTubePerCircSim = value
        End Set
    End Property

    Public Property CondNumOfCircSim As Double
        Get
            Return varCondNumOfCircSim
        End Get
        Set(value As Double)
            varCondNumOfCircSim = value
        End Set
    End Property

    Public Property CondRefSideAreaSim As Double
        Get
            Return varCondRefSideAreaSim
        End Get
        Set(value As Double)
            varCondRefSideAreaSim = value
        End Set
    End Property

    Public Property CondHTFAreaRatioSim As Double
        Get
            Return varCondHTFAreaRatioSim
        End Get
        Set(value As Double)
            varCondHTFAreaRatioSim = value
        End Set
    End Property

    Public Property CondHTFAreaSim As Double
        Get
            Return varCondHTFAreaSim
        End Get
        Set(value As Double)
            varCondHTFAreaSim = value
        End Set
    End Property

    ''' <summary>
    ''' Saved whether or not GasCoolerImposePressure is True.
    ''' </summary>
    Public Property ImposedPressureGasCooler As Double
        Get
            Return varImposedPressureGasCooler
        End Get
        Set(value As Double)
            varImposedPressureGasCooler = value
        End Set
    End Property

    Public Property ExitTemperatureGasCooler As Double
        Get
            Return varExitTemperatureGasCooler
        End Get
        Set(value As Double)
            varExitTemperatureGasCooler = value
        End Set
    End Property

    ''' <summary>
    ''' One of the four Ref-only condenser values. It has a column in the file but no Sim
    ''' counterpart.
    ''' </summary>
    Public Property CondMassFluxRef As Double
        Get
            Return varCondMassFluxRef
        End Get
        Set(value As Double)
            varCondMassFluxRef = value
        End Set
    End Property

    Public Property CondRefSideThResistanceRef As Double
        Get
            Return varCondRefSideThResistanceRef
        End Get
        Set(value As Double)
            varCondRefSideThResistanceRef = value
        End Set
    End Property

    Public Property CondHTFSideThResistanceRef As Double
        Get
            Return varCondHTFSideThResistanceRef
        End Get
        Set(value As Double)
            varCondHTFSideThResistanceRef = value
        End Set
    End Property

    Public Property CondFricFacotrRef As Double
        Get
            Return varCondFricFacotrRef
        End Get
        Set(value As Double)
            varCondFricFacotrRef = value
        End Set
    End Property

    ''' <summary>
    ''' No file column exists for this value, so it is not persisted.
    ''' </summary>
    Public Property EvapVersion As Integer
        Get
            Return varEvapVersion
        End Get
        Set(value As Integer)
            varEvapVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Loaded through the same CDbl-then-CInt rounding as the condenser choices.
    ''' </summary>
    Public Property EvapHeatExchangerType As Integer
        Get
            Return varEvapHeatExchangerType
        End Get
        Set(value As Integer)
            varEvapHeatExchangerType = value
        End Set
    End Property

    Public Property EvapOptmizeChoice As Integer
        Get
            Return varEvapOptmizeChoice
        End Get
        Set(value As Integer)
            varEvapOptmizeChoice = value
        End Set
    End Property

    ''' <summary>
    ''' Like EvapVersion, this value is not saved or loaded.
    ''' </summary>
    Public Property EvapOptmizedDiamNCirc As Integer
        Get
            Return varEvapOptmizedDiamNCirc
        End Get
        Set(value As Integer)
            varEvapOptmizedDiamNCirc = value
        End Set
    End Property

    Public Property EvapTubeType As Integer
        Get
            Return varEvapTubeType
        End Get
        Set(value As Integer)
            varEvapTubeType = value
        End Set
    End Property

    ''' <summary>
    ''' Evaporator Ref values are persisted with the same column-per-property pattern as the
    ''' condenser.
    ''' </summary>
    Public Property EvapHTFinRef As Double
        Get
            Return varEvapHTFinRef
        End Get
        Set(value As Double)
            varEvapHTFinRef = value
        End Set
    End Property

    Public Property EvapHTFoutRef As Double
        Get
            Return varEvapHTFoutRef
        End Get
        Set(value As Double)
            varEvapHTFoutRef = value
        End Set
    End Property

    Public Property EvapUARef As Double
        Get
            Return varEvapUARef
        End Get
        Set(value As Double)
            varEvapUARef = value
        End Set
    End Property

    Public Property EvapDPRef As Double
        Get
            Return varEvapDPRef
        End Get
        Set(value As Double)
            varEvapDPRef = value
        End Set
    End Property

    Public Property EvapSupRef As Double
        Get
            Return varEvapSupRef
        End Get
        Set(value As Double)
            varEvapSupRef = value
        End Set
    End Property

    Public Property EvapDiamRef As Double
        Get
            Return varEvapDiamRef
        End Get
        Set(value As Double)
            varEvapDiamRef = value
        End Set
    End Property

    Public Property EvapTubeLengthRef As Double
        Get
            Return varEvapTubeLengthRef
        End Get
        Set(value As Double)
            varEvapTubeLengthRef = value
        End Set
    End Property

    Public Property EvapNumOfTubePerCircRef As Double
        Get
            Return varEvapNumOfTubePerCircRef
        End Get
        Set(value As Double)
            varEvapNumOfTubePerCircRef = value
        End Set
    End Property

    Public Property EvapNumOfCircRef As Double
        Get
            Return varEvapNumOfCircRef
        End Get
        Set(value As Double)
            varEvapNumOfCircRef = value
        End Set
    End Property

    Public Property EvapRefSideAreaRef As Double
        Get
            Return varEvapRefSideAreaRef
        End Get
        Set(value As Double)
            varEvapRefSideAreaRef = value
        End Set
    End Property

    Public Property EvapHTFAreaRatioRef As Double
        Get
            Return varEvapHTFAreaRatioRef
        End Get
        Set(value As Double)
            varEvapHTFAreaRatioRef = value
        End Set
    End Property

    Public Property EvapHTFAreaRef As Double
        Get
            Return varEvapHTFAreaRef
        End Get
        Set(value As Double)
            varEvapHTFAreaRef = value
        End Set
    End Property

    ''' <summary>
    ''' Start of the evaporator Sim values, stored in columns separate from the Ref ones.
    ''' </summary>
    Public Property EvapHTFinSim As Double
        Get
            Return varEvapHTFinSim
        End Get
        Set(value As Double)
            varEvapHTFinSim = value
        End Set
    End Property

    Public Property EvapHTFoutSim As Double
        Get
            Return varEvapHTFoutSim
        End Get
        Set(value As Double)
            varEvapHTFoutSim = value
        End Set
    End Property

    Public Property EvapUASim As Double
        Get
            Return varEvapUASim
        End Get
        Set(value As Double)
            varEvapUASim = value
        End Set
    End Property

    Public Property EvapDPSim As Double
        Get
            Return varEvapDPSim
        End Get
        Set(value As Double)
            varEvapDPSim = value
        End Set
    End Property

    Public Property EvapSupSim As Double
        Get
            Return varEvapSupSim
        End Get
        Set(value As Double)
            varEvapSupSim = value
        End Set
    End Property

    Public Property EvapDiamSim As Double
        Get
            Return varEvapDiamSim
        End Get
        Set(value As Double)
            varEvapDiamSim = value
        End Set
    End Property

    Public Property EvapTubeLengthSim As Double
        Get
            Return varEvapTubeLengthSim
        End Get
        Set(value As Double)
            varEvapTubeLengthSim = value
        End Set
    End Property

    Public Property EvapNumOfTubePerCircSim As Double
        Get
            Return varEvapNumOfTubePerCircSim
        End Get
        Set(value As Double)
            varEvapNumOfTubePerCircSim = value
        End Set
    End Property

    Public Property EvapNumOfCircSim As Double
        Get
            Return varEvapNumOfCircSim
        End Get
        Set(value As Double)
            varEvapNumOfCircSim = value
        End Set
    End Property

    Public Property EvapRefSideAreaSim As Double
        Get
            Return varEvapRefSideAreaSim
        End Get
        Set(value As Double)
            varEvapRefSideAreaSim = value
        End Set
    End Property

    Public Property EvapHTFAreaRatioSim As Double
        Get
            Return varEvapHTFAreaRatioSim
        End Get
        Set(value As Double)
            varEvapHTFAreaRatioSim = value
        End Set
    End Property

    Public Property EvapHTFAreaSim As Double
        Get
            Return varEvapHTFAreaSim
        End Get
        Set(value As Double)
            varEvapHTFAreaSim = value
        End Set
    End Property

    ''' <summary>
    ''' Ref-only evaporator values. Each has its own Double column.
    ''' </summary>
    Public Property EvapMassFluxRef As Double
        Get
            Return varEvapMassFluxRef
        End Get
        Set(value As Double)
            varEvapMassFluxRef = value
        End Set
    End Property

    Public Property EvapRefSideThResistanceRef As Double
        Get
            Return varEvapRefSideThResistanceRef
        End Get
        Set(value As Double)
            varEvapRefSideThResistanceRef = value
        End Set
    End Property

    Public Property EvapHTFSideThResistanceRef As Double
        Get
            Return varEvapHTFSideThResistanceRef
        End Get
        Set(value As Double)
            varEvapHTFSideThResistanceRef = value
        End Set
    End Property

    Public Property EvapFricFacotrRef As Double
        Get
            Return varEvapFricFacotrRef
        End Get
        Set(value As Double)
            varEvapFricFacotrRef = value
        End Set
    End Property

    ''' <summary>
    ''' Saved as Boolean. No code here makes the efficiency values below depend on this flag.
    ''' </summary>
    Public Property FlagCompEfficiencies As Boolean
        Get
            Return varFlagCompEfficiencies
        End Get
        Set(value As Boolean)
            varFlagCompEfficiencies = value
        End Set
    End Property

    ''' <summary>
    ''' Narrowed from the Int64 column on load; values that started as an Integer always fit.
    ''' </summary>
    Public Property CompressorMapSelectedValue As Integer
        Get
            Return varCompressorMapSelectedValue
        End Get
        Set(value As Integer)
            varCompressorMapSelectedValue = value
        End Set
    End Property

    ''' <summary>
    ''' Integer with an Int32 column, read back by direct implicit conversion.
    ''' </summary>
    Public Property OptMultiplerCapacity As Integer
        Get
            Return varOptMultiplerCapacity
        End Get
        Set(value As Integer)
            varOptMultiplerCapacity = value
        End Set
    End Property


    ''' <summary>
    ''' Stored next to CapacityMultiplier. The two are saved as separate Doubles and never combined
    ''' here.
    ''' </summary>
    Public Property CoolingCapacity As Double
        Get
            Return varCoolingCapacity
        End Get
        Set(value As Double)
            varCoolingCapacity = value
        End Set
    End Property

    Public Property CapacityMultiplier As Double
        Get
            Return varCapacityMultiplier
        End Get
        Set(value As Double)
            varCapacityMultiplier = value
        End Set
    End Property

    Public Property SuctionLineDT As Double
        Get
            Return varSuctionLineDT
        End Get
        Set(value As Double)
            varSuctionLineDT = value
        End Set
    End Property

    Public Property DischargeLineDt As Double
        Get
            Return varDischargeLineDt
        End Get
        Set(value As Double)
            varDischargeLineDt = value
        End Set
    End Property

    Public Property IndoorFanPower As Double
        Get
            Return varIndoorFanPower
        End Get
        Set(value As Double)
            varIndoorFanPower = value
        End Set
    End Property

    Public Property OutdoorFanPower As Double
        Get
            Return varOutdoorFanPower
        End Get
        Set(value As Double)
            varOutdoorFanPower = value
        End Set
    End Property

    Public Property PowerForControls As Double
        Get
            Return varPowerForControls
        End Get
        Set(value As Double)
            varPowerForControls = value
        End Set
    End Property

    ''' <summary>
    ''' Although it is an Integer, it sits among the Double power values. Its column is Int32.
    ''' </summary>
    Public Property ElectricMotorWasterHeat As Integer
        Get
            Return varElectricMotorWasterHeat
        End Get
        Set(value As Integer)
            varElectricMotorWasterHeat = value
        End Set
    End Property


    ''' <summary>
    ''' Persisted in the column CompAssignSecStageIsEfficiency_1.
    ''' </summary>
    Public Property FirstCompressorAssignSecStageIsEfficiency As Boolean
        Get
            Return varFirstCompressorAssignSecStageIsEfficiency
        End Get
        Set(value As Boolean)
            varFirstCompressorAssignSecStageIsEfficiency = value
        End Set
    End Property

    ''' <summary>
    ''' Persisted in the column CompAssignSecStageIsEfficiency_2.
    ''' </summary>
    Public Property SecondCompressorAssignSecStageIsEfficiency As Boolean
        Get
            Return varSecondCompressorAssignSecStageIsEfficiency
        End Get
        Set(value As Boolean)
            varSecondCompressorAssignSecStageIsEfficiency = value
        End Set
    End Property

    Public Property IsFirsEffLP As Double
        Get
            Return varIsFirsEffLP
        End Get
        Set(value As Double)
            varIsFirsEffLP = value
        End Set
    End Property

    ''' <summary>
    ''' LoadFile reads this flag inside its own Try, so it may be absent from a file without failing
    ''' the load.
    ''' </summary>
    Public Property FlagPressureRatioCheck As Boolean
        Get
            Return varFlagPressureRatioCheck
        End Get
        Set(value As Boolean)
            varFlagPressureRatioCheck = value
        End Set
    End Property

    Public Property VolEffLP As Double
        Get
            Return varVolEffLP
        End Get
        Set(value As Double)
            varVolEffLP = value
        End Set
    End Property

    Public Property ElectEffLP As Double
        Get
            Return varElectEffLP
        End Get
        Set(value As Double)
            varElectEffLP = value
        End Set
    End Property

    Public Property SecondStageIsEffLP As Double
        Get
            Return varSecondStageIsEffLP
        End Get
        Set(value As Double)
            varSecondStageIsEffLP = value
        End Set
    End Property

    ''' <summary>
    ''' The HP values mirror the LP values one for one. Each has its own column.
    ''' </summary>
    Public Property IsFirsEffHP As Double
        Get
            Return varIsFirsEffHP
        End Get
        Set(value As Double)
            varIsFirsEffHP = value
        End Set
    End Property

    Public Property VolEffHP As Double
        Get
            Return varVolEffHP
        End Get
        Set(value As Double)
            varVolEffHP = value
        End Set
    End Property

    Public Property ElectEffHP As Double
        Get
            Return varElectEffHP
        End Get
        Set(value As Double)
            varElectEffHP = value
        End Set
    End Property

    Public Property SecondStageIsEffHP As Double
        Get
            Return varSecondStageIsEffHP
        End Get
        Set(value As Double)
            varSecondStageIsEffHP = value
        End Set
    End Property

#End Region

#Region "Function"

    ''' <summary>
    ''' Builds a DataSet from the current property values and writes it to Address with its schema.
    ''' The column names used here are the keys LoadFile reads back, so renaming a column makes
    ''' files already on disk fail to load.
    ''' </summary>
    Friend Sub SaveFile(ByVal Address As String)

        ' Built fresh on every call. Only the XML file outlives the call, so repeated saves never
        ' accumulate tables.
        Dim CycleTypeBoundaryConditions As New DataSet()
        'Refresh Datatable to save
        Call BordConditions.ReadClassPreferencesToSaveIntoAFile()
        ' Copy is needed because a DataTable can belong to only one DataSet. Adding the original
        ' table would throw an ArgumentException if it already sits in another DataSet.
        CycleTypeBoundaryConditions.Tables.Add(DataTableVersion.Copy)

        ' This copy is taken after the refresh call above, so the file receives the current
        ' values. Moving the copy before that call would save whatever the table held previously.
        CycleTypeBoundaryConditions.Tables.Add(BordConditions.TabToSave.Copy)


        ' LoadFile looks up these two tables by name. The names must stay exactly RefMix and
        ' CycleType.
        CycleTypeBoundaryConditions.Tables.Add("RefMix")
        ' Tables.Add with a name throws DuplicateNameException if a table of that name already
        ' exists in the set. Neither copied table above may therefore be named RefMix or
        ' CycleType.
        CycleTypeBoundaryConditions.Tables.Add("CycleType")

        ' All 27 RefMix columns are typed before any row exists. Assigning a value that cannot be
        ' converted to a column's type makes that row assignment throw ArgumentException, and
        ' nothing is written to disk.
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("TypeRefrigerant", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("SelectedIndex", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("SelectedFluiIndex_0", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("SelectedFluiIndex_1", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("SelectedFluiIndex_2", Type.GetType("System.String"))
        ' Descriptive text columns come first. Each numeric fluid property further down has a
        ' string twin, such as wmstring next to wm.
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("fluid", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("cas", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("fullname", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("chemname", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("FileName", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("junk", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("wmstring", Type.GetType("System.String"))
        ' The numeric twins are Doubles, and each is written next to its string form. Both forms
        ' are saved and both are read back.
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("wm", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("tnbptstring", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("tnbpt", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("tcstring", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("tc", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("pcstring", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("pc", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("dcstring", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("dc", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("acfstring", Type.GetType("System.String"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("acf", Type.GetType("System.Double"))
        ' On row 0 of a mixture, nc is the number of component rows that follow it.
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("nc", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("comp", Type.GetType("System.String"))
        ' X and WmElements are per-component values. They are filled only on component rows.
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("X", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("RefMix").Columns.Add("WmElements", Type.GetType("System.Double"))

        ' i and TmpRow are reused for every row built below. Each NewRow call starts a fresh row,
        ' so nothing carries over from the row added before it.
        Dim i As Integer
        ' Declared without a value. Each branch assigns it with NewRow before use.
        Dim TmpRow As DataRow


        ' RefMix is filled only for TypeRefrigerant 0, 1 or 2. Any other value saves the table
        ' with its columns but no rows, and LoadFile needs at least row 0 of this table to read
        ' TypeRefrigerant back.
        If TypeRefrigerant = 0 Then
            ' NewRow gives a detached row with this table's columns. Every column not assigned
            ' below stays DBNull, and Rows.Add is what makes it part of the table.
            TmpRow = CycleTypeBoundaryConditions.Tables("RefMix").NewRow
            ' The value written here is the first thing LoadFile reads from the file.
            TmpRow("TypeRefrigerant") = TypeRefrigerant
            TmpRow("SelectedIndex") = SelectedIndex
            ' SelectedFluidName must hold index 2. A shorter array throws IndexOutOfRangeException
            ' here, before WriteXml, so the file on disk is left untouched.
            TmpRow("SelectedFluiIndex_0") = SelectedFluidName(0)
            TmpRow("SelectedFluiIndex_1") = SelectedFluidName(1)
            TmpRow("SelectedFluiIndex_2") = SelectedFluidName(2)

            ' A pure fluid takes one row only. Its comp, X and WmElements columns stay empty,
            ' because those columns describe mixture components.
            TmpRow("fluid") = PureFluidFeatureIstance.FluidFeature.fluid
            TmpRow("cas") = PureFluidFeatureIstance.FluidFeature.cas
            TmpRow("fullname") = PureFluidFeatureIstance.FluidFeature.fullname
            TmpRow("chemname") = PureFluidFeatureIstance.FluidFeature.chemname
            TmpRow("FileName") = PureFluidFeatureIstance.FluidFeature.FileName
            TmpRow("junk") = PureFluidFeatureIstance.FluidFeature.junk
            TmpRow("wmstring") = PureFluidFeatureIstance.FluidFeature.wmstring
            ' A numeric column: the pure fluid's wm must convert to Double or the assignment
            ' throws.
            TmpRow("wm") = PureFluidFeatureIstance.FluidFeature.wm
            TmpRow("tnbptstring") = PureFluidFeatureIstance.FluidFeature.tnbptstring
            TmpRow("tnbpt") = PureFluidFeatureIstance.FluidFeature.tnbpt
            TmpRow("tcstring") = PureFluidFeatureIstance.FluidFeature.tcstring
            TmpRow("tc") = PureFluidFeatureIstance.FluidFeature.tc
            TmpRow("pcstring") = PureFluidFeatureIstance.FluidFeature.pcstring
            TmpRow("pc") = PureFluidFeatureIstance.FluidFeature.pc
            TmpRow("dcstring") = PureFluidFeatureIstance.FluidFeature.dcstring
            TmpRow("dc") = PureFluidFeatureIstance.FluidFeature.dc
            TmpRow("acfstring") = PureFluidFeatureIstance.FluidFeature.acfstring
            TmpRow("acf") = PureFluidFeatureIstance.FluidFeature.acf
            ' nc is written for a pure fluid as well, and the pure path of LoadFile reads it back.
            TmpRow("nc") = PureFluidFeatureIstance.FluidFeature.nc

            ' For a pure fluid, RefMix ends with exactly one row.
            CycleTypeBoundaryConditions.Tables("RefMix").Rows.Add(TmpRow)
        ElseIf TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            ' Values 1 and 2 take the same path. Row 0 holds the mixture as a whole, and the loop
            ' below adds one row per component after it.
            TmpRow = CycleTypeBoundaryConditions.Tables("RefMix").NewRow
            TmpRow("TypeRefrigerant") = TypeRefrigerant
            TmpRow("SelectedIndex") = SelectedIndex
            TmpRow("SelectedFluiIndex_0") = SelectedFluidName(0)
            TmpRow("SelectedFluiIndex_1") = SelectedFluidName(1)
            TmpRow("SelectedFluiIndex_2") = SelectedFluidName(2)

            ' Row 0 takes mixture-wide data from MixtureFeature. The per-component data comes from
            ' FluidsFeature in the loop below.
            TmpRow("fluid") = MixtureFeatureIstance.MixtureFeature.fluid
            TmpRow("cas") = MixtureFeatureIstance.MixtureFeature.cas
            TmpRow("fullname") = MixtureFeatureIstance.MixtureFeature.fullname
            TmpRow("chemname") = MixtureFeatureIstance.MixtureFeature.chemname
            TmpRow("FileName") = MixtureFeatureIstance.MixtureFeature.FileName
            TmpRow("junk") = MixtureFeatureIstance.MixtureFeature.junk
            TmpRow("wmstring") = MixtureFeatureIstance.MixtureFeature.wmstring
            TmpRow("wm") = MixtureFeatureIstance.MixtureFeature.wm
            TmpRow("tnbptstring") = MixtureFeatureIstance.MixtureFeature.tnbptstring
            TmpRow("tnbpt") = MixtureFeatureIstance.MixtureFeature.tnbpt
            TmpRow("tcstring") = MixtureFeatureIstance.MixtureFeature.tcstring
            TmpRow("tc") = MixtureFeatureIstance.MixtureFeature.tc
            TmpRow("pcstring") = MixtureFeatureIstance.MixtureFeature.pcstring
            TmpRow("pc") = MixtureFeatureIstance.MixtureFeature.pc
            TmpRow("dcstring") = MixtureFeatureIstance.MixtureFeature.dcstring
            TmpRow("dc") = MixtureFeatureIstance.MixtureFeature.dc
            TmpRow("acfstring") = MixtureFeatureIstance.MixtureFeature.acfstring
            TmpRow("acf") = MixtureFeatureIstance.MixtureFeature.acf
            ' The loop below uses this same nc as its bound, so the nc stored on row 0 always
            ' equals the number of component rows written. For example, nc of 2 writes rows 0, 1
            ' and 2.
            TmpRow("nc") = MixtureFeatureIstance.MixtureFeature.nc

            ' Row 0 must be added before the component rows, because LoadFile reads component i
            ' from row i + 1. For example, a three-component mixture writes four rows: row 0 for
            ' the mixture and rows 1 to 3 for components 0 to 2.
            CycleTypeBoundaryConditions.Tables("RefMix").Rows.Add(TmpRow)

            ' Runs nc times, so nc of 0 adds no component rows. comp, X, WmElements and
            ' FluidsFeature must each hold at least nc entries, or the loop indexes past their
            ' end.
            For i = 0 To MixtureFeatureIstance.MixtureFeature.nc - 1
                ' A new row for each component. Values from the previous component row are not
                ' carried over.
                TmpRow = CycleTypeBoundaryConditions.Tables("RefMix").NewRow

                ' Only component rows fill comp, X and WmElements. On row 0 these columns stay
                ' empty.
                TmpRow("comp") = MixtureFeatureIstance.MixtureFeature.comp(i)
                TmpRow("X") = MixtureFeatureIstance.MixtureFeature.X(i)
                TmpRow("WmElements") = MixtureFeatureIstance.MixtureFeature.WmElements(i)

                ' Each component row repeats the selection fields from row 0. LoadFile reads these
                ' fields only from row 0, so the copies here are not used on loading.
                TmpRow("TypeRefrigerant") = TypeRefrigerant
                TmpRow("SelectedIndex") = SelectedIndex
                TmpRow("SelectedFluiIndex_0") = SelectedFluidName(0)
                TmpRow("SelectedFluiIndex_1") = SelectedFluidName(1)
                TmpRow("SelectedFluiIndex_2") = SelectedFluidName(2)


                ' Component rows leave FileName and nc empty. Both are written only on row 0, and
                ' LoadFile reads neither from a component row.
                TmpRow("fluid") = MixtureFeatureIstance.FluidsFeature(i).fluid
                TmpRow("cas") = MixtureFeatureIstance.FluidsFeature(i).cas
                TmpRow("fullname") = MixtureFeatureIstance.FluidsFeature(i).fullname
                TmpRow("chemname") = MixtureFeatureIstance.FluidsFeature(i).chemname
                TmpRow("junk") = MixtureFeatureIstance.FluidsFeature(i).junk
                TmpRow("wmstring") = MixtureFeatureIstance.FluidsFeature(i).wmstring
                ' Component rows take wm and the other properties from FluidsFeature(i), not from
                ' the mixture-wide MixtureFeature.
                TmpRow("wm") = MixtureFeatureIstance.FluidsFeature(i).wm

                ' The critical and boiling values follow in the same string-then-number pairs as
                ' on row 0.
                TmpRow("tnbptstring") = MixtureFeatureIstance.FluidsFeature(i).tnbptstring
                TmpRow("tnbpt") = MixtureFeatureIstance.FluidsFeature(i).tnbpt
                TmpRow("tcstring") = MixtureFeatureIstance.FluidsFeature(i).tcstring
                TmpRow("tc") = MixtureFeatureIstance.FluidsFeature(i).tc
                TmpRow("pcstring") = MixtureFeatureIstance.FluidsFeature(i).pcstring
                TmpRow("pc") = MixtureFeatureIstance.FluidsFeature(i).pc
                TmpRow("dcstring") = MixtureFeatureIstance.FluidsFeature(i).dcstring
                TmpRow("dc") = MixtureFeatureIstance.FluidsFeature(i).dc
                TmpRow("acfstring") = MixtureFeatureIstance.FluidsFeature(i).acfstring
                TmpRow("acf") = MixtureFeatureIstance.FluidsFeature(i).acf

                ' Rows are stored in the order of Rows.Add, so component i lands at row i + 1,
                ' which is where LoadFile looks for it.
                CycleTypeBoundaryConditions.Tables("RefMix").Rows.Add(TmpRow)
            Next
        End If


        ' Column types here decide how ReadXml with ReadSchema types each value on loading.
        ' CompressorMapSelectedValue is typed Int64 even though its property is Integer.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CycleType", Type.GetType("System.Int32"))
        ' The CycleType table is given a typed column for every persisted scalar. A column missing
        ' here but still read in LoadFile would make loading throw.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IncludeLquidVaporIHX", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IHXEffectiveness", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("ImposeIntermediatePressure", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IntermediatePressure", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IntermediatePressureHP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IntermediatePressureLP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("Transcritical", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("FlagReferenceToSimulate", Type.GetType("System.Boolean"))
        ' HXUARefSimChoice and HXVersion are Int32 columns and are read back without rounding.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("HXUARefSimChoice", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("HXVersion", Type.GetType("System.Int32"))
        ' The three condenser choices are Int32 here, yet LoadFile passes them through CDbl and
        ' CInt, which also accepts a Double stored in the cell.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondOptmizeChoice", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHeatExchangerType", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondTubeType", Type.GetType("System.Int32"))
        ' Condenser Ref columns. Their order here decides their order in the file, not their
        ' meaning.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFinRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFoutRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondSubRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondUARef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondDPRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondDiamRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondTubeLengthRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondNumOfTubePerCircRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondNumOfCircRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondRefSideAreaRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFAreaRatioRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFAreaRef", Type.GetType("System.Double"))
        ' Condenser Sim columns, each distinct from its Ref column.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFinSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFoutSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondSubSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondUASim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondDPSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondDiamSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondTubeLengthSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondNumOfTubePerCircSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondNumOfCircSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondRefSideAreaSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFAreaRatioSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFAreaSim", Type.GetType("System.Double"))
        ' The four Ref-only condenser columns.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondMassFluxRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondRefSideThResistanceRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondHTFSideThResistanceRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CondFricFacotrRef", Type.GetType("System.Double"))
        ' Gas cooler columns sit between the condenser and evaporator groups.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("GasCoolerImposePressure", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("ImposedPressureGasCooler", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("ExitTemperatureGasCooler", Type.GetType("System.Double"))
        ' Evaporator choice columns, also loaded through CDbl and CInt.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapOptmizeChoice", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHeatExchangerType", Type.GetType("System.Int32"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapTubeType", Type.GetType("System.Int32"))
        ' Evaporator Ref columns, with Sup where the condenser uses Sub.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFinRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFoutRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapSupRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapUARef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapDPRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapDiamRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapTubeLengthRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapNumOfTubePerCircRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapNumOfCircRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapRefSideAreaRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFAreaRatioRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFAreaRef", Type.GetType("System.Double"))
        ' Evaporator Sim columns.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFinSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFoutSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapSupSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapUASim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapDPSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapDiamSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapTubeLengthSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapNumOfTubePerCircSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapNumOfCircSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapRefSideAreaSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFAreaRatioSim", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFAreaSim", Type.GetType("System.Double"))
        ' Ref-only evaporator columns.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapMassFluxRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapRefSideThResistanceRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapHTFSideThResistanceRef", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("EvapFricFacotrRef", Type.GetType("System.Double"))
        ' The compressor columns start here. The two assignment flags use the _1 and _2 names
        ' rather than their property names.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("FlagCompEfficiencies", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CompAssignSecStageIsEfficiency_1", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CompAssignSecStageIsEfficiency_2", Type.GetType("System.Boolean"))
        ' LP efficiencies. FlagPressureRatioCheck sits among them in the column order.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IsFirsEffLP", Type.GetType("System.Double"))
        ' Saved in every file written here. The load fallback exists for files that lack this
        ' column.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("FlagPressureRatioCheck", Type.GetType("System.Boolean"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("VolEffLP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("ElectEffLP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("SecondStageIsEffLP", Type.GetType("System.Double"))
        ' HP efficiencies, the same four quantities as the LP set.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IsFirsEffHP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("VolEffHP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("ElectEffHP", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("SecondStageIsEffHP", Type.GetType("System.Double"))
        ' The property is Integer, so any value saved here fits back into Int32 when LoadFile
        ' narrows it.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CompressorMapSelectedValue", Type.GetType("System.Int64"))
        ' The capacity and auxiliary power columns follow the compressor map value.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("OptMultiplerCapacity", Type.GetType("System.Int32"))
        ' CoolingCapacity and CapacityMultiplier are separate Double columns and are never
        ' combined here.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CoolingCapacity", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("CapacityMultiplier", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("SuctionLineDT", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("DischargeLineDt", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("IndoorFanPower", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("OutdoorFanPower", Type.GetType("System.Double"))
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("PowerForControls", Type.GetType("System.Double"))
        ' ElectricMotorWasterHeat is the last column, and it is Int32 to match its Integer
        ' property.
        CycleTypeBoundaryConditions.Tables("CycleType").Columns.Add("ElectricMotorWasterHeat", Type.GetType("System.Int32"))


        ' CycleType always holds exactly one row. LoadFile reads only row 0.
        TmpRow = CycleTypeBoundaryConditions.Tables("CycleType").NewRow
        ' Each property value is boxed into its column. Values come from the properties, not the
        ' private fields, although here the two hold the same data.
        TmpRow("CycleType") = CycleType
        TmpRow("IncludeLquidVaporIHX") = IncludeLquidVaporIHX
        TmpRow("IHXEffectiveness") = IHXEffectiveness
        TmpRow("ImposeIntermediatePressure") = ImposeIntermediatePressure
        TmpRow("IntermediatePressure") = IntermediatePressure
        TmpRow("IntermediatePressureHP") = IntermediatePressureHP
        TmpRow("IntermediatePressureLP") = IntermediatePressureLP
        TmpRow("Transcritical") = Transcritical
        TmpRow("FlagReferenceToSimulate") = FlagReferenceToSimulate
        ' Int32 columns receive the Integer properties unchanged.
        TmpRow("HXUARefSimChoice") = HXUARefSimChoice
        TmpRow("HXVersion") = HXVersion

        ' The three condenser choices are written as whole numbers. LoadFile's rounding only
        ' changes a value that reached the file as a fraction.
        TmpRow("CondOptmizeChoice") = CondOptmizeChoice
        TmpRow("CondHeatExchangerType") = CondHeatExchangerType
        TmpRow("CondTubeType") = CondTubeType


        ' Condenser Ref values. Every Ref column is filled, so none of them is DBNull in the saved
        ' row.
        TmpRow("CondHTFinRef") = CondHTFinRef
        TmpRow("CondHTFoutRef") = CondHTFoutRef
        TmpRow("CondSubRef") = CondSubRef
        TmpRow("CondUARef") = CondUARef
        TmpRow("CondDPRef") = CondDPRef
        TmpRow("CondHTFAreaRef") = CondHTFAreaRef
        TmpRow("CondDiamRef") = CondDiamRef
        TmpRow("CondTubeLengthRef") = CondTubeLengthRef
        TmpRow("CondNumOfTubePerCircRef") = CondNumOfTubePerCircRef
        TmpRow("CondNumOfCircRef") = CondNumOfCircRef
        TmpRow("CondRefSideAreaRef") = CondRefSideAreaRef
        TmpRow("CondHTFAreaRatioRef") = CondHTFAreaRatioRef
        TmpRow("CondHTFAreaRef") = CondHTFAreaRef

        ' Condenser Sim values, written from the Sim properties only.
        TmpRow("CondHTFinSim") = CondHTFinSim
        TmpRow("CondHTFoutSim") = CondHTFoutSim
        TmpRow("CondSubSim") = CondSubSim
        TmpRow("CondUASim") = CondUASim
        TmpRow("CondDPSim") = CondDPSim
        TmpRow("CondHTFAreaSim") = CondHTFAreaSim
        TmpRow("CondDiamSim") = CondDiamSim
        TmpRow("CondTubeLengthSim") = CondTubeLengthSim
        TmpRow("CondNumOfTubePerCircSim") = CondNumOfTubePerCircSim
        TmpRow("CondNumOfCircSim") = CondNumOfCircSim
        TmpRow("CondRefSideAreaSim") = CondRefSideAreaSim
        TmpRow("CondHTFAreaRatioSim") = CondHTFAreaRatioSim
        TmpRow("CondHTFAreaSim") = CondHTFAreaSim

        ' The Ref-only condenser values, followed by the gas cooler settings.
        TmpRow("CondMassFluxRef") = CondMassFluxRef
        TmpRow("CondRefSideThResistanceRef") = CondRefSideThResistanceRef
        TmpRow("CondHTFSideThResistanceRef") = CondHTFSideThResistanceRef
        TmpRow("CondFricFacotrRef") = CondFricFacotrRef
        ' The gas cooler flag and its two values are written regardless of Transcritical.
        TmpRow("GasCoolerImposePressure") = GasCoolerImposePressure
        TmpRow("ImposedPressureGasCooler") = ImposedPressureGasCooler
        TmpRow("ExitTemperatureGasCooler") = ExitTemperatureGasCooler

        ' Evaporator choices, then the Ref set.
        TmpRow("EvapOptmizeChoice") = EvapOptmizeChoice
        TmpRow("EvapHeatExchangerType") = EvapHeatExchangerType
        TmpRow("EvapTubeType") = EvapTubeType
        TmpRow("EvapHTFinRef") = EvapHTFinRef
        TmpRow("EvapHTFoutRef") = EvapHTFoutRef
        TmpRow("EvapSupRef") = EvapSupRef
        TmpRow("EvapUARef") = EvapUARef
        TmpRow("EvapDPRef") = EvapDPRef
        TmpRow("EvapHTFAreaRef") = EvapHTFAreaRef
        TmpRow("EvapDiamRef") = EvapDiamRef
        TmpRow("EvapTubeLengthRef") = EvapTubeLengthRef
        TmpRow("EvapNumOfTubePerCircRef") = EvapNumOfTubePerCircRef
        TmpRow("EvapNumOfCircRef") = EvapNumOfCircRef
        TmpRow("EvapRefSideAreaRef") = EvapRefSideAreaRef
        TmpRow("EvapHTFAreaRatioRef") = EvapHTFAreaRatioRef
        TmpRow("EvapHTFAreaRef") = EvapHTFAreaRef

        ' Evaporator Sim values, then the Ref-only evaporator values.
        TmpRow("EvapHTFinSim") = EvapHTFinSim
        TmpRow("EvapHTFoutSim") = EvapHTFoutSim
        TmpRow("EvapSupSim") = EvapSupSim
        TmpRow("EvapUASim") = EvapUASim
        TmpRow("EvapDPSim") = EvapDPSim
        TmpRow("EvapHTFAreaSim") = EvapHTFAreaSim
        TmpRow("EvapDiamSim") = EvapDiamSim
        TmpRow("EvapTubeLengthSim") = EvapTubeLengthSim
        TmpRow("EvapNumOfTubePerCircSim") = EvapNumOfTubePerCircSim
        TmpRow("EvapNumOfCircSim") = EvapNumOfCircSim
        TmpRow("EvapRefSideAreaSim") = EvapRefSideAreaSim
        TmpRow("EvapHTFAreaRatioSim") = EvapHTFAreaRatioSim
        TmpRow("EvapHTFAreaSim") = EvapHTFAreaSim
        TmpRow("EvapMassFluxRef") = EvapMassFluxRef
        TmpRow("EvapRefSideThResistanceRef") = EvapRefSideThResistanceRef
        TmpRow("EvapHTFSideThResistanceRef") = EvapHTFSideThResistanceRef
        TmpRow("EvapFricFacotrRef") = EvapFricFacotrRef

        ' The two assignment flags go into the _1 and _2 columns, in the same order that LoadFile
        ' reads them back.
        TmpRow("FlagCompEfficiencies") = FlagCompEfficiencies
        ' Column _1 takes the first compressor's flag and column _2 takes the second's. Swapping
        ' these lines would swap the flags in every file saved afterwards.
        TmpRow("CompAssignSecStageIsEfficiency_1") = FirstCompressorAssignSecStageIsEfficiency
        TmpRow("CompAssignSecStageIsEfficiency_2") = SecondCompressorAssignSecStageIsEfficiency
        TmpRow("IsFirsEffLP") = IsFirsEffLP
        TmpRow("FlagPressureRatioCheck") = FlagPressureRatioCheck
        TmpRow("VolEffLP") = VolEffLP
        TmpRow("ElectEffLP") = ElectEffLP
        TmpRow("SecondStageIsEffLP") = SecondStageIsEffLP
        ' HP efficiencies are written after all LP ones, matching their column order.
        TmpRow("IsFirsEffHP") = IsFirsEffHP
        TmpRow("VolEffHP") = VolEffHP
        TmpRow("ElectEffHP") = ElectEffHP
        TmpRow("SecondStageIsEffHP") = SecondStageIsEffHP

        ' The Integer is widened into the Int64 column without loss.
        TmpRow("CompressorMapSelectedValue") = CompressorMapSelectedValue
        ' The remaining scalars are written in the same order as their columns.
        TmpRow("OptMultiplerCapacity") = OptMultiplerCapacity
        TmpRow("CoolingCapacity") = CoolingCapacity
        TmpRow("CapacityMultiplier") = CapacityMultiplier
        TmpRow("SuctionLineDT") = SuctionLineDT
        TmpRow("DischargeLineDt") = DischargeLineDt
        TmpRow("IndoorFanPower") = IndoorFanPower
        TmpRow("OutdoorFanPower") = OutdoorFanPower
        TmpRow("PowerForControls") = PowerForControls
        ' Last column of the row. After this, every CycleType column holds a value.
        TmpRow("ElectricMotorWasterHeat") = ElectricMotorWasterHeat

        ' The row is added once, after every cell is set.
        CycleTypeBoundaryConditions.Tables("CycleType").Rows.Add(TmpRow)

        ' Only ExamplesFolder is created here. WriteXml still needs the folder named in Address to
        ' exist, and fails if it does not.
        If Not My.Computer.FileSystem.DirectoryExists(ExamplesFolder) Then
            ' My.Computer.FileSystem.CreateDirectory also creates any missing parent folders of
            ' ExamplesFolder.
            My.Computer.FileSystem.CreateDirectory(ExamplesFolder)
        End If

        ' WriteSchema embeds the column types in the file. Because of this, LoadFile's ReadSchema
        ' restores Int32, Double and Boolean values instead of plain strings.
        CycleTypeBoundaryConditions.WriteXml(Address, XmlWriteMode.WriteSchema)

    End Sub

    ''' <summary>
    ''' Reads a file written by SaveFile and copies its values into the properties. If reading the
    ''' file fails, the user is shown a message and no property is changed. Once reading succeeds,
    ''' the properties are replaced one by one. An exception on a later column leaves the earlier
    ''' properties already overwritten.
    ''' </summary>
    Friend Sub LoadFile(ByVal Address As String)
        ' Local to the call. A failed read in the Try below discards it, and nothing here keeps a
        ' reference to it.
        Dim CycleTypeBoundaryConditions As New DataSet()
        ' Used only on the TypeRefrigerant 0 path. It is filled field by field, then handed to
        ' SetProperties.
        Dim PureFluidToLoad As New GlobalModule.FluidFeatureSTR
        ' Declared without a size. It is sized only in the mixture branch, by the ReDim below.
        Dim FluidToLoad() As GlobalModule.FluidFeatureSTR
        ' Collects row 0's mixture-wide fields plus the per-component comp, X and WmElements
        ' arrays.
        Dim MixtureToLoad As New GlobalModule.FluidFeatureSTR

        ' Loop counter for the component rows.
        Dim i As Integer
        ' Assigning the Version cell converts it to Double, so a non-numeric Version throws
        ' InvalidCastException.
        Dim LoadFileVersion As Double

        Try
            ' The DataSet is local, so a failed read leaves nothing half-built. No property has
            ' been assigned before this point.
            CycleTypeBoundaryConditions.ReadXml(Address, XmlReadMode.ReadSchema)
        Catch ex As System.IO.FileNotFoundException
            ' Each Catch shows a message and returns. The caller gets no exception and no return
            ' value that signals the failure.
            MsgBox("The file that you are trying to open has not been found.")
            ' Returning here, before any property assignment, keeps the object unchanged after a
            ' missing file.
            Exit Sub
        Catch ex As System.IO.FileLoadException
            ' Also returns before any property is touched.
            MsgBox("The file that you are trying to open cannot be load.")
            Exit Sub
        Catch ex As Exception
            ' This also covers a missing folder, malformed XML content (XmlException) and any
            ' other read error. The message includes the path that was tried.
            MsgBox("An unknown error occurred while reading file: " & Address & Chr(13) & Chr(10) & ". Please report it to support@cycle-tools.example.")
            ' Every other read failure ends here, again before any property is changed.
            Exit Sub
        End Try

        ' The file must contain a ProgramVersion table with at least one row and a Version column.
        ' Without them this line throws, whether or not the value is used afterwards.
        LoadFileVersion = CycleTypeBoundaryConditions.Tables("ProgramVersion").Rows(0)("Version")
        ' TypeRefrigerant is read first because its value selects which of the branches below
        ' rebuilds the fluid data. Values other than 0, 1 and 2 skip both branches.
        TypeRefrigerant = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("TypeRefrigerant")

        ' TypeRefrigerant already holds the file's value at this point, even if a later line
        ' throws.
        If TypeRefrigerant = 0 Then
            ' The pure fluid is rebuilt from row 0 alone. The mixture instance is left exactly as
            ' it was before the load.
            SelectedIndex = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedIndex")
            ' Writes into the existing array elements. No new array is created, so the array must
            ' already hold at least three slots.
            SelectedFluidName(0) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedFluiIndex_0")
            SelectedFluidName(1) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedFluiIndex_1")
            SelectedFluidName(2) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedFluiIndex_2")

            ' Each cell is an Object converted implicitly to the field type. A DBNull cell throws
            ' InvalidCastException, so every column read here must hold a value in row 0.
            PureFluidToLoad.fluid = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("fluid")
            PureFluidToLoad.cas = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("cas")
            PureFluidToLoad.fullname = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("fullname")
            PureFluidToLoad.chemname = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("chemname")
            PureFluidToLoad.FileName = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("FileName")
            PureFluidToLoad.junk = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("junk")
            PureFluidToLoad.wmstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("wmstring")
            ' wm and the other numeric fields arrive as Double because the schema in the file
            ' types those columns.
            PureFluidToLoad.wm = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("wm")
            PureFluidToLoad.tnbptstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tnbptstring")
            PureFluidToLoad.tnbpt = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tnbpt")
            PureFluidToLoad.tcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tcstring")
            PureFluidToLoad.tc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tc")
            PureFluidToLoad.pcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("pcstring")
            PureFluidToLoad.pc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("pc")
            PureFluidToLoad.dcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("dcstring")
            PureFluidToLoad.dc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("dc")
            PureFluidToLoad.acfstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("acfstring")
            PureFluidToLoad.acf = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("acf")
            ' For a pure fluid, nc is read from row 0 like the other fields; no component rows are
            ' read on this path.
            PureFluidToLoad.nc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("nc")

            ' The loaded values reach the instance only through this call, after every field has
            ' been read.
            PureFluidFeatureIstance.SetProperties(PureFluidToLoad)
        ElseIf TypeRefrigerant = 1 Or TypeRefrigerant = 2 Then
            ' For a mixture, row 0 supplies the mixture-level fields. Rows 1 to nc supply the
            ' components, in the same order SaveFile wrote them.
            SelectedIndex = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedIndex")
            ' The same three-slot write as on the pure path. Here the values come from row 0 of a
            ' mixture.
            SelectedFluidName(0) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedFluiIndex_0")
            SelectedFluidName(1) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedFluiIndex_1")
            SelectedFluidName(2) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("SelectedFluiIndex_2")

            ' The mixture-wide fields come only from row 0, the row SaveFile filled from
            ' MixtureFeature.
            MixtureToLoad.fluid = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("fluid")
            MixtureToLoad.fullname = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("fullname")
            MixtureToLoad.chemname = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("chemname")
            MixtureToLoad.FileName = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("FileName")
            MixtureToLoad.junk = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("junk")
            MixtureToLoad.wmstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("wmstring")
            MixtureToLoad.wm = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("wm")
            MixtureToLoad.tnbptstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tnbptstring")
            MixtureToLoad.tnbpt = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tnbpt")
            MixtureToLoad.tcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tcstring")
            MixtureToLoad.tc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("tc")
            MixtureToLoad.pcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("pcstring")
            MixtureToLoad.pc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("pc")
            MixtureToLoad.dcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("dcstring")
            MixtureToLoad.dc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("dc")
            MixtureToLoad.acfstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("acfstring")
            MixtureToLoad.acf = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("acf")
            ' This nc sets the loop bound, so it has to match the number of component rows in the
            ' file.
            MixtureToLoad.nc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(0)("nc")

            ' Each ReDim gives five slots, indices 0 to 4. The loop below therefore assumes nc is
            ' at most 5; a larger nc runs past these arrays.
            ReDim FluidToLoad(4)
            ' The per-component arrays get the same five slots as FluidToLoad.
            ReDim MixtureToLoad.comp(4)
            ReDim MixtureToLoad.X(4)
            ReDim MixtureToLoad.WmElements(4)

            ' Component i comes from row i + 1, because row 0 is the mixture itself. An nc of 0
            ' reads no component rows, and the file must hold at least nc + 1 rows in RefMix.
            For i = 0 To MixtureToLoad.nc - 1
                ' With nc = 3, the loop reads rows 1, 2 and 3 into slots 0, 1 and 2; slots 3 and 4
                ' are left at their defaults.
                MixtureToLoad.comp(i) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("comp")
                MixtureToLoad.X(i) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("X")
                MixtureToLoad.WmElements(i) = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("WmElements")

                ' Per-component fields come from the same row as that component's comp, X and
                ' WmElements.
                FluidToLoad(i).fluid = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("fluid")
                FluidToLoad(i).cas = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("cas")
                FluidToLoad(i).fullname = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("fullname")
                FluidToLoad(i).chemname = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("chemname")
                FluidToLoad(i).junk = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("junk")
                FluidToLoad(i).wmstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("wmstring")
                FluidToLoad(i).wm = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("wm")
                FluidToLoad(i).tnbptstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("tnbptstring")
                FluidToLoad(i).tnbpt = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("tnbpt")
                FluidToLoad(i).tcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("tcstring")
                FluidToLoad(i).tc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("tc")
                FluidToLoad(i).pcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("pcstring")
                FluidToLoad(i).pc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("pc")
                FluidToLoad(i).dcstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("dcstring")
                FluidToLoad(i).dc = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("dc")
                FluidToLoad(i).acfstring = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("acfstring")
                ' acf is the last field read for a component. FileName and nc are not read from
                ' component rows.
                FluidToLoad(i).acf = CycleTypeBoundaryConditions.Tables("RefMix").Rows.Item(i + 1)("acf")
            Next

            ' TypeRefrigerant is passed along so SetProperties receives the 1 or 2 from the file.
            ' Both five-slot arrays are passed whole, including any unused slots.
            MixtureFeatureIstance.SetProperties(TypeRefrigerant, FluidToLoad, MixtureToLoad)
        End If

        ' All scalar settings come from the single row of CycleType. Each column read below must
        ' exist in the file, except FlagPressureRatioCheck, which has its own fallback.
        CycleType = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CycleType")
        ' From here on, each scalar is overwritten as soon as it is read, in this order.
        IncludeLquidVaporIHX = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IncludeLquidVaporIHX")
        IHXEffectiveness = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IHXEffectiveness")
        ImposeIntermediatePressure = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("ImposeIntermediatePressure")
        IntermediatePressure = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IntermediatePressure")
        IntermediatePressureHP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IntermediatePressureHP")
        IntermediatePressureLP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IntermediatePressureLP")
        ' Booleans convert straight from the Boolean cells that the schema restores.
        Transcritical = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("Transcritical")
        FlagReferenceToSimulate = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("FlagReferenceToSimulate")
        ' These Int32 cells are assigned to Integer properties with no rounding step.
        HXUARefSimChoice = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("HXUARefSimChoice")
        HXVersion = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("HXVersion")


        ' Converting through CDbl first accepts the value whether the file typed the column as
        ' Int32, Double or a numeric string. CInt then rounds to the nearest integer with ties to
        ' even: 2.0 gives 2, 2.5 gives 2 and 3.5 gives 4.
        CondOptmizeChoice = CInt(CDbl(CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondOptmizeChoice")))
        ' Uses the same rounding as the line above. A cell that is DBNull or not numeric throws
        ' before the property is set.
        CondHeatExchangerType = CInt(CDbl(CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHeatExchangerType")))
        CondTubeType = CInt(CDbl(CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondTubeType")))
        ' Doubles are read directly. A missing column throws ArgumentException, and an empty cell
        ' throws InvalidCastException.
        CondHTFinRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFinRef")
        CondHTFoutRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFoutRef")
        CondSubRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondSubRef")
        CondUARef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondUARef")
        CondDPRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondDPRef")
        CondHTFAreaRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFAreaRef")
        CondDiamRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondDiamRef")
        CondTubeLengthRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondTubeLengthRef")
        CondNumOfTubePerCircRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondNumOfTubePerCircRef")
        CondNumOfCircRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondNumOfCircRef")
        CondRefSideAreaRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondRefSideAreaRef")
        CondHTFAreaRatioRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFAreaRatioRef")
        CondHTFAreaRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFAreaRef")

        ' The Sim values are read from their own columns and never fall back to the Ref values.
        CondHTFinSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFinSim")
        CondHTFoutSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFoutSim")
        CondSubSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondSubSim")
        CondUASim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondUASim")
        CondDPSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondDPSim")
        CondHTFAreaSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFAreaSim")
        CondDiamSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondDiamSim")
        CondTubeLengthSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondTubeLengthSim")
        CondNumOfTubePerCircSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondNumOfTubePerCircSim")
        CondNumOfCircSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondNumOfCircSim")
        CondRefSideAreaSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondRefSideAreaSim")
        CondHTFAreaRatioSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFAreaRatioSim")
        CondHTFAreaSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFAreaSim")

        ' The Ref-only condenser values.
        CondMassFluxRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondMassFluxRef")
        CondRefSideThResistanceRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondRefSideThResistanceRef")
        CondHTFSideThResistanceRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondHTFSideThResistanceRef")
        CondFricFacotrRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CondFricFacotrRef")

        ' Gas cooler values, read in the same order SaveFile wrote them.
        GasCoolerImposePressure = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("GasCoolerImposePressure")
        ImposedPressureGasCooler = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("ImposedPressureGasCooler")
        ExitTemperatureGasCooler = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("ExitTemperatureGasCooler")
        ' The same CDbl then CInt conversion as for the condenser choices. Any fractional stored
        ' value is rounded, with ties going to the even integer.
        EvapOptmizeChoice = CInt(CDbl(CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapOptmizeChoice")))
        ' The evaporator choices share the rounding of EvapOptmizeChoice above.
        EvapHeatExchangerType = CInt(CDbl(CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHeatExchangerType")))
        EvapTubeType = CInt(CDbl(CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapTubeType")))
        ' Evaporator Ref values.
        EvapHTFinRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFinRef")
        EvapHTFoutRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFoutRef")
        EvapSupRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapSupRef")
        EvapUARef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapUARef")
        EvapDPRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapDPRef")
        EvapHTFAreaRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFAreaRef")
        EvapDiamRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapDiamRef")
        EvapTubeLengthRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapTubeLengthRef")
        EvapNumOfTubePerCircRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapNumOfTubePerCircRef")
        EvapNumOfCircRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapNumOfCircRef")
        EvapRefSideAreaRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapRefSideAreaRef")
        EvapHTFAreaRatioRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFAreaRatioRef")
        EvapHTFAreaRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFAreaRef")

        ' Evaporator Sim values.
        EvapHTFinSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFinSim")
        EvapHTFoutSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFoutSim")
        EvapSupSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapSupSim")
        EvapUASim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapUASim")
        EvapDPSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapDPSim")
        EvapHTFAreaSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFAreaSim")
        EvapDiamSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapDiamSim")
        EvapTubeLengthSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapTubeLengthSim")
        EvapNumOfTubePerCircSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapNumOfTubePerCircSim")
        EvapNumOfCircSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapNumOfCircSim")
        EvapRefSideAreaSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapRefSideAreaSim")
        EvapHTFAreaRatioSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFAreaRatioSim")
        EvapHTFAreaSim = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFAreaSim")
        ' Ref-only evaporator values.
        EvapMassFluxRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapMassFluxRef")
        EvapRefSideThResistanceRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapRefSideThResistanceRef")
        EvapHTFSideThResistanceRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapHTFSideThResistanceRef")
        EvapFricFacotrRef = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("EvapFricFacotrRef")

        ' The compressor flags follow. The next two read the _1 and _2 columns.
        FlagCompEfficiencies = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("FlagCompEfficiencies")
        ' Column _1 restores the first compressor's flag, matching the order SaveFile used.
        FirstCompressorAssignSecStageIsEfficiency = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CompAssignSecStageIsEfficiency_1")
        SecondCompressorAssignSecStageIsEfficiency = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CompAssignSecStageIsEfficiency_2")
        ' First LP efficiency, read before the guarded flag.
        IsFirsEffLP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IsFirsEffLP")
        ' The DataRow indexer throws ArgumentException when the column name is absent from the
        ' table. A file without a FlagPressureRatioCheck column therefore loads with this flag set
        ' to False. No other column read here has such a fallback.
        Try
            ' Only a missing column is caught here. An empty or non-Boolean cell throws
            ' InvalidCastException, which this Try does not catch.
            FlagPressureRatioCheck = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("FlagPressureRatioCheck")
        Catch ex As System.ArgumentException
            ' False is the value used for files that lack the column, so such files load as if the
            ' check were off.
            FlagPressureRatioCheck = False
        End Try
        ' The remaining LP efficiencies, read with no fallback.
        VolEffLP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("VolEffLP")
        ElectEffLP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("ElectEffLP")
        SecondStageIsEffLP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("SecondStageIsEffLP")
        ' HP efficiencies, read in the same order as the LP set.
        IsFirsEffHP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IsFirsEffHP")
        VolEffHP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("VolEffHP")
        ElectEffHP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("ElectEffHP")
        SecondStageIsEffHP = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("SecondStageIsEffHP")

        ' The column is Int64 while the property is Integer, so the value is narrowed on
        ' assignment. A stored number outside the Int32 range would raise an OverflowException
        ' here.
        CompressorMapSelectedValue = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CompressorMapSelectedValue")
        ' The capacity and auxiliary values follow. Each needs its column present and filled.
        OptMultiplerCapacity = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("OptMultiplerCapacity")
        ' CoolingCapacity and CapacityMultiplier are restored separately, just as they were saved.
        CoolingCapacity = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CoolingCapacity")
        CapacityMultiplier = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("CapacityMultiplier")
        SuctionLineDT = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("SuctionLineDT")
        DischargeLineDt = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("DischargeLineDt")
        IndoorFanPower = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("IndoorFanPower")
        OutdoorFanPower = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("OutdoorFanPower")
        PowerForControls = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("PowerForControls")
        ' Last assignment. Only if control reaches here has every persisted scalar been replaced.
        ElectricMotorWasterHeat = CycleTypeBoundaryConditions.Tables("CycleType").Rows.Item(0)("ElectricMotorWasterHeat")

    End Sub

#End Region


End Class
