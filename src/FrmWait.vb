''' <summary>
''' Keeps a wait cursor on the form, switching to the default cursor over the quit button and back
''' over the rectangle shape. Clicking quit calls Refrop9.DETECTSUB with 1, sets FlagQuitButPushed
''' on FormCalling, then closes, so FormCalling must be assigned before then.
''' </summary>
Public Class FrmWait
    Friend FormCalling As FormMain

    Private Sub FrmWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        QuitBut.Select()
    End Sub

    Private Sub QuitBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles QuitBut.Click
        Dim ICONTROL As Integer = 1
        Refrop9.DETECTSUB(ICONTROL)
        FormCalling.FlagQuitButPushed = True
        Me.Close()
    End Sub

    Private Sub QuitBut_MouseMove(sender As Object, e As MouseEventArgs) Handles QuitBut.MouseMove
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RectangleShape1_MouseMove(sender As Object, e As MouseEventArgs) Handles RectangleShape1.MouseMove
        Me.Cursor = Cursors.WaitCursor
    End Sub
End Class
