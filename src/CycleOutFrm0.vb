' Shows the computed state points of a single-stage cycle in text boxes, one selected property at
' a time, and lets the user copy, save or print a capture of the form. Choosing a property sets
' FlagParameterActivated, shows the matching unit label and calls SetText, which reads each box's
' point number from its Tag and looks that row up in the unit-specific table of
' CyclePointFromDllDSLocal. Copy, save and print all take their image from GetBitmapScreenShot.
' Printing stores the capture in BitmapToPrint before PrintDoc raises PrintPage. Closing the form
' re-enables the schematic controls on FormCalling.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Public Class CycleOutFrm0


    ''' <summary>
    ''' Must be set before the form closes, because FormClosing dereferences it without a check.
    ''' </summary>
    Friend FormCalling As FormMain
    ''' <summary>
    ''' Tables are indexed by unit system and rows by point number minus one. It must be filled
    ''' before Load, since checking TempRad there leads to SetText reading it.
    ''' </summary>
    Friend CyclePointFromDllDSLocal As DataSet
    ''' <summary>
    ''' Column name that SetText reads from each point row. It always matches the property whose
    ''' radio handler ran last.
    ''' </summary>
    Dim FlagParameterActivated As String = "Temperature"
    ''' <summary>
    ''' Set only by the FileOk handler, and reset before each save. It is the only way
    ''' SaveImage_Click learns that the user confirmed a file name.
    ''' </summary>
    Dim FlagSaveOk As Boolean
    Dim FlagBipmapProblem As Boolean
    Private Const HeghtForCoping As Integer = 635
    Private Const WidthForCoping As Integer = 91
    Dim PathImageFile As String = ""
    Dim BitmapToPrint As Bitmap
    Friend FluidName As String

    ''' <summary>
    ''' The same index picks both the units row and the data table, so the two collections must
    ''' follow the same unit ordering.
    ''' </summary>
    Private ReadOnly Property iunit() As Integer
        Get
            Return BordConditions.UnitInteger
        End Get
    End Property

    Private Sub CycleOutFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateLabelUnit()
        ' Setting Checked raises TempRad_CheckedChanged, which fills the boxes with temperatures
        ' on first display.
        TempRad.Checked = True
        FluidLBL.Text = FluidName
        ClockLBL.Text = My.Computer.Clock.LocalTime.ToString
    End Sub


    Friend Sub UpdateLabelUnit()
        TLbl.Text = DataTableUnits.Rows(iunit)("Temperature").ToString
        Plbl.Text = DataTableUnits.Rows(iunit)("Pressure").ToString
        DensLbl.Text = DataTableUnits.Rows(iunit)("Density").ToString
        hLbl.Text = DataTableUnits.Rows(iunit)("Enthalpy").ToString
        sLbl.Text = DataTableUnits.Rows(iunit)("Entropy").ToString
    End Sub

    Friend Sub SetText()

        Dim PointNo As Integer
        Dim FormatString As String

        ' Only direct children of the group are visited. Each TextBox's Tag holds its 1-based
        ' point number, so a Tag of "3" reads row index 2. A non-numeric Tag makes CInt throw.
        For Each ctrl In SingleStageGrp.Controls
            If TypeOf (ctrl) Is TextBox Then
                With CType(ctrl, TextBox)
                    PointNo = CInt(.Tag)
                    Dim val As Double = CDbl(CyclePointFromDllDSLocal.Tables(iunit).Rows(PointNo - 1)(FlagParameterActivated))

                    ' Decimal places shrink as magnitude grows: 4.5 gives "4.500", 250.123 gives
                    ' "250.12", and 1234.56 gives "1,234.6" with the current culture's separators.
                    ' Any negative value takes the three-decimal branch.
                    If val < 10 Then
                        FormatString = ("{0:N3}")
                    Else
                        If val < 1000 Then
                            FormatString = ("{0:N2}")
                        Else
                            FormatString = ("{0:N1}")
                        End If
                    End If

                    .Text = String.Format(FormatString, val)

                End With
            End If
        Next


    End Sub

    ''' <summary>
    ''' Each radio handler shows only its own unit label, records the column name and reloads every
    ''' box from that column.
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

    ''' <summary>
    ''' Draws a thick frame in the control background colour over the panel edge, starting 5 pixels
    ''' down, so the default border blends into the form.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g = e.Graphics
        Dim p As New Pen(SystemColors.Control, 6)
        Dim r As New Rectangle(1, 5, Panel1.Width - 2, Panel1.Height - 4)
        g.DrawRectangle(p, r)

    End Sub


    Private Sub SingleStageGrp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SingleStageGrp.Paint

        Dim g = e.Graphics
        Dim p As New Pen(SystemColors.Window, 5)
        Dim r As New Rectangle(1, 5, SingleStageGrp.Width - 1, SingleStageGrp.Height - 5)
        g.DrawRectangle(p, r)

    End Sub


    Private Sub CopyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBut.Click
        FlagBipmapProblem = False

        Dim img As New MemoryStream
        Dim bitMap As Bitmap = GetBitmapScreenShot()

        ' The clipboard receives the image only when the problem flag is still False after the
        ' capture.
        If FlagBipmapProblem = True Then
            MsgBox("Problem encountered during the Bitmap caching", vbOKOnly)
        Else

            Clipboard.SetImage(bitMap)
        End If

    End Sub

    Private Sub SaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageBut.Click

        FlagBipmapProblem = False
        FlagSaveOk = False

        Dim bitMap As Bitmap = GetBitmapScreenShot()

        If FlagBipmapProblem = True Then
            MsgBox("Problem encountered during the Bitmap caching", vbOKOnly)
        Else

            ' The last folder is reused only while it still exists; otherwise the dialog opens in
            ' the default documents folder.
            If PathImageFile <> "" And Directory.Exists(PathImageFile) Then
                SaveFileDialog1.InitialDirectory = PathImageFile
            Else
                SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
            End If

            SaveFileDialog1.FileName = ""
            SaveFileDialog1.DefaultExt = ".png"
            SaveFileDialog1.Filter = "(*.png)|*.png"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.OverwritePrompt = True
            ' The dialog's return value is not read. A cancelled dialog leaves FlagSaveOk False,
            ' so nothing is written.
            SaveFileDialog1.ShowDialog()

            If FlagSaveOk = True Then
                ' Backslashes are turned into the platform's separator before saving as PNG.
                bitMap.Save(SaveFileDialog1.FileName.Replace("\"c, IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
            End If
            ' Records the process's current directory, not the folder of the chosen file, as the
            ' next starting folder.
            PathImageFile = Directory.GetCurrentDirectory()
        End If
    End Sub


    Private Sub CycleOutFrm0_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormCalling.Schematic_But.Enabled = True
        FormCalling.SystemSchematicToolStripMenuItem.Enabled = True
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        FlagSaveOk = True
    End Sub

    Friend Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click

        Try

            'get an snapshot of the image
            BitmapToPrint = GetBitmapScreenShot()

            'sets up the printing - document, page setup etc.
            PrintDialog1.UseEXDialog = True

            ' Margins are in hundredths of an inch, so 50 gives half an inch on each side. They
            ' are applied only after the user confirms the printer.
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'sets the margins
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50

                'prints the actual form
                PrintDoc.Print()

            End If
        Catch ex As System.FieldAccessException
            ' FieldAccessException derives from SystemException, so it must be caught before the
            ' broader handler for the specific catch to be reached.
            MsgBox("The file is open.  Please close the file and try again " & _
                   "or specify a different file name.")
        Catch ex As System.SystemException
            MsgBox("The file is open.  Please close the file and try again " & _
                   "or specify a different file name.")
        Catch ex As Exception
            ' Any other failure shows a message and closes this window.
            MsgBox("An unknown error occurred. Please report it to support@cyclelab.example.")
            Me.Close()
        End Try

    End Sub
    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        Me.Opacity = 100

        'draw the image
        Dim Margin As Integer
        ' The horizontal offset is the free width divided by 2.5, plus the left margin. With 750
        ' units of margin width and a 500-pixel image, (750 - 500) / 2.5 = 100, and adding 50
        ' gives x = 150.
        Margin = CInt((e.MarginBounds.Right - e.MarginBounds.Left - BitmapToPrint.Width) / 2.5)
        Margin = Margin + e.MarginBounds.Left
        Dim y = PrintDoc.DefaultPageSettings.Margins.Top
        e.Graphics.DrawImage(BitmapToPrint, Margin, y)
    End Sub


    Private Function GetBitmapScreenShot() As Bitmap
        Dim BorderHeight As Integer
        Dim bitmap As Bitmap

        ' The border width is half the difference between the outer and client widths. The title
        ' bar height is the rest of the height difference after two borders. For bounds of 816x639
        ' and a client area of 800x600, the border is 8 and the title bar is 639 - 600 - 16 = 23.
        BorderHeight = CInt((Me.Bounds.Width - Me.ClientRectangle.Width) / 2)
        Dim TitleBarHeight As Integer = Me.Bounds.Height - Me.ClientRectangle.Height - BorderHeight * 2
        Dim rect As New Rectangle(0, TitleBarHeight, _
                                       Me.Bounds.Width, Me.Height - TitleBarHeight)

        ' Sized to the whole outer bounds so the crop rectangle, which starts at the title bar
        ' height, stays inside it.
        Dim TitleBarFull As New Bitmap(Me.Bounds.Width, Me.Bounds.Height)
        DrawFromScreen(Me, TitleBarFull, New Point(BorderHeight, TitleBarHeight))

        ' Copies only the part below the title bar into a new bitmap of the crop size, pixel for
        ' pixel.
        bitmap = New Bitmap(rect.Width, rect.Height)
        Using g As Graphics = Graphics.FromImage(bitmap)
            g.DrawImage(TitleBarFull, New Rectangle(0, 0, rect.Width, rect.Height), _
                         rect, GraphicsUnit.Pixel)
        End Using

        Return bitmap
    End Function


    ''' <summary>
    ''' Lets other code select a property by name without clicking. The handler is called directly,
    ''' so the radio buttons' checked state is left as it was. An unknown name changes nothing.
    ''' </summary>
    Friend Sub RefreshForPrintingForm(ByVal Parameter As String)

        If Parameter = "Temperature" Then
            TempRad_CheckedChanged(Nothing, Nothing)
            Exit Sub
        End If

        If Parameter = "Pressure" Then
            PrRad_CheckedChanged(Nothing, Nothing)
            Exit Sub
        End If

        If Parameter = "Density" Then
            DensRad_CheckedChanged(Nothing, Nothing)
            Exit Sub
        End If

        If Parameter = "Enthalpy" Then
            hRad_CheckedChanged(Nothing, Nothing)
            Exit Sub
        End If

        If Parameter = "Entropy" Then
            sRad_CheckedChanged(Nothing, Nothing)
            Exit Sub
        End If


    End Sub

End Class
