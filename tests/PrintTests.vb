''' <summary>
''' Job 8 (printing) through the PDF printer that stands in for a printer (README): the summary's Print
''' reaches the printer with its text, every page at one scale, and the schematic's picture, which
''' Copy, Save as Image and Print share, holds the schematic.
''' </summary>
Public Class PrintTests

    ''' <summary>The text of the PDF File as pdftotext gives it with Format (-raw, -bbox).</summary>
    Private Shared Function PdfToText(ByVal Format As String, ByVal File As String) As String
        Using Reader = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", Format & " """ & File & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return Reader.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub PrintedSummaryReachesThePrinterAndSavedSchematicHoldsTheSchematic()
        Dim Main = OpenMain()
        Try
            ' The three-stage summary fills two pages.
            OpenCase(Main, Path.Combine(ExamplesFolder, "ThreeStageEconomizer_R134a.xml"))
            RunAndWait(Main)
            ' cups-pdf writes into PDF in the home of the printing user's account, not $HOME.
            Dim Folder = Path.Combine(File.ReadLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5), "PDF")
            Dim Since As Date = Now.AddSeconds(-1)
            Dim Summary = Application.OpenForms.OfType(Of SummaryResults).Single()
            ' Its first and last lines, as pdftotext gives them: the whole summary is on the paper.
            Dim Ends = {Summary.ResultText.Lines.First(), Summary.ResultText.Lines.Last(Function(l) l.Trim() <> "")}.Select(Function(l) String.Join(" ", l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))).ToList()
            ' Without a printer the print ends in the program's message, which is answered.
            WithMessages(Sub() Answering(Sub() Summary.PrintBut.PerformClick(), Sub(Dialog) Dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()))
            Dim Printed As String = Nothing
            Dim Until As Date = Now.AddSeconds(30)
            Do While Printed Is Nothing And Now < Until
                Threading.Thread.Sleep(500)
                If Not Directory.Exists(Folder) Then Continue Do
                For Each Pdf In New DirectoryInfo(Folder).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= Since)
                    Dim Text = PdfToText("-raw", Pdf.FullName)
                    If Ends.All(Function(l) Text.Contains(l)) Then Printed = Pdf.FullName
                Next
            Loop
            Assert.NotNull(Printed)
            ' Every page at the scale of the first: the words' median height on each page, from pdftotext.
            Dim Heights As New List(Of Double)
            For Each Page As String In PdfToText("-bbox", Printed).Split({"<page "}, StringSplitOptions.None).Skip(1)
                Dim Words = Text.RegularExpressions.Regex.Matches(Page, "yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)""").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) Double.Parse(m.Groups(2).Value, Globalization.CultureInfo.InvariantCulture) - Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)).OrderBy(Function(h) h).ToList()
                Heights.Add(Words(Words.Count \ 2))
            Next
            Assert.True(Heights.Count > 1 AndAlso Heights.All(Function(h) Math.Abs(h - Heights(0)) < 0.05 * Heights(0)), String.Join(", ", Heights))
            File.Delete(Printed)

            Main.Schematic_But.PerformClick()
            Pump()
            Dim Schematic = Main.MdiChildren.OfType(Of CycleOutFrm3).Single()
            Dim Picture As String = Path.Combine(Path.GetTempPath(), "Test schematic.png")
            File.Delete(Picture)
            Answering(Sub() Schematic.SaveImageBut.PerformClick(), Sub(Dialog) SaveAs(Schematic.SaveFileDialog1, Picture))
            Using Saved As New Bitmap(Picture)
                Dim Colours As New HashSet(Of Integer)
                For x As Integer = 0 To Saved.Width - 1 Step 3
                    For y As Integer = 0 To Saved.Height - 1 Step 3
                        Colours.Add(Saved.GetPixel(x, y).ToArgb())
                    Next
                Next
                ' Values in their boxes bring the text's shades besides the window and box colours.
                Assert.True(Colours.Count > 10, Colours.Count & " colours")
            End Using
            File.Delete(Picture)
        Finally
            Main.Close()
        End Try
    End Sub

End Class
