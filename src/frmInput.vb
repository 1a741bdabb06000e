' Designer-generated half of the input form. It declares the labels, text boxes, buttons, combo
' box, check box, group box and PowerPacks line shape that the form shows. It also declares the
' form-level flags, format strings, datasets and file fields that the form's code shares. Controls
' are Friend WithEvents, so event handlers can bind to them through Handles clauses. The plain
' fields hold state that lasts between events for as long as the form instance exists.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each reference value pairs a text box with a unit label. Like every field here, these stay
    ''' Nothing until something assigns them a control.
    ''' </summary>
    Friend WithEvents lblUACondUnitRef As System.Windows.Forms.Label
    Friend WithEvents txtCondUARef As System.Windows.Forms.TextBox
    Friend WithEvents lblHTFOutCondUnitRef As System.Windows.Forms.Label
    Friend WithEvents txtCondHTFoutRef As System.Windows.Forms.TextBox
    Friend WithEvents lblHTFInCondUnitRef As System.Windows.Forms.Label
    Friend WithEvents txtCondHTFinRef As System.Windows.Forms.TextBox
    Friend WithEvents lblEstablishReference As System.Windows.Forms.Label
    Friend WithEvents EvapMassFluxUnitLBL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FrictionFactorEvapTXT As System.Windows.Forms.TextBox
    Friend WithEvents HTFThermalResistanceEvapUnitLBL As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents FrictionFactorEvapUnitLBL As System.Windows.Forms.Label
    Friend WithEvents FrictionFactorCondUnitLBL As System.Windows.Forms.Label
    Friend WithEvents txtCondDiaRef As System.Windows.Forms.TextBox
    Friend WithEvents lblHTFsideAreaRatioCond As System.Windows.Forms.Label
    Friend WithEvents txtEvapHTFAreaRatioRef As System.Windows.Forms.TextBox
    Friend WithEvents txtCondHTFAreaRatioRef As System.Windows.Forms.TextBox
    ''' <summary>
    ''' PowerPacks shapes are drawn only as children of a ShapeContainer, which is why these two
    ''' types appear together and the PowerPacks namespace is imported.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents txtCondDummy As System.Windows.Forms.TextBox
    Friend WithEvents SuperheatEvapLBL As System.Windows.Forms.Label
    Friend WithEvents txtEvapDummy As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The compressor group gathers a pressure-ratio check box, efficiency labels and text boxes,
    ''' the map combo box and the new, edit, delete and switch map buttons.
    ''' </summary>
    Friend WithEvents frameComp0 As System.Windows.Forms.GroupBox
    Friend WithEvents PressureRatioCheck As System.Windows.Forms.CheckBox
    Friend WithEvents lblIsentropicEfficiency As System.Windows.Forms.Label
    Friend WithEvents lblVolumetricEfficiency As System.Windows.Forms.Label
    Friend WithEvents lblElectricEfficiency As System.Windows.Forms.Label
    Friend WithEvents TextVolumetricEfficiency As System.Windows.Forms.TextBox
    Friend WithEvents lblFract_SelectMap As System.Windows.Forms.Label
    Friend WithEvents TextElectricEfficiency As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextIsentropicEfficiency As System.Windows.Forms.TextBox
    Friend WithEvents cboCompMaps As System.Windows.Forms.ComboBox
    Friend WithEvents ButNewMap As System.Windows.Forms.Button
    Friend WithEvents ButEditMap As System.Windows.Forms.Button
    Friend WithEvents ButSwitchEfficiencyMaps As System.Windows.Forms.Button
    Friend WithEvents refParametersLBL As System.Windows.Forms.Label
    Friend WithEvents ButDelMap As System.Windows.Forms.Button

    ''' <summary>
    ''' These Private Booleans start as False and keep that value until code in the class sets them.
    ''' </summary>
    Private CompressorEfficienciesSelected As Boolean
    Private CompAssignSecStageIsEfficiency_TwoStage As Boolean
    Private CompAssignSecStageIsEfficiency_1 As Boolean
    Private CompAssignSecStageIsEfficiency_2 As Boolean
    ''--- Variable used for seleting the type of refrigerant
    Friend TypeRefrigerant As Integer
    Private SelectedFluiIndex As Integer
    Private FlagTranscritical As Boolean
    ''--- variable used during tab change
    'flag dis per mostrare che il fluido è stato scelto
    Private FlagContolFluidOk As Boolean
    ''' <summary>
    ''' Friend rather than Private lets other classes in the same assembly read and set these flags
    ''' on the form instance.
    ''' </summary>
    Friend FlagContolsOk As Boolean
    Friend FlagControlPostDataOk As Boolean
    Friend blnError As Boolean
    Friend FlagMustControlPostDataFalse As Boolean
    ''' <summary>
    ''' One As clause applies to every name in its list, so each of these is a String that holds
    ''' Nothing until assigned.
    ''' </summary>
    Private FormatLength, FormatArea, FormatT, FormatP, FormatUA, FormatLMTD As String
    Private FormatMassFlux, FormatPower As String
    Private FormatAreaRatio As String
    ''' <summary>
    ''' The Disp strings are a separate family from the format strings above, so changing one family
    ''' leaves the other untouched.
    ''' </summary>
    Private FormatLengthDisp, FormatAreaDisp, FormatTDisp, FormatPDisp, FormatUADisp As String
    Private FormatLMTDDisp, FormatNumOfCircDisp As String
    Private FormatPowerDisp, FormatMassFluxDisp As String
    Private FormatFricFactDisp, FormatThResDisp As String
    ''--- this datasets will be used during the design to apply or dispaly the result
    Friend CyclePointOutputDS As Data.DataSet
    ''--- this dataset contain the bench table find in the dll
    Friend CyclePointFromDllDS As Data.DataSet
    ''---variable used for FIle Path and file Name
    Friend FilePathComplete As String
    ''' <summary>
    ''' FileName is stored apart from FilePathComplete, and both are Friend so other code in the
    ''' assembly can set them.
    ''' </summary>
    Friend FileName As String
    Private FlagPrimoGiro As Boolean

    Private FlagSystemCoolingPosition As Boolean
    Friend FlagReferenceToSimulate As Boolean
    Private LastCircOptYesCond As Boolean
    Private LastCircOptYesEvap As Boolean
    ''' <summary>
    ''' IndexCompressor is Long, a 64-bit integer, unlike the Integer SelectedFluiIndex. Narrowing a
    ''' Long value into an Integer overflows once it passes Integer's range.
    ''' </summary>
    Private IndexCompressor As Long
    Private flagLastReferenceEff As Boolean
End Class
