Partial Public Class frmInput

    Private Sub BuildTableForOutput(ByVal tout As Double(), ByVal pout As Double(), ByVal vOut As Double(), ByVal hout As Double(), ByVal sout As Double(), ByVal RefDataOut As Double())
    End Sub

End Class
