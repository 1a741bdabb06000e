' Shows the computed points of a single-stage cycle in text boxes, one thermodynamic property at a
' time, and lets the user copy, save or print a picture of the window. Each radio-button handler
' shows the matching unit label, stores the property's column name in FlagParameterActivated and
' calls SetText, which reads that column from the dataset table chosen by the unit index. Copy,
' save and print all get their image from GetBitmapScreenShot. Saving waits for the dialog's
' FileOk handler to set a flag before writing the file, and closing the form re-enables controls
' on the calling form.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Public Class CycleOutFrm1
    Friend FormCalling As FormMain
    Friend CyclePointFromDllDSLocal As DataSet 'holds the information on the single stage cycle
    Dim BitmapToPrint As Bitmap
    ''' <summary>
    ''' Holds a column name: Temperature, Pressure, Density, Enthalpy or Entropy. SetText reads the
    ''' column with this name.
    ''' </summary>
    Dim FlagParameterActivated As String
    Dim FlagFileDialog As Boolean 'To check if the dialog was canceled
    Dim FlagBipmapProblem As Boolean
    Const HeghtForCoping As Integer = 635
    Const WidthForCoping As Integer = 915
    Dim PathImageFile As String = ""
    Friend FluidName As String
    ''' <summary>
    ''' The same index picks both the row of DataTableUnits and the table of
    ''' CyclePointFromDllDSLocal, so the labels and the values always use one unit system.
    ''' </summary>
    Private ReadOnly Property iunit As Integer
        Get
            Return BordConditions.UnitInteger
        End Get
    End Property

    Private Sub CycleOutFrm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'set the default entropic parameter to temperature 
        FlagParameterActivated = "Temperature"
        ' Setting Checked raises CheckedChanged only if the value changes, so SetText runs from
        ' here only when TempRad was not already checked.
        Call UpdateLabelUnit()
        TempRad.Checked = True
        FluidLBL.Text = FluidName
        ClockLBL.Text = My.Computer.Clock.LocalTime.ToString
    End Sub

#Region "Unit Changing"
    Friend Sub UpdateLabelUnit()
        'Update the radio buttons to proper units
        TLbl.Text = DataTableUnits.Rows(iunit).Item("Temperature").ToString
        Plbl.Text = DataTableUnits.Rows(iunit).Item("Pressure").ToString
        DensLbl.Text = DataTableUnits.Rows(iunit).Item("Density").ToString
        hLbl.Text = DataTableUnits.Rows(iunit).Item("Enthalpy").ToString
        sLbl.Text = DataTableUnits.Rows(iunit).Item("Entropy").ToString
    End Sub

    Friend Sub SetText()
        'To insert all the Text in the cycle depending on the variable selection in the user interface
        Dim IndexNow As Integer
        Dim TextboxNow As TextBox
        Dim Format As String
        Dim Param As Double
        ' Only TextBox children of the group box are filled; labels and other controls are
        ' skipped.
        For Each ControlConsidered As Object In SingleStageGrp.Controls
            If TypeOf ControlConsidered Is TextBox Then
                TextboxNow = ControlConsidered
                ' Tag holds the 1-based number of the cycle point, so the data row is Tag minus 1.
                IndexNow = TextboxNow.Tag
                Param = CyclePointFromDllDSLocal.Tables(iunit).Rows(IndexNow - 1).Item(FlagParameterActivated)
                ' The number of decimals shrinks as the value grows, for example 0.1234 gives
                ' "0.123", 101.325 gives "101.33" and 1234.56 gives "1,234.6". Negative values
                ' take three decimals.
                If (Param < 10) Then
                    Format = "{0:N3}"
                ElseIf (Param < 1000) Then
                    Format = "{0:N2}"
                Else
                    Format = "{0:N1}"
                End If
                TextboxNow.Text = String.Format(Format, Param)
            End If
        Next
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when this button is cleared, and the handler does not read
    ''' Checked, so it runs on both changes.
    ''' </summary>
    Private Sub TempRad_CheckedChanged(sender As Object, e As EventArgs) Handles TempRad.CheckedChanged
        TLbl.Show()
        Plbl.Hide()
        DensLbl.Hide()
        hLbl.Hide()
        sLbl.Hide()
        FlagParameterActivated = "Temperature"
        Call SetText()
    End Sub
    Private Sub PrRad_CheckedChanged(sender As Object, e As EventArgs) Handles PrRad.CheckedChanged
        TLbl.Hide()
        Plbl.Show()
        DensLbl.Hide()
        hLbl.Hide()
        sLbl.Hide()
        FlagParameterActivated = "Pressure"
        Call SetText()
    End Sub
    Private Sub DensRad_CheckedChanged(sender As Object, e As EventArgs) Handles DensRad.CheckedChanged
        TLbl.Hide()
        Plbl.Hide()
        DensLbl.Show()
        hLbl.Hide()
        sLbl.Hide()
        FlagParameterActivated = "Density"
        Call SetText()
    End Sub
    Private Sub hRad_CheckedChanged(sender As Object, e As EventArgs) Handles hRad.CheckedChanged
        TLbl.Hide()
        Plbl.Hide()
        DensLbl.Hide()
        hLbl.Show()
        sLbl.Hide()
        FlagParameterActivated = "Enthalpy"
        Call SetText()
    End Sub
    Private Sub sRad_CheckedChanged(sender As Object, e As EventArgs) Handles sRad.CheckedChanged
        TLbl.Hide()
        Plbl.Hide()
        DensLbl.Hide()
        hLbl.Hide()
        sLbl.Show()
        FlagParameterActivated = "Entropy"
        Call SetText()
    End Sub
