''' <summary>
''' Shows one property (temperature, pressure, density, enthalpy or entropy) of every cycle point in
''' the text boxes of SingleStageGrp, with the matching unit label, and lets the user copy, save or
''' print a picture of the window. On load, checking TempRad runs its CheckedChanged handler. Each
''' radio handler stores a column name in FlagParameterActivated and calls SetText. SetText reads
''' that column from CyclePointFromDllDSLocal, using the table for the current unit index. Copy,
''' save and print all capture the window through GetBitmapScreenShot; printing keeps the capture in
''' BitmapToPrint until PrintDoc_PrintPage draws it. FormCalling, FluidName and
''' CyclePointFromDllDSLocal are read during load or closing, so the caller sets them before the
''' form is shown.
''' </summary>
Public Class CycleOutFrm2
    Friend FormCalling As FormMain
    Friend CyclePointFromDllDSLocal As DataSet
    Private BitmapToPrint As Bitmap
    Private FlagParameterActivated As String '   the flag for temperature, pressure and other constats that will be shown
    Private FlagFileDialog As Boolean = False 'this flag is used to establish whether user has clicked save then continue to save or cancel to not save file
    Private FlagBipmapProblem As Boolean = False  ' - use this flag to check if there was a problem with memory stream 
    Private Const HeghtForCoping As Integer = 635
    Private Const WidthForCoping As Integer = 915
    Private PathImageFile As String = "" 'internal string to remember where was the last picture saved
    Friend FluidName As String '  name of the fluid

#Region "Front End variable"
    ''' <summary>
    ''' Index of the active unit system; it picks the row of DataTableUnits and the table of
    ''' CyclePointFromDllDSLocal, so both must have an entry at the same index.
    ''' </summary>
    Private ReadOnly Property iunit() As Integer
        Get
            Return BordConditions.UnitInteger
        End Get
    End Property

#End Region

#Region "Form load"

    Private Sub CycleOutFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FlagParameterActivated = "Temperature"
        UpdateLabelUnit()
        ' Setting Checked raises CheckedChanged only when the value actually changes, so the boxes
        ' are filled here through TempRad_CheckedChanged when TempRad starts unchecked.
        TempRad.Checked = True 'insted of call temprad_checked
        FluidLBL.Text = FluidName
        ClockLBL.Text = My.Computer.Clock.LocalTime.ToString
    End Sub


    ''' <summary>
    ''' Only the unit captions change here; the numbers in the boxes are rewritten by SetText.
    ''' </summary>
    Friend Sub UpdateLabelUnit()
        TLbl.Text = DataTableUnits.Rows(iunit).Item("Temperature").ToString
        Plbl.Text = DataTableUnits.Rows(iunit).Item("Pressure").ToString
        DensLbl.Text = DataTableUnits.Rows(iunit).Item("Density").ToString
        hLbl.Text = DataTableUnits.Rows(iunit).Item("Enthalpy").ToString
        sLbl.Text = DataTableUnits.Rows(iunit).Item("Entropy").ToString
    End Sub


    ''' <summary>
    ''' This Sub will extract data from cycle point,according to the parameter 
    ''' and show it in the oval
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetText()
        Dim Povalue As Integer
        Dim format As String
        Dim ToWrite As Double

        ' Each TextBox Tag holds a 1-based point number, and other controls in the group are
        ' skipped.
        For Each ctrl As Object In SingleStageGrp.Controls
            If TypeOf ctrl Is TextBox Then
                Dim temp As TextBox
                temp = CType(ctrl, TextBox)
                Povalue = temp.Tag
                ' For example, Tag 3 with unit index 0 and "Temperature" active reads table 0, row
                ' 2, column "Temperature".
                ToWrite = CyclePointFromDllDSLocal.Tables(iunit).Rows(Povalue - 1).Item(FlagParameterActivated)
                'setting the formating-depending the size of the parameter
                'this will keep the decimals unify
                If ToWrite < 10 Then
                    format = "{0:N3}"
                ElseIf ToWrite < 1000 Then
                    format = "{0:N2}"
                Else
                    format = "{0:N1}"
                End If

                temp.Text = String.Format(format, ToWrite)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs whenever TempRad's state changes, including when it becomes unchecked, because Checked
    ''' is never tested; the same holds for the other four radio handlers.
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
    ''' A 6-pixel pen in the control colour paints over the panel's edge, so its default frame does
    ''' not show.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics = e.Graphics
        Dim penBlack As New Pen(SystemColors.Control, 6)
        g.DrawRectangle(penBlack, New Rectangle(1, 5, Panel1.Width - 2, Panel1.Height - 4))

    End Sub

    ''' <summary>
    ''' Same as for Panel1, with a 5-pixel pen in the window colour over the group box frame.
    ''' </summary>
    Private Sub SingleStageGrp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SingleStageGrp.Paint
        Dim g As Graphics = e.Graphics
        Dim penBlack As New Pen(SystemColors.Window, 5)
        g.DrawRectangle(penBlack, New Rectangle(1, 5, SingleStageGrp.Width - 1, SingleStageGrp.Height - 5))
    End Sub

    Private Sub CopyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBut.Click

        ' Cleared before each capture and checked afterwards; a capture flagged as failed shows a
        ' message instead of reaching the clipboard.
        FlagBipmapProblem = False
        Dim Ms As New System.IO.MemoryStream()
        Dim FullBipmap As System.Drawing.Bitmap = GetBitmapScreenShot()
        If FlagBipmapProblem Then
            MsgBox("Problem encountered during the Bitmap caching")
        Else
            Clipboard.SetImage(FullBipmap)
        End If


    End Sub

    Private Sub SaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageBut.Click
        FlagFileDialog = False
        FlagBipmapProblem = False

        Dim FullBipmap As System.Drawing.Bitmap = GetBitmapScreenShot()
        If FlagBipmapProblem Then
            MsgBox("Problem encountered during the Bitmap caching")
        Else
            ' Directory.Exists is false for an empty string, so the documents folder is used until
            ' a folder has been remembered.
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
            ' The dialog result is not read; the image is written only if FileOk set
            ' FlagFileDialog, which happens only when the user confirms a file name.
            SaveFileDialog1.ShowDialog()

            If FlagFileDialog Then
                FullBipmap.Save(SaveFileDialog1.FileName.Replace("\"c, IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
            End If
            ' The current directory is remembered so the next save dialog can open there if it
            ' still exists.
            PathImageFile = IO.Directory.GetCurrentDirectory

        End If
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        FlagFileDialog = True
    End Sub

#End Region
#Region "Close form"
    ''' <summary>
    ''' Turns back on the calling form's schematic button and menu item.
    ''' </summary>
    Private Sub CycleOutFrm2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormCalling.Schematic_But.Enabled = True
        FormCalling.SystemSchematicToolStripMenuItem.Enabled = True
    End Sub

