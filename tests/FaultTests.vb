''' <summary>Faults in the first commit's code: each test fails on it and passes once it is mended.</summary>
Public Class FaultTests

    ''' <summary>Options &gt; Units reloads an open line-sizing window from the new unit's file.</summary>
    <Fact>
    Public Sub UnitsChangeReloadsOpenLineSizing()
        Dim Main As FormMain = Nothing
        Dim Shown As String = Nothing
        WithMessages(Sub()
                         Main = OpenMain()
                         File.WriteAllText(Path.Combine(UserApplicationFolder, "line_SIC.txt"), "lines in SI")
                         File.WriteAllText(Path.Combine(UserApplicationFolder, "line_ENG.txt"), "lines in I-P")
                         Main.SIToolStripMenuItem.PerformClick()
                         Main.LineSizing_But.PerformClick()
                         Pump()
                         Main.IPInchPoundToolStripMenuItem.PerformClick()
                         Pump()
                         Shown = Main.MdiChildren.OfType(Of LineSizingResults).Single().ResultText.Text
                         Main.SIToolStripMenuItem.PerformClick()
                     End Sub)
        Main.Close()
        Assert.Equal("lines in I-P", Shown)
    End Sub

    ''' <summary>Cancelling the save dialog of Store writes nothing and does not confirm the mixture.</summary>
    <Fact>
    Public Sub StoreMixtureCancelledConfirmsNothing()
        Start()
        Dim Feature As New FluidFeatureSTR With {.nc = 2, .X = {0.7, 0.3, 0, 0, 0}, .WmElements = {0.5, 0.5, 0, 0, 0}, .comp = {"R32.FLD", "R125.FLD", "", "", ""}}
        Dim Table As New DataTable
        Table.Columns.Add("Component", GetType(String))
        Table.Columns.Add("MassFraction", GetType(Double))
        Table.Columns.Add("MoleFraction", GetType(Double))
        Table.Rows.Add("R32", 0.5, 0.7)
        Table.Rows.Add("R125", 0.5, 0.3)
        Dim Mix As New FormMixComp With {.MixtureFeature = Feature, .TBPerSummary = Table,
            .MixtureComponents = {New FluidFeatureSTR With {.fluid = "R32", .wm = 52}, New FluidFeatureSTR With {.fluid = "R125", .wm = 120}}}
        Mix.Show()
        Pump()
        Using Canceller As New Timer With {.Interval = 100}
            AddHandler Canceller.Tick, Sub()
                                           For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                               Box.DialogResult = DialogResult.Cancel
                                           Next
                                       End Sub
            Canceller.Start()
            Mix.cmdStore.PerformClick()
            Canceller.Stop()
        End Using
        Mix.cmdCancel.PerformClick()
        Assert.False(Mix.PushOk)
    End Sub

    ''' <summary>In I-P units a run sends the capacity multiplier as typed, not converted from kBtu/h.</summary>
    <Fact>
    Public Sub InchPoundRunKeepsCapacityMultiplier()
        Dim Main As FormMain = Nothing
        Dim LastCase As String = Nothing
        WithMessages(Sub()
                         Main = OpenMain()
                         LastCase = File.ReadAllText(Path.Combine(UserApplicationFolder, "Last.xml"))
                         Dim Input As frmInput = Main.MdiChildren.OfType(Of frmInput).First()
                         Main.IPInchPoundToolStripMenuItem.PerformClick()
                         Input.tabMain.SelectedTab = Input.TabPage3
                         Input.ButSwitchEfficiencyMaps.PerformClick()
                         Input.cboCompMaps.SelectedIndex = -1
                         Input.cboCompMaps.SelectedIndex = 0
                         Input.optCapacityMultiplier.Checked = True
                         Input.txtCoolCap2.Text = "1.5"
                         RunAndWait(Main)
                         Main.SIToolStripMenuItem.PerformClick()
                     End Sub)
        Main.Close()
        ' The run saved this case as Last.xml; the other tests start from the one shipped.
        File.WriteAllText(Path.Combine(UserApplicationFolder, "Last.xml"), LastCase)
        ' Test.txt holds 11 strings, 30 integers, then Hidden(0) onward; Hidden(8) is the capacity.
        Dim Lines = File.ReadAllLines(Path.Combine(UserApplicationFolder, "Test.txt"))
        Assert.Equal(2, CInt(Lines(11 + 6)))
        Assert.Equal(1.5, CDbl(Lines(41 + 8)))
    End Sub

    ''' <summary>Copy on a schematic window moved inside the main window gives the whole window, not a clipped corner.</summary>
    <Fact>
    Public Sub MovedSchematicCopiesWholeWindow()
        Dim Main As FormMain = Nothing
        Dim Copied As Bitmap = Nothing
        WithMessages(Sub()
                         Main = OpenMain()
                         Dim Input As frmInput = Main.MdiChildren.OfType(Of frmInput).First()
                         Input.optCycleType_0.Checked = True
                         RunAndWait(Main)
                         Main.Schematic_But.PerformClick()
                         Dim Schematic = Main.MdiChildren.OfType(Of CycleOutFrm0).Single()
                         Schematic.Location = New Point(150, 100)
                         Pump()
                         ' Copy's clipboard image doesn't come back under Mono, so the shot it copies is taken directly.
                         Copied = CType(GetType(CycleOutFrm0).GetMethod("GetBitmapScreenShot", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Schematic, Nothing), Bitmap)
                     End Sub)
        Main.Close()
        Assert.Equal(255, CInt(Copied.GetPixel(Copied.Width - 1, Copied.Height - 1).A))
    End Sub

End Class
