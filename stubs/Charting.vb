' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono copy is hollow (it throws on
' every chart area and series). Only the members the program's Chart form and FrmPrint use.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control

        Public ReadOnly Property Printing As New PrintingManager(Me)

    End Class

    Public Class PrintingManager
        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        Public Sub Print(showPrintDialog As Boolean)
        End Sub
    End Class

End Namespace
