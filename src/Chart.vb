''' <summary>
''' T-s or P-h state diagram of a computed cycle over the fluid's saturation dome (FormMain.CreateChart
''' builds it; FrmPrint prints it; ModifyGraph edits its axes and series).
''' </summary>
Public Class Chart
    Inherits Form

    Public Structure AxisPropertiesSTR
        Public Name As String
        Public Minimum As Double
        Public Maximum As Double
        Public IncMax As Double
        Public FormatType As String
        Public FormatNum As Integer
        Public LogScale As Boolean
        Public MajorGridEnabled As Boolean
        Public Font As System.Drawing.Font
    End Structure

    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend TypeChart As String
    Friend FluidMixtureClass As New MixtureFeatureClass
    Friend BordCondition As BordConditionFormInputClass
    Friend CyclePointOrderedToPlotDS As DataSet
    Friend CyclePointFromDllDS As DataSet
    Friend FormCalling As FormMain
    Friend XAxisProperties As AxisPropertiesSTR
    Friend YAxisProperties As AxisPropertiesSTR
    Friend SeriesFeature As DataTable

    Friend Sub SetAxisFeatures(ByVal XAxis As AxisPropertiesSTR, ByVal YAxis As AxisPropertiesSTR)
    End Sub

    Friend Sub SetSeriesFeatures(ByVal Series As DataTable)
    End Sub
End Class
