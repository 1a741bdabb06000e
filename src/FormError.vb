Public Class FormError
    Friend FormCalling As FormMain
    ''' <summary>
    ''' StringRed holds the whole file exactly as read, and the save handler writes it out
    ''' unchanged. ArrayLines holds the same file split into lines, which are right-trimmed on load
    ''' and used for both display and printing.
    ''' </summary>
    Dim StringRed As String = ""
    Dim ArrayLines() As String
    ''' <summary>
    ''' Distance from the bottom of the client area to the buttons, measured on load. Resize keeps
    ''' this gap fixed.
    ''' </summary>
    Private DiffButtonBottom As Int32
    Private DiffTextBotton As Int32
    ''' <summary>
    ''' Index of the first line to print on the next page. It carries over between PrintPage calls
    ''' and returns to 0 after the last line is drawn.
    ''' </summary>
    Private IntStart As Int32
    ''' <summary>
    ''' Folder of the last chosen save file, offered as the starting folder next time.
    ''' </summary>
    Dim PathTextFile As String = ""
    Private Sub FormError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' While these offsets are still 0, the Resize handler does nothing.
        DiffButtonBottom = Me.DisplayRectangle.Bottom - CopyBut.Location.Y
        DiffTextBotton = Me.DisplayRectangle.Bottom - Me.ErrorText.Bounds.Bottom
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim MyFile As String = UserApplicationFolder & "\ERREF.txt"
            Dim FileStream = New System.IO.StreamReader(MyFile)

            StringRed = FileStream.ReadToEnd()

            ArrayLines = System.IO.File.ReadAllLines(MyFile)

            Dim Font1 As Font = ErrorText.Font
            ' Trimming turns whitespace-only lines into empty strings and removes trailing spaces
            ' from printed lines.
            For index = 0 To ArrayLines.Length - 1
                ArrayLines(index) = RTrim(ArrayLines(index))
            Next

            ' Each line is appended after a CR LF pair, so the text box starts with an empty line.
            ' Display stops at the first blank line at index 100 or later, or at index 400, so at
            ' most 401 lines are shown. ArrayLines still keeps every line for printing.
            For index = 0 To ArrayLines.Length - 1
                ErrorText.Text = ErrorText.Text & Chr(13) & Chr(10) & ArrayLines(index)

                'stop reading spaces
                If index >= 100 And (String.IsNullOrEmpty(ArrayLines(index)) Or String.IsNullOrWhiteSpace(ArrayLines(index))) Then
                    GoTo Done
                End If

                If index >= 400 Then GoTo Done 'do not read more than 400 lines
            Next

