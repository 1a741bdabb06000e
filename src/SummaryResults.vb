Imports System.IO
Imports System.Drawing.Printing

Public Class SummaryResults

    Friend FormCalling As FormMain
    Dim StringRed As String = ""
    Dim ArrayLines As String()
    Dim DiffButtonBottom As Integer
    Dim DiffTextBotton As Integer
    Dim IntStart As Integer
    Dim PathTextFile As String = ""

    Private Sub SummaryResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load and set button properties.
        LoadIstance()
    End Sub

    Friend Sub LoadIstance()

        ' A UnitInteger outside 0 to 2 leaves this path empty. The reader then throws, and the
        ' general handler closes the form.
        Dim PathSummaryResultFile As String = ""

        'Determine which file to be opened based on the measurement system. SI type K, SI type C, and English type K
        If BordConditions.UnitInteger = 0 Then
            PathSummaryResultFile = UserApplicationFolder & "\dotput_SIK.txt"

        ElseIf BordConditions.UnitInteger = 1 Then
            PathSummaryResultFile = UserApplicationFolder & "\dotput_SIC.txt"

        ElseIf BordConditions.UnitInteger = 2 Then
            PathSummaryResultFile = UserApplicationFolder & "\dotput_ENG.txt"

        End If

        DiffButtonBottom = Me.DisplayRectangle.Bottom - CopyBut.Location.Y
        DiffTextBotton = Me.DisplayRectangle.Bottom - ResultText.Bounds.Bottom

        'Read and load input file
        Try
            'Open the file and set the msg in the TextBox
            Dim sr1 As New StreamReader(PathSummaryResultFile)
            StringRed = sr1.ReadToEnd()
            ' The file is read twice. ArrayLines feeds printing and StringRed feeds saving, so
            ' both must come from the same file.
            ArrayLines = File.ReadAllLines(PathSummaryResultFile)
            ResultText.Text = StringRed
            ActiveControl = CopyBut
            sr1.Close()


        Catch FileNotFoundError As System.IO.FileNotFoundException
            MsgBox("The file that you are trying to open has not been found.")

        Catch MyFileLoadError As System.IO.FileLoadException
            MsgBox("The file that you are trying to open cannot be load.")

        Catch MyError As Exception
            MsgBox("An unknown error occurred. Please report it to support@thermolab.example.")
            Me.Close()

        End Try

    End Sub

    Private Sub SummaryResults_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'If the form is closed re-enable the button on the main form
        FormCalling.SummaryResultsToolStripMenuItem.Enabled = True
        ' FormCalling must be set before this form closes.
        FormCalling.SummaryBut.Enabled = True

    End Sub

    Private Sub CopyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBut.Click
        'Clicking the copy button will copy the whole text to the clipboard.
        Clipboard.SetText(ResultText.Text)
    End Sub


    Friend Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click

        Try
            If ArrayLines Is Nothing Then Exit Sub

            'Determines if the dialog box is a standard one or the Extended Dialog (Vista, Windows 7) Print Dialogue Box
            PrintDialog1.UseEXDialog = True

            Dim nmargin As Integer = 0

            'This is required to show the Print dialog box
            If (PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                'Set the margins of the page to print (0.5 inches on all four sides. Each unit of 1 is 0.01 inches.)
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50
                ' Print raises PrintPage on this thread, so errors from page drawing reach the
                ' handlers below.
                PrintDoc.Print()

            End If

        Catch FieldAccessError As FieldAccessException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()

        Catch OpenFileError As SystemException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()

        Catch MyError As Exception
            MsgBox("An unknown error occurred. Please report it to support@thermolab.example.")
            Me.Close()

        End Try

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        SetPrinterPageInHundredths(e.Graphics)
        'Define a pointer to calculate the font height
        Dim MeasurePointer As Integer = ResultText.Font.Height

        'Define a counter for the vertical adjustment
        Dim rowct As Integer = 0

        Dim height As Integer = e.MarginBounds.Height
        Dim leftmargin As Integer = e.MarginBounds.Left
        Dim topmargin As Integer = e.MarginBounds.Top

        'Define the number of rows that can fit into the page
        Dim numrows As Integer = CInt(Math.Round(height / (ResultText.Font.Height + 0.025)))

        'Printing the rectangle based around the margins
        e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds)

        ' ArrayLines is filled only by a successful LoadIstance.
        For i As Integer = IntStart To ArrayLines.Length - 1 Step 1

            ' Counting from 1 puts the first line one font height below the top margin.
            rowct += 1
            e.Graphics.DrawString(ArrayLines(i), ResultText.Font, Brushes.Black, leftmargin, MeasurePointer * rowct + topmargin)

            If i <> 0 And i Mod (numrows - 3) = 0 And i < ArrayLines.Length - 1 Then
                e.HasMorePages = True
                ' IntStart carries the next line across PrintPage calls and is reset only once the
                ' last line is drawn.
                IntStart = i + 1
                Exit Sub
            ElseIf i = ArrayLines.Length - 1 Then
                IntStart = 0
            End If

        Next


    End Sub

    Private Sub SaveBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBut.Click


        ' The folder from the last save is reused only while it still exists.
        If PathTextFile <> "" And IO.Directory.Exists(PathTextFile) Then
            SaveFileDialog1.InitialDirectory = PathTextFile
        Else
            'Set the initial directory to the user documents folder
            SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
        End If
        'Open a SaveFileDialog Window
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.DefaultExt = ".txt"
        SaveFileDialog1.Filter = "(*.txt)|*.txt"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.ShowDialog()

        'Record the path entered in the dialog box
        PathTextFile = IO.Directory.GetCurrentDirectory()

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        'This event activates when the save file dialog box is used.

        'If a file name is specified
        Try

            ' This writes before the dialog closes and replaces any existing file.
            Using sw As StreamWriter = New StreamWriter(SaveFileDialog1.FileName)
                sw.Write(StringRed)
            End Using


        Catch FieldAccessError As FieldAccessException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch OpenFileError As System.IO.FileLoadException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch MyError As Exception
            MsgBox("An unknown error occurred. Please report it to support@thermolab.example.")
            Me.Close()

        End Try


    End Sub

End Class
