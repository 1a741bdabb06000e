''' <summary>Faults of issue 7: each test fails on the first commit's code and passes once it is mended.</summary>
Public Class FaultTests

    ''' <summary>Save then Open keeps the gas-cooler exit temperature of a transcritical case.</summary>
    <Fact>
    Public Sub SaveAndOpenKeepGasCoolerExitTemperature()
        Dim Main As FormMain = Nothing
        Dim Loaded As New BordConditionFormInputClass
        Dim CaseFile As String = Path.Combine(Path.GetTempPath(), "GasCoolerCase.xml")
        WithMessages(Sub()
                                     Main = New FormMain
                                     Main.Show()
                                     Pump()
                                     Dim Input As frmInput = Main.MdiChildren.OfType(Of frmInput).First()
                                     Input.BordConditionsLocalIstance.ExitTemperatureGasCooler = 40.5
                                     Input.BordConditionsLocalIstance.SaveFile(CaseFile)
                                     Loaded.LoadFile(CaseFile)
                                 End Sub)
        Main.Close()
        Assert.Equal(40.5, Loaded.ExitTemperatureGasCooler)
    End Sub

    ''' <summary>Options &gt; Units reloads an open line-sizing window from the new unit's file.</summary>
    <Fact>
    Public Sub UnitsChangeReloadsOpenLineSizing()
        Dim Main As FormMain = Nothing
        Dim Shown As String = Nothing
        WithMessages(Sub()
                         Main = New FormMain
                         Main.Show()
                         Pump()
                         For Each Child As Form In Main.MdiChildren
                             Child.Close()
                         Next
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

End Class