#End Region

#Region "Copy, Save and Print code"
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        ' A thick pen in the background colour is drawn over the panel edge, which hides its
        ' border.
        With e.Graphics
            Dim pen As New Pen(SystemColors.Control, 6)
            Dim Rec As Rectangle
            Rec = New Rectangle(1, 5, Panel1.Width - 2, Panel1.Height - 4)
            .DrawRectangle(pen, Rec)
        End With
    End Sub
    Private Sub SingleStageGrp_Paint(sender As Object, e As PaintEventArgs) Handles SingleStageGrp.Paint
        With e.Graphics
            ' The pen starts 5 pixels down to cover the group box's framed line as well.
            Dim pen As New Pen(SystemColors.Window, 5)
            Dim Rec As Rectangle
            Rec = New Rectangle(1, 5, SingleStageGrp.Width - 1, (SingleStageGrp.Height - 5))
            .DrawRectangle(pen, Rec)
        End With
    End Sub

    Private Sub CopyBut_Click(sender As Object, e As EventArgs) Handles CopyBut.Click
        FlagBipmapProblem = False
        Dim ms As New MemoryStream
        Dim b As Bitmap

        ' The picture is taken before the save dialog opens, so the dialog never appears in it.
        b = GetBitmapScreenShot()
        If FlagBipmapProblem Then
            MsgBox("Problem encountered during the Bitmap caching")
        Else
            Clipboard.SetImage(b)
        End If
    End Sub

    Private Sub SaveImage_Click(sender As Object, e As EventArgs) Handles SaveImageBut.Click
        FlagFileDialog = False
        FlagBipmapProblem = False
        Dim b As Bitmap

        b = GetBitmapScreenShot()

        If FlagBipmapProblem Then
            MsgBox("Problem encountered during the Bitmap caching")
        Else
            ' A folder is reused only if one was remembered and it still exists. Otherwise the
            ' dialog opens in the user's documents folder.
            If (PathImageFile <> "" And Directory.Exists(PathImageFile)) Then
                SaveFileDialog1.InitialDirectory = PathImageFile
            Else
                SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
            End If
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.DefaultExt = ".png"
            SaveFileDialog1.Filter = "(*.png)|*.png"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.OverwritePrompt = True
            ' The dialog result is not read. FileOk fires only when the user confirms a name, so a
            ' cancel leaves FlagFileDialog False and nothing is written.
            SaveFileDialog1.ShowDialog()

            If FlagFileDialog Then
                ' Backslashes are turned into the platform's separator before the PNG is written.
                b.Save(SaveFileDialog1.FileName.Replace("\"c, IO.Path.DirectorySeparatorChar), ImageFormat.Png)
            End If
            PathImageFile = Directory.GetCurrentDirectory
        End If

    End Sub

    Private Sub SaveFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        FlagFileDialog = True
    End Sub

    Private Sub CycleOutFrm1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormCalling must be set before the form closes, because its controls are accessed here.
        FormCalling.Schematic_But.Enabled = True
        FormCalling.SystemSchematicToolStripMenuItem.Enabled = True
    End Sub

    Friend Sub PrintBut_Click(sender As Object, e As EventArgs) Handles PrintBut.Click
        Try
            ' The picture is taken before the print dialog and the print-progress box cover the window.
            BitmapToPrint = GetBitmapScreenShot()
            PrintDialog1.UseEXDialog = True
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Margins are in hundredths of an inch, so 50 gives half an inch on each side.
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50
                PrintDoc.Print()
            End If
        Catch objException As System.FieldAccessException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
        Catch objException As SystemException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
        Catch objException As Exception
            'other error 
            MsgBox("An unknown error occurred. Please report it to support@mail.example.")
            Me.Close()
        End Try
    End Sub

    Private Sub PrintDoc_PrintPage(sender As Object, _
   e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        Dim b As Bitmap = BitmapToPrint
        Dim x As Integer
        Dim y As Integer
        ' The free width is divided by 2.5, not by 2. For example, margin bounds from 100 to 750
        ' with a 400-pixel image give (650 - 400) / 2.5 = 100, so x = 200. The value is rounded
        ' when it is stored as an Integer.
        x = ((e.MarginBounds.Right - e.MarginBounds.Left - b.Width) / 2.5)
        x = x + e.MarginBounds.Left
        ' The top of the image sits at the top margin.
        y = PrintDoc.DefaultPageSettings.Margins.Top
        e.Graphics.DrawImage(b, x, y)
    End Sub

    Private Function GetBitmapScreenShot() As Bitmap
        Dim HeightTB As Integer
        Dim HeightOfForm As Integer
        Dim BorderX As Integer

        ' Determine the size of the form window
        BorderX = CInt((Bounds.Width - ClientRectangle.Width) / 2)
        ' The title-bar height is what remains of the vertical gap after both borders. For
        ' example, 674 - 635 - 16 = 23.
        HeightTB = Bounds.Height - ClientRectangle.Height - (BorderX * 2)

        ' Get the form bounds
        ' Add the height of the titlebar and borders to the form height
        Dim formBounds As New Rectangle(0, HeightTB, Bounds.Width, Height - HeightTB)

        Dim formGraphicsImage As Bitmap
        Dim formGraphics As Graphics
        Dim CopyForm As New Bitmap(Bounds.Width, Bounds.Height)

        ' The border and title-bar sizes are passed as the offset point.
        DrawFromScreen(Me, CopyForm, New Point(BorderX, HeightTB))
        ' create a Bitmap to hold the image of the Graphics object
        formGraphicsImage = New Bitmap(formBounds.Width, formBounds.Height)

        ' create a Graphics object for the formGraphicsImage bitmap
        formGraphics = Graphics.FromImage(formGraphicsImage)

        Try
            ' Only the formBounds region of CopyForm is copied, to the origin of the new bitmap.
            ' This crops it.
            formGraphics.DrawImage(CopyForm, 0, 0, formBounds, GraphicsUnit.Pixel)
        Finally
            If Not formGraphics Is Nothing Then
                formGraphics.Dispose()
            End If
        End Try
        GetBitmapScreenShot = formGraphicsImage
    End Function

    ''' <summary>
    ''' Runs the radio handler that matches the name, with no sender or event data, because the
    ''' handlers use neither. An unknown name does nothing. The radio buttons' Checked state is not
    ''' changed; only the labels and text boxes are.
    ''' </summary>
    Friend Sub RefreshForPrintingForm(Parameter As String)
        If Parameter = "Temperature" Then
            Call TempRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Pressure" Then
            Call PrRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Density" Then
            Call DensRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Enthalpy" Then
            Call hRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Entropy" Then
            Call sRad_CheckedChanged(Nothing, Nothing)
        End If
    End Sub


#End Region

End Class