#End Region

#Region "Print"

    Friend Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click
        Try
            ' The picture is taken before the print dialog and the print-progress box cover the window.
            BitmapToPrint = GetBitmapScreenShot()


            PrintDialog1.UseEXDialog = True
            If PrintDialog1.ShowDialog = DialogResult.OK Then
                ' PrintDocument margins are in hundredths of an inch, so 50 is half an inch on
                ' each side.
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50
                PrintDoc.Print()
            End If

        Catch ex As FieldAccessException

            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
        Catch ex As SystemException

            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
        Catch ex As Exception


            MsgBox("An unknown error occurred. Please report it to support@lab.example.")
            Me.Close()

        End Try


    End Sub

    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        Dim ServingBipmap As Bitmap = BitmapToPrint


        Dim IFrom_left, IFrom_top As Integer
        ' Example: margin bounds from 50 to 800 and a 500-pixel-wide bitmap give (750 - 500) / 2.5
        ' = 100, then adding the left margin gives 150. CInt rounds halves to even.
        IFrom_left = CInt((e.MarginBounds.Right - e.MarginBounds.Left - ServingBipmap.Width) / 2.5)
        IFrom_left = IFrom_left + e.MarginBounds.Left
        ' The image is placed at the top margin, so a bitmap taller than the margin bounds runs
        ' past the bottom margin.
        IFrom_top = PrintDoc.DefaultPageSettings.Margins.Top

        e.Graphics.DrawImage(ServingBipmap, IFrom_left, IFrom_top)

    End Sub
#End Region

#Region "Get full screenshot in bitmal file and clipboard"
    Private Function GetBitmapScreenShot() As System.Drawing.Bitmap
        ' Bitmap for the form and its borders 
        Dim FullBipmap As System.Drawing.Bitmap

        ' Area
        Dim bw As Integer = CType(((Me.Bounds.Width - Me.ClientRectangle.Width) / 2), Integer)
        Dim th As Integer = Me.Bounds.Height - Me.ClientRectangle.Height - (bw * 2)
        ' With those numbers, formArea is (0, 23, 816, 616), so the top th rows of the
        ' whole-window image are left out of the result.
        Dim formArea As New Rectangle(0, th, Me.Bounds.Width, Me.Height - th)
        ' Get an image of the entire form, so we can grab the desired area from it.
        Using wholeForm As New System.Drawing.Bitmap(Me.Bounds.Width, Me.Bounds.Height)
            DrawFromScreen(Me, wholeForm, New Point(bw, th))
            ' Copy the image and return the result.
            FullBipmap = New System.Drawing.Bitmap(formArea.Width, formArea.Height)
            Using g As Graphics = Graphics.FromImage(FullBipmap)
                ' Copies formArea to the origin of the new bitmap. The new bitmap is returned and
                ' stays alive after wholeForm is disposed at the end of the Using block.
                g.DrawImage(wholeForm, New Rectangle(0, 0, formArea.Width, formArea.Height), formArea, GraphicsUnit.Pixel)
            End Using
            Return FullBipmap
        End Using
    End Function
#End Region

    ''' <summary>
    ''' Calls the radio handlers directly with Nothing arguments, so the boxes and labels change but
    ''' no radio button's Checked state does. An unrecognised name leaves the form as it is.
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