Done:
            ErrorText.Font = Font1
            Me.ActiveControl = CopyBut
            FileStream.Close()
            Me.Cursor = Cursors.Default

        Catch ex As System.IO.FileNotFoundException
            MsgBox("The file that you are trying to open has not been found.")
        Catch ex As System.IO.FileLoadException
            MsgBox("The file that you are trying to open cannot be load.")
        Catch ex As Exception
            MsgBox("An unknown error occurred. Please report it to support@simulation.example.")
        Finally
            ' Restores the cursor even when an error message was shown partway through loading.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub CopyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBut.Click
        ' Copies the displayed text, which may be cut short, rather than the full file in
        ' StringRed.
        Clipboard.SetText(ErrorText.Text)
    End Sub

    Friend Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click
        Try
            ' ArrayLines is Nothing when loading failed, so there is nothing to print.
            If ArrayLines Is Nothing Then Exit Sub
            PrintDialog1.UseEXDialog = True

            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Print margins are in hundredths of an inch, so 50 gives half an inch on each
                ' side.
                PrintDoc.DefaultPageSettings.Margins.Top = 50
                PrintDoc.DefaultPageSettings.Margins.Bottom = 50
                PrintDoc.DefaultPageSettings.Margins.Left = 50
                PrintDoc.DefaultPageSettings.Margins.Right = 50

                ' Print raises PrintPage once per page until a handler leaves HasMorePages false.
                PrintDoc.Print()

            End If
        Catch ex As System.FieldAccessException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch ex As SystemException
            MsgBox("A system error occurred. The file could be opened, please close the file and try again or specify a different file name." & vbNewLine & _
                   "Otherwise try to push save and then to print from the text file")
            Me.Close()
        Catch ex As Exception
            MsgBox("An unknown error occurred. Please report it to support@simulation.example.")
            Me.Close()
        End Try

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        SetPrinterPageInHundredths(e.Graphics)
        Dim FontHeight As Int32 = ErrorText.Font.Height
        Dim LinesCounter As Int32 = 0
        Dim MarginsHeigth As Int32 = e.MarginBounds.Height
        Dim LeftMargin As Int32 = e.MarginBounds.Left
        Dim TopMargin As Int32 = e.MarginBounds.Top
        ' Example: a margin height of 1000 with a font height of 15 gives 1000 / 15.025 ≈ 66.56.
        ' Assigning that to Int32 rounds it to 67.
        Dim MaxPrintableLinesOnPage As Int32 = MarginsHeigth / (ErrorText.Font.Height + 0.025)
        e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds)

        ' Each page resumes at IntStart. LinesCounter starts each page at 1, so the first line
        ' sits one font height below the top margin.
        For index = IntStart To ArrayLines.Length - 1

            LinesCounter += 1
            e.Graphics.DrawString(ArrayLines(index), ErrorText.Font, Brushes.Black, LeftMargin, FontHeight * LinesCounter + TopMargin)
            ' The break test uses the absolute line index, not a count per page. With 67 lines per
            ' page, breaks fall at multiples of 64. The first page prints indexes 0 to 64 (65
            ' lines), and each later page prints 64 lines. No break happens at the final line.
            If index <> 0 And index Mod (MaxPrintableLinesOnPage - 3) = 0 And index < ArrayLines.Length - 1 Then
                e.HasMorePages = True
                IntStart = index + 1
                Exit For
            End If
            If index = ArrayLines.Length - 1 Then
                ' Reset so that printing again starts from the first line.
                IntStart = 0
            End If

        Next

    End Sub

    Private Sub SaveBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBut.Click

        If PathTextFile <> "" And IO.Directory.Exists(PathTextFile) Then
            SaveFileDialog1.InitialDirectory = PathTextFile
        Else
            ' Used when nothing has been saved yet or the saved folder no longer exists.
            SaveFileDialog1.InitialDirectory = CycleD_HX_In_UserDocumentsFolder
        End If

        SaveFileDialog1.FileName = ""
        SaveFileDialog1.DefaultExt = ".txt"
        SaveFileDialog1.Filter = "(*.txt)|*.txt"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        ' The FileOk handler writes the file before ShowDialog returns OK. This step only
        ' remembers the folder.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PathTextFile = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
        End If

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        Try
            ' Writes the full text read on load, not the possibly shortened text box contents. Any
            ' existing file is replaced.
            Using sw As New IO.StreamWriter(SaveFileDialog1.FileName)
                sw.Write(StringRed)
            End Using
        Catch ex As System.FieldAccessException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch ex As System.IO.FileLoadException
            MsgBox("The file is open. Please close the file and try again or specify a different file name.")
            Me.Close()
        Catch ex As Exception
            MsgBox("An unknown error occurred. Please report it to support@simulation.example.")
            Me.Close()
        End Try
    End Sub

    Private Sub FormError_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Buttons keep their X and move vertically; the text box only changes height.
        ' Resizes before Load (Mono scales the form then) come before the offsets are measured.
        If DiffButtonBottom = 0 Then Exit Sub
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Button Then
                Dim PoitButton As Point = New Point
                PoitButton.X = ctrl.Location.X
                PoitButton.Y = Me.DisplayRectangle.Bottom - DiffButtonBottom
                ctrl.Location = PoitButton
            ElseIf TypeOf ctrl Is TextBox Then
                ' Keeps the text box top fixed and its bottom DiffTextBotton above the client
                ' bottom. For example, a bottom of 400, a gap of 50 and a top of 20 give a height
                ' of 330.
                Dim NewHeigth As Int32 = Me.DisplayRectangle.Bottom - DiffTextBotton - ctrl.Top
                ctrl.Height = NewHeigth
            End If
        Next
    End Sub

End Class
