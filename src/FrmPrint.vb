Option Explicit On
Option Strict On
Public Class FrmPrint
    Friend SchematicCycleForm As Form
    Friend ChartToPrint As Chart
    ''' <summary>
    ''' Load the combo box
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order is free to change because the schematic is printed by the selected text passed
        ' to RefreshForPrintingForm, not by the index. The list is drop-down only, so the value is
        ' always one of these five names.
        SystemSchematicCmb.DataSource = New String() {"Temperature", "Pressure", "Density", "Enthalpy", "Entropy"}
    End Sub
    ''' <summary>
    ''' button to select printing the table with the results
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SummaryResultsBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryResultsBut.Click
        PrintSelection(0)
    End Sub
    ''' <summary>
    ''' button to select printing the schematic of the system
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SystemSchematicBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemSchematicBut.Click
        PrintSelection(1)
    End Sub
    ''' <summary>
    ''' button to select printing the T-s state diagram
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ts_StateDiagramBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ts_StateDiagramBut.Click
        PrintSelection(2)
    End Sub
    ''' <summary>
    ''' button to select printing the P-h state diagram
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ph_StateDiagramBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ph_StateDiagramBut.Click
        PrintSelection(3)
    End Sub
    ''' <summary>
    ''' button to select printing the detailed line sizing information
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LineSizingInformationBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineSizingInformationBut.Click
        PrintSelection(4)
    End Sub
    ''' <summary>
    ''' Print the selection
    ''' </summary>
    ''' <param name="Choice"></param>
    ''' <remarks></remarks>
    Private Sub PrintSelection(ByVal Choice As Integer)

        ' Choice 0 to 4 matches the button order. Any other value shows the message and prints
        ' nothing.
        Select Case Choice
            Case 0 'print results
                Dim SumRes As New SummaryResults
                SumRes.LoadIstance()
                SumRes.PrintBut_Click(Nothing, Nothing)
            Case 1 'print schematic
                ' The schematic prints only when this form sits in FormMain and SchematicCycleForm
                ' is one of the four cycle forms. Otherwise nothing happens and no message is
                ' shown.
                If TypeOf Me.MdiParent Is FormMain Then
                    If TypeOf Me.SchematicCycleForm Is CycleOutFrm0 Then
                        Dim FormToPrint As CycleOutFrm0 = DirectCast(SchematicCycleForm, CycleOutFrm0)
                        ' The form is shown, redrawn for the chosen property, printed, then hidden
                        ' again.
                        FormToPrint.Show()
                        FormToPrint.RefreshForPrintingForm(CStr(SystemSchematicCmb.SelectedValue))
                        FormToPrint.PrintBut_Click(Nothing, Nothing)
                        FormToPrint.Hide()
                    ElseIf TypeOf Me.SchematicCycleForm Is CycleOutFrm1 Then
                        Dim FormToPrint As CycleOutFrm1 = DirectCast(SchematicCycleForm, CycleOutFrm1)
                        FormToPrint.Show()
                        FormToPrint.RefreshForPrintingForm(CStr(SystemSchematicCmb.SelectedValue))
                        FormToPrint.PrintBut_Click(Nothing, Nothing)
                        FormToPrint.Hide()
                    ElseIf TypeOf Me.SchematicCycleForm Is CycleOutFrm2 Then
                        Dim FormToPrint As CycleOutFrm2 = DirectCast(SchematicCycleForm, CycleOutFrm2)
                        FormToPrint.Show()
                        FormToPrint.RefreshForPrintingForm(CStr(SystemSchematicCmb.SelectedValue))
                        FormToPrint.PrintBut_Click(Nothing, Nothing)
                        FormToPrint.Hide()
                    ElseIf TypeOf Me.SchematicCycleForm Is CycleOutFrm3 Then
                        Dim FormToPrint As CycleOutFrm3 = DirectCast(SchematicCycleForm, CycleOutFrm3)
                        FormToPrint.Show()
                        FormToPrint.RefreshForPrintingForm(CStr(SystemSchematicCmb.SelectedValue))
                        FormToPrint.PrintBut_Click(Nothing, Nothing)
                        FormToPrint.Hide()
                    End If
                End If
            Case 2 ' Print T-s state diagram
                ' ChartToPrint must be assigned before either diagram button is used. TypeChart is
                ' set first because PrintChart prints whatever diagram the chart currently holds.
                ChartToPrint.TypeChart = "T-s"
                PrintChart()
            Case 3 'Print P-h state diagram
                ChartToPrint.TypeChart = "P-h"
                PrintChart()
            Case 4 ' print heat exchanger sizing details
                Dim LineSizingRes As New LineSizingResults
                LineSizingRes.LoadIstance()
                LineSizingRes.PrintBut_Click(Nothing, Nothing)
            Case Else
                MsgBox("Please select the forms to be printed.")
        End Select
    End Sub
    ''' <summary>
    ''' Print the chart
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintChart()
        ' The chart stays visible while printing and is hidden afterwards, even after an error
        ' closes this form.
        ChartToPrint.Show()
        Try
            ' Passing True lets the user choose the printer first.
            ChartToPrint.Chart1.Printing.Print(True)
        Catch FAEx As System.FieldAccessException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch SysEx As System.SystemException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch e As Exception
            MsgBox("An unknown error occurred. Please report it to support@cycletool.example.")
            Me.Close()
        End Try
        ChartToPrint.Hide()
    End Sub
End Class
