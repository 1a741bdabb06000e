Imports System.Reflection

''' <summary>Faults that a user's job ran into under Mono (issues 13 and 15): each test fails without its mend.</summary>
Public Class UseFaultTests

    Private Shared Function Analysis(ByVal Main As FormMain) As frmInput
        Return Main.MdiChildren.OfType(Of frmInput).Single()
    End Function

    ''' <summary>File > Open after a run opens the case into the analysis window, as it does before a run.</summary>
    <Fact>
    Public Sub OpenAfterARunOpensTheCase()
        Dim Main = OpenMain()
        Try
            RunAndWait(Main)
            Assert.NotEmpty(Main.MdiChildren.OfType(Of SummaryResults))
            Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.OpenFileDialog1)
            Using Answerer As New Timer With {.Interval = 100}
                AddHandler Answerer.Tick, Sub()
                                              If Not CType(Field("openSaveButton"), Button).Visible Then Return
                                              Answerer.Stop()
                                              CType(Field("fileNameComboBox"), ComboBox).Text = Path.Combine(ExamplesFolder, "SingleStage_R134a.xml")
                                              CType(Field("openSaveButton"), Button).PerformClick()
                                          End Sub
                Answerer.Start()
                Assert.Empty(WithMessages(Sub() Main.OpenToolStripMenuItem.PerformClick()))
            End Using
            Pump()
            Assert.Equal("R134a", Analysis(Main).REfNameLBL.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>An unsolvable case shows its diagnostics with Copy, Print and Save inside the window.</summary>
    <Fact>
    Public Sub DiagnosticButtonsLieInsideTheWindow()
        Dim Main = OpenMain()
        Dim Input = Analysis(Main)
        Input.optCycleType_0.Checked = True
        Input.txtEvapHTFinRef.Text = "60"
        Input.txtEVAPHTFoutRef.Text = "50"
        Input.txtCondHTFinRef.Text = "35"
        Input.txtCondHTFoutRef.Text = "45"
        Dim Client As Rectangle, Buttons As New List(Of Rectangle)
        Using Watcher As New Timer With {.Interval = 100}
            AddHandler Watcher.Tick, Sub()
                                         Dim Diagnostics = Application.OpenForms.OfType(Of FormError).FirstOrDefault(Function(f) f.Visible)
                                         If Diagnostics Is Nothing Then Return
                                         Client = Diagnostics.ClientRectangle
                                         Buttons.AddRange({Diagnostics.CopyBut.Bounds, Diagnostics.PrintBut.Bounds, Diagnostics.SaveBut.Bounds})
                                         Diagnostics.Close()
                                     End Sub
            Watcher.Start()
            RunAndWait(Main, DialogResult.Yes)
        End Using
        Main.Close()
        Assert.Equal(3, Buttons.Count)
        Assert.All(Buttons, Sub(b) Assert.True(Client.Contains(b), b.ToString() & " in " & Client.ToString()))
    End Sub

End Class
