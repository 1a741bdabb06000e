Public Class FormAbout

    Friend CallByInfo As Boolean = False
    Friend ScrenShot As Boolean = False

    Private Sub FormOpening_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Only the start-up call sets the global conditions.
        If CallByInfo = False And ScrenShot = False Then
            Call SetGlobalConditions()
            Ok_BUT.Text = "Continue"
        ElseIf CallByInfo = True And ScrenShot = False Then
            Ok_BUT.Text = "Ok"
            Call drawTheTextOnTheLeft()
        Else
            Call drawTheTextOnTheLeft()
        End If

    End Sub

    ' this function aligns the text of the title Cycle_D to the left
    Private Sub drawTheTextOnTheLeft()
        Try
            Using gReference As System.Drawing.Graphics = Me.CreateGraphics()
                Dim coveredWidth As Double, stringToAdd As String, addedWidth As Double, backward As Double
                ' Target padding is the form width over 1.32 less half the title width, e.g. Width 740
                ' and a title 80 wide give 560.6 - 40 = 520.6.
                coveredWidth = (Me.Width / 1.32) - (gReference.MeasureString(Me.Text.Trim(), Me.Font).Width / 2.0F)
                backward = gReference.MeasureString(" ", Me.Font).Width
                stringToAdd = " "
                addedWidth = 0.0
                ' Runs at least once, so two spaces are always appended even when the target is zero
                ' or negative.
                Do
                    stringToAdd = stringToAdd & " "
                    addedWidth = addedWidth + backward
                Loop While (addedWidth + backward) < coveredWidth
                ' Trimming first stops padding from piling up if this runs again.
                Text = Text.Trim() & stringToAdd
            End Using
        Catch ef As ObjectDisposedException
        End Try
    End Sub

    Private Sub Ok_BUT_Click(sender As System.Object, e As System.EventArgs) Handles Ok_BUT.Click
        ' THE CALL FROM INFO and OPENING FORM ARE CONNECTED to HERE.
        ' if i am calling by info menu just do not do 
        If CallByInfo = False Then
            Me.Hide()
            Me.ShowInTaskbar = False
            ' Blocks until the main window closes, and only then does this form close.
            FormMain.ShowDialog()
        End If
        Close()
    End Sub

    Private Sub Label1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles InfoLBL.Paint
        Dim picG As Graphics = e.Graphics
        Dim myPen As New Pen(Color.Red, 4)
        Dim rectangleOuter As Rectangle = New Rectangle(1, 1, InfoLBL.Width - 2, InfoLBL.Height - 2)
        picG.DrawRectangle(myPen, rectangleOuter)
        myPen.Dispose()
    End Sub

    Private Sub userGuideRTXT_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles userGuideRTXT.LinkClicked
        ' first select the internet explore as browser
        Dim browserProcess As New Process
        ' then allow to open an URL
        browserProcess = Process.Start("IExplore.exe", e.LinkText)
    End Sub

End Class
