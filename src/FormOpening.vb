''' <summary>
''' Sets up the opening window in one of three modes, chosen by two flags set before it loads: at
''' startup it applies global settings and may skip the window according to saved preferences; when
''' opened for information it shows an Ok button; otherwise it only pads the title. Pressing the
''' button outside information mode hides this form, shows the main form modally and closes this
''' form once that dialog returns.
''' </summary>
Public Class FormOpening
    Friend CallByInfo As Boolean = False
    Friend ScrenShot As Boolean = False

    Private Sub FormOpening_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Not CallByInfo And Not ScrenShot Then
            Call SetGlobalConditions()
            Me.Ok_BUT.Text = "Continue"
            ' When the startup preferences say not to display this window, Continue is taken at once.
            If IO.File.Exists(UserApplicationFolder & "\StartupPreferences.xml") Then
                BordConditionPreferences.ReadStartupPreferencesFile()
                If Not BordConditionPreferences.DislayOpeningWindow Then Ok_BUT_Click(Nothing, Nothing)
            End If
        ElseIf CallByInfo And Not ScrenShot Then
            Me.Ok_BUT.Text = "Ok"
            drawTheTextOnTheLeft()
        Else
            drawTheTextOnTheLeft()
        End If

    End Sub

    Private Sub drawTheTextOnTheLeft()
        Try
            Using g As Graphics = Me.CreateGraphics()
                Dim Center As Double = Me.Width / 1.32 - g.MeasureString(Me.Text.Trim(), Me.Font).Width / 2
                Dim SpaceW As Double = g.MeasureString(" ", Me.Font).Width
                Dim Spaces As String = " "
                Dim Temp As Double = 0.0
                ' Spaces starts with one space and gains one per pass until another space would
                ' pass Center; with SpaceW 4 and Center 20 it ends with five spaces.
                Do
                    Spaces &= " "
                    Temp += SpaceW
                Loop While Temp + SpaceW < Center
                Me.Text = Me.Text.Trim() + Spaces
            End Using
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Ok_BUT_Click(sender As Object, e As EventArgs) Handles Ok_BUT.Click
        If Not CallByInfo Then
            Me.Hide()
            Me.ShowInTaskbar = False
            ' ShowDialog blocks, so the Close below runs only after the main form is closed.
            FormMain.ShowDialog()
        End If
        Me.Close()
    End Sub

    Private Sub Label1_Paint(sender As Object, e As PaintEventArgs) Handles InfoLBL.Paint
        Dim g As Graphics = e.Graphics
        Using myPen As New Pen(Color.Red, 4)
            Dim frameRect As Rectangle = New Rectangle(1, 1, InfoLBL.Width - 2, InfoLBL.Height - 2)
            g.DrawRectangle(myPen, frameRect)
        End Using
    End Sub

End Class
