' Shows the state points of a single-stage cycle for one chosen property at a time, and lets the
' user copy, save or print a picture of the window. Each radio-button handler sets
' FlagParameterActivated to a column name, shows the matching unit label and calls SetText, which
' fills the group's text boxes from the dataset table for the current unit system. The copy, save
' and print buttons all capture the window through GetBitmapScreenShot. Printing keeps that bitmap
' in BitmapToPrint so the PrintPage handler can draw it. Closing the form re-enables the schematic
' controls on FormCalling.
Imports System

Public Class CycleOutFrm3

    Friend FormCalling As FormMain

    Friend CyclePointFromDllDSLocal As DataSet
    Private BitmapToPrint As Bitmap
    ''' <summary>
    ''' Holds the dataset column name that SetText reads, for example "Pressure".
    ''' </summary>
    Private FlagParameterActivated As String
    ''' <summary>
    ''' Set only by the FileOk handler, so SaveImage_Click knows the user confirmed a file name
    ''' rather than cancelling.
    ''' </summary>
    Private FlagFileDialog As Boolean
    Private FlagBipmapProblem As Boolean
    Private Const HeightForCoping As Integer = 635
    Private Const WidthForCoping As Integer = 915

    Private PathImageFile As String = ""
    Friend FluidName As String

    ''' <summary>
    ''' The same index selects both the row of DataTableUnits and the table of
    ''' CyclePointFromDllDSLocal, so labels and values stay in one unit system.
    ''' </summary>
    Private ReadOnly Property iunit As Integer
        Get
            Return BordConditions.UnitInteger
        End Get
    End Property

    Private Sub CycleOutFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flag is set before TempRad is checked because setting Checked to True on an
        ' already-checked button raises no CheckedChanged event.
        FlagParameterActivated = "Temperature"

        UpdateLabelUnit()

        ' When this changes the state, it raises TempRad_CheckedChanged, which fills the boxes
        ' from CyclePointFromDllDSLocal.
        TempRad.Checked = True

        FluidLBL.Text = FluidName
        ClockLBL.Text = My.Computer.Clock.LocalTime.ToString

    End Sub

    ''' <summary>
    ''' Takes one unit name per property from row iunit. The radio handlers show only the label that
    ''' matches the selected property.
    ''' </summary>
    Friend Sub UpdateLabelUnit()

        TLbl.Text = DataTableUnits.Rows(iunit)("Temperature").ToString
        Plbl.Text = DataTableUnits.Rows(iunit)("Pressure").ToString
        DensLbl.Text = DataTableUnits.Rows(iunit)("Density").ToString
        hLbl.Text = DataTableUnits.Rows(iunit)("Enthalpy").ToString
        sLbl.Text = DataTableUnits.Rows(iunit)("Entropy").ToString

    End Sub

    Friend Sub SetText()
        Dim Index As Integer
        Dim Formatstr As String
        Dim MyTextBox As TextBox
        Dim Value As Double

        ' Only TextBox children of the group are filled, and other controls are skipped.
        For Each control As Object In Me.SingleStageGrp.Controls
            If TypeOf control Is TextBox Then
                MyTextBox = control
                ' Each box's Tag must hold an integer one-based row number, so Tag "1" reads row 0
                ' of the table.
                Index = CInt(MyTextBox.Tag)
                Value = CDbl(CyclePointFromDllDSLocal.Tables(iunit).Rows(Index - 1).Item(FlagParameterActivated))
                ' The decimals shrink as the value grows: 5.4321 gives "5.432", 250.456 gives
                ' "250.46", and 1500.27 gives "1,500.3" with the culture's group separator. Any
                ' negative value also takes three decimals.
                If Value < 10 Then
                    Formatstr = "{0:N3}"
                ElseIf Value < 1000 Then
                    Formatstr = "{0:N2}"
                Else
                    Formatstr = "{0:N1}"
                End If
                MyTextBox.Text = String.Format(Formatstr, Value)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The handlers never read sender or e, which lets RefreshForPrintingForm call them directly
    ''' with Nothing.
    ''' </summary>
    Private Sub TempRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempRad.CheckedChanged
        TLbl.Show()
        Plbl.Hide()
        DensLbl.Hide()
        hLbl.Hide()
        sLbl.Hide()
        FlagParameterActivated = "Temperature"
        SetText()
    End Sub

    Private Sub PrRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrRad.CheckedChanged
        TLbl.Hide()
        Plbl.Show()
        DensLbl.Hide()
        hLbl.Hide()
        sLbl.Hide()
        FlagParameterActivated = "Pressure"
        SetText()
    End Sub

    Private Sub DensRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DensRad.CheckedChanged
        TLbl.Hide()
        Plbl.Hide()
        DensLbl.Show()
        hLbl.Hide()
        sLbl.Hide()
        FlagParameterActivated = "Density"
        SetText()
    End Sub


    Private Sub hRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hRad.CheckedChanged
        TLbl.Hide()
        Plbl.Hide()
        DensLbl.Hide()
        hLbl.Show()
        sLbl.Hide()
        FlagParameterActivated = "Enthalpy"
        SetText()
    End Sub

    Private Sub sRad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sRad.CheckedChanged
        TLbl.Hide()
        Plbl.Hide()
        DensLbl.Hide()
        hLbl.Hide()
        sLbl.Show()
        FlagParameterActivated = "Entropy"
        SetText()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim G As Graphics = e.Graphics
        ' Paints a 6-pixel frame in the system control colour over the panel's edge, starting 5
        ' pixels down.
        G.DrawRectangle(New Pen(System.Drawing.SystemColors.Control, 6), _
                            New Rectangle(1, 5, Panel1.Width - 2, Panel1.Height - 4))
    End Sub

    Private Sub SingleStageGrp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SingleStageGrp.Paint
        Dim G As Graphics = e.Graphics
        G.DrawRectangle(New Pen(System.Drawing.SystemColors.Window, 5), _
                            New Rectangle(1, 5, SingleStageGrp.Width - 1, SingleStageGrp.Height - 5))
    End Sub


    Private Sub CopyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBut.Click
        FlagBipmapProblem = False
        Dim ms As New System.IO.MemoryStream
        Dim bmp As Bitmap = GetBitmapScreenShot()
        ' The flag is tested after the capture, and the clipboard is touched only if it is still
        ' False.
        If FlagBipmapProblem Then
            MsgBox("Problem encountered during the Bitmap caching")
        Else
            Clipboard.SetImage(bmp)
        End If

    End Sub

    Private Sub SaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageBut.Click
        ' Both flags are reset before each attempt so that a value left from an earlier click
        ' can't carry over.
        FlagFileDialog = False
        FlagBipmapProblem = False
        Dim bmp As Bitmap = GetBitmapScreenShot()
        If FlagBipmapProblem Then
            MsgBox("Problem encountered during the Bitmap caching")
        Else
            ' The last folder is reused only if it still exists. Otherwise the dialog opens in the
            ' user documents folder.
            If PathImageFile <> "" And IO.Directory.Exists(PathImageFile) Then
                SaveFileDialog1.InitialDirectory = PathImageFile
            Else
                SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
            End If
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.DefaultExt = ".png"
            SaveFileDialog1.Filter = "(*.png)|*.png"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ShowDialog()
            ' FlagFileDialog stays False when the dialog is cancelled, so nothing is written.
            If FlagFileDialog Then
                'Save as png for copying the file in a document (the vector file can be easliy blurry
                bmp.Save(SaveFileDialog1.FileName.Replace("\"c, IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Png)
            End If
            ' The process's current directory is recorded as the starting folder for the next
            ' save.
            PathImageFile = System.IO.Directory.GetCurrentDirectory()

        End If

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        FlagFileDialog = True

    End Sub

    Private Sub CycleOutFrm3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Gives control back to the calling form's schematic button and menu item.
        FormCalling.Schematic_But.Enabled = True
        FormCalling.SystemSchematicToolStripMenuItem.Enabled = True
    End Sub


    Friend Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click
        Try
            ' The picture is taken before the print dialog and the print-progress box cover the window.
            BitmapToPrint = GetBitmapScreenShot()
            PrintDialog1.UseEXDialog = True

            If (PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                ' PrintDocument margins are in hundredths of an inch, so 50 is half an inch on
                ' each side.
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50
                PrintDoc.Print()
            End If

        Catch exD As System.FieldAccessException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")

        Catch exS As System.SystemException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")

        Catch ex As Exception
            MsgBox("An unknown error occurred. Please report it to helpdesk@refrig-lab.example.")
            Me.Close()
        End Try

    End Sub

    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        Dim bmp As Bitmap = BitmapToPrint

        ' Uses a divisor of 2.5 rather than 2. For example, with margin bounds 50 to 800 and a
        ' 600-pixel-wide bitmap, (750 - 600) / 2.5 = 60, giving X = 110.
        Dim X As Integer = CInt((e.MarginBounds.Right - e.MarginBounds.Left - bmp.Width) / 2.5)
        X += e.MarginBounds.Left
        ' The image sits at the top margin. HasMorePages is never set, so the job prints a single
        ' page.
        Dim Y As Integer = PrintDoc.DefaultPageSettings.Margins.Top
        e.Graphics.DrawImage(bmp, X, Y)

    End Sub

    Private Function GetBitmapScreenShot() As Bitmap

        ' Half the gap between outer and client width is one side border. An odd gap such as 15 /
        ' 2.0 = 7.5 is rounded to an Integer by VB's banker's rounding, giving 8.
        Dim WidthBorder As Integer = (Bounds.Width - Me.ClientRectangle.Width) / 2.0
        ' The extra height minus the top and bottom borders is the title bar: with bounds 916x660
        ' and client 900x620, this gives 660 - 620 - 16 = 24.
        Dim HeightBorder As Integer = Bounds.Height - ClientRectangle.Height - WidthBorder * 2

        ' The crop starts below the title bar, so with Height 660 and HeightBorder 24, a 916x636
        ' region is kept.
        Dim SourceRectangle As New Rectangle(0, HeightBorder, Bounds.Width, Height - HeightBorder)

        Dim SourceBitmap As Bitmap = New Bitmap(Bounds.Width, Bounds.Height)
        DrawFromScreen(Me, SourceBitmap, New Point(WidthBorder, HeightBorder))

        ' The crop is drawn pixel for pixel into a new bitmap of the same size as SourceRectangle.
        Dim DestBitmap As Bitmap = New Bitmap(SourceRectangle.Width, SourceRectangle.Height)
        Dim g As Graphics = System.Drawing.Graphics.FromImage(DestBitmap)
        Try

            ' Draw the requested part of the source bitmap
            ' on the destination bitmap
            g.DrawImage(SourceBitmap, _
                New Rectangle(0, 0, SourceRectangle.Width, _
                SourceRectangle.Height), SourceRectangle, _
                GraphicsUnit.Pixel)
        Finally

            ' Free memory used by Graphics object
            If Not g Is Nothing Then g.Dispose()
        End Try
        Return DestBitmap
    End Function

    ''' <summary>
    ''' Compares exact, case-sensitive column names, and any other string leaves the form unchanged.
    ''' </summary>
    Friend Sub RefreshForPrintingForm(ByVal Parameter As String)
        If Parameter = "Temperature" Then
            TempRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Pressure" Then
            PrRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Density" Then
            DensRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Enthalpy" Then
            hRad_CheckedChanged(Nothing, Nothing)
        ElseIf Parameter = "Entropy" Then
            sRad_CheckedChanged(Nothing, Nothing)
        End If
    End Sub

End Class
