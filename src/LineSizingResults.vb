' Shows stored line-sizing results in a window and lets the user copy, print or save them. On load
' it picks a results text file in the user application folder by the selected unit system. It
' reads that file twice: once as one string for display and saving, and once as a line array for
' printing. Printing runs over one or more PrintPage events, with field k carrying the next line
' index between pages. Closing re-enables the calling form's line-sizing menu item and button, so
' FormCalling must be set before the form closes.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices.Marshal


Public Class LineSizingResults
    ''' <summary>
    ''' This is a class for line-sizing information written in a text file and printed out in a separate window
    ''' </summary>
    ''' <remarks></remarks>


    '   Copy the results from Form_MAIN (Datasets)
    Friend FormCalling As FormMain
    ''' <summary>
    ''' Whole file text as loaded; this, not the text box, is what Save writes.
    ''' </summary>
    Dim StringRed As String = ""
    ''' <summary>
    ''' Same file split into lines; stays Nothing until a load succeeds, which turns Print into a
    ''' no-op.
    ''' </summary>
    Dim ArrayLines As String()
    ''' <summary>
    ''' Distances from the client area's bottom to the copy button's top and to the text box's
    ''' bottom, measured at load.
    ''' </summary>
    Private DiffButtonBottom As Integer, DiffTextBotton As Integer
    ''' <summary>
    ''' Folder offered as the save dialog's starting directory; empty until the first save.
    ''' </summary>
    Dim PathTextFile As String = ""
    Private Sub LineSizingResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadIstance()
    End Sub

    ''' <summary>
    ''' Unit 0 or 1 selects line_SIC.txt and 2 selects line_ENG.txt; any other value leaves the path
    ''' empty, so opening the reader throws and the general handler closes the form.
    ''' </summary>
    Friend Sub LoadIstance()
        Dim PathTextFileLineSizing As String = ""
        'CHECK UNITS SELECTED
        If BordConditions.UnitInteger = 0 Or BordConditions.UnitInteger = 1 Then
            PathTextFileLineSizing = UserApplicationFolder & "\" & "line_SIC.txt"
        ElseIf BordConditions.UnitInteger = 2 Then
            PathTextFileLineSizing = UserApplicationFolder & "\" & "line_ENG.txt"
        End If

        ' Measured before any text is loaded, from the layout as designed.
        Me.DiffButtonBottom = Me.DisplayRectangle.Bottom - CopyBut.Location.Y
        Me.DiffTextBotton = Me.DisplayRectangle.Bottom - Me.ResultText.Bounds.Bottom

        Try
            Dim ResultsFromFile As New StreamReader(PathTextFileLineSizing)
            StringRed = ResultsFromFile.ReadToEnd()
            ArrayLines = File.ReadAllLines(PathTextFileLineSizing)
            ResultText.Text = StringRed
            Me.ActiveControl = CopyBut

            ResultsFromFile.Close()

        Catch FileNotFoundError As FileNotFoundException
            ' A missing file only shows a message: the form stays open with empty text and
            ' ArrayLines Nothing.
            MsgBox("The file that you are trying to open has not been found.")
        Catch FileLoadError As FileLoadException
            MsgBox("The file that you are trying to open cannot be load.")
        Catch FieldAccessError As FieldAccessException
            MsgBox("The file that you are trying to open cannot be load.")
        Catch ex As Exception
            ' Any failure not caught above also closes the form.
            MsgBox("An unknown error occurred. Please report it to support@refrigeration-tools.example.")
            Me.Close()
        End Try
    End Sub

    Private Sub LineSizingResults_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.FormCalling.LineSizingInformationToolStripMenuItem.Enabled = True
        Me.FormCalling.LineSizing_But.Enabled = True
    End Sub

    Private Sub CopyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBut.Click
        '   Copy the results to the clipboard.
        Clipboard.SetText(ResultText.Text)
    End Sub

    Friend Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click
        Try
            ' Nothing to print if loading failed.
            If ArrayLines Is Nothing Then Exit Sub
            PrintDialog1.UseEXDialog = True
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                'SET MARGIN
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50

                ' Print raises PrintPage once per page for as long as the handler sets
                ' HasMorePages.
                PrintDoc.Print()
            End If
        Catch FieldAccessError As FieldAccessException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch OpenFileError As SystemException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch ex As Exception
            MsgBox("An unknown error occurred. Please report it to support@refrigeration-tools.example.")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Index of the first line of the next page; kept between PrintPage calls and reset to 0 after
    ''' the last line so a later print starts at the top.
    ''' </summary>
    Dim k As Integer
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        SetPrinterPageInHundredths(e.Graphics)
        ' The line-spacing
        Dim LineSpacingTextBox As Integer = ResultText.Font.Height
        Dim MarginPrintX As Integer
        Dim NumbersLineOfPrintDoc As Integer
        Dim LineCounter As Integer = 0

        ' The part in the page available for printing
        Dim PartiallyLineinPrintDoc As Integer = e.MarginBounds.Height
        MarginPrintX = e.MarginBounds.Left()                                                     ' X-Position of Left margin
        Dim MarginPrintY As Integer = e.MarginBounds.Top

        ' The number of lines that could be printed
        NumbersLineOfPrintDoc = Math.Round(PartiallyLineinPrintDoc / (ResultText.Font.Height + 0.025))

        '   Print the rectangle for the page.
        e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds)

        ' PRINT PAGE
        For i = k To (ArrayLines.Length - 1)
            LineCounter += 1
            ' Print the current line                        
            e.Graphics.DrawString(ArrayLines(i), ResultText.Font, Brushes.Black, MarginPrintX, (LineSpacingTextBox * LineCounter) + MarginPrintY)

            ' Time to stop the page.
            If i <> 0 And i Mod (NumbersLineOfPrintDoc - 3) = 0 And i < (ArrayLines.Length - 1) Then
                ' Stop printing. Start printing again at this line on the next page.
                e.HasMorePages = True
                k = i + 1
                Exit Sub
            ElseIf i = (ArrayLines.Length - 1) Then
                k = 0
            End If
        Next
    End Sub



#Region "Save Result to File"
    Private Sub SaveBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBut.Click
        If PathTextFile <> "" And Directory.Exists(PathTextFile) = True Then
            SaveFileDialog1.InitialDirectory = PathTextFile
        Else
            SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
        End If

        SaveFileDialog1.FileName = ""
        SaveFileDialog1.DefaultExt = ".txt"
        SaveFileDialog1.Filter = "(*.txt)|*.txt"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.ShowDialog()
        ' The dialog's result is not checked here; the file is written in FileOk, and this only
        ' records the process's current directory for the next save.
        PathTextFile = Directory.GetCurrentDirectory
    End Sub

    ''' <summary>
    ''' Raised only when the user confirms a file name, after any overwrite prompt.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        '   Use the "using" construct to write a text file.
        Try
            ' StreamWriter on a path replaces an existing file; Using closes it even if Write
            ' throws.
            Using outfile As New StreamWriter(SaveFileDialog1.FileName)
                outfile.Write(StringRed)
            End Using
        Catch FieldAccessError As FieldAccessException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch FileLoadError As FileLoadException
            MsgBox("The file is open.  Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch ex As Exception
            MsgBox("An unknown error occurred. Please report it to support@refrigeration-tools.example.")
            Me.Close()
        End Try
    End Sub
#End Region

End Class
