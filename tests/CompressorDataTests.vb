''' <summary>
''' Compressor maps through frmInput's map buttons as the program joins them (Create New, Edit Selection,
''' Delete Selection open FormCompressorData or ask before deleting). Maps made here are named after the
''' shipped "R134a-sample", which stays the first in the list for the other tests.
''' </summary>
Public Class CompressorDataTests

    ''' <summary>Runs Act on the compressor dialog once the button's ShowDialog has shown it.</summary>
    Private Function OnDialog(ByVal Act As Action(Of FormCompressorData)) As Timer
        Dim Waiter As New Timer With {.Interval = 100}
        AddHandler Waiter.Tick, Sub()
                                    Dim Dialog = Application.OpenForms.OfType(Of FormCompressorData).FirstOrDefault(Function(f) f.Visible)
                                    If Dialog Is Nothing Then Return
                                    Waiter.Stop()
                                    Act(Dialog)
                                End Sub
        Waiter.Start()
        Return Waiter
    End Function

    ''' <summary>Types Text into the grid's cell as a user does: select it, edit, leave the edit.</summary>
    Private Sub TypeCell(ByVal Grid As DataGridView, ByVal Column As Integer, ByVal Row As Integer, ByVal Text As String)
        Grid.CurrentCell = Grid.Item(Column, Row)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = Text
        Grid.EndEdit()
    End Sub

    ''' <summary>Fills the name, rating conditions and every coefficient row the chosen correlation shows.</summary>
    Private Sub Fill(ByVal Dialog As FormCompressorData, ByVal Name As String)
        Dialog.TextName.Text = Name
        Dialog.TextDescription.Text = "Scroll 5 kW"
        Dialog.TextSuperheat.Text = "11.1"
        Dialog.TextCondSubcooling.Text = "8.3"
        For Row As Integer = 0 To 9
            If Not Dialog.GridCompressor.Rows(Row).Visible Then Continue For
            TypeCell(Dialog.GridCompressor, 2, Row, CStr(Row + 1) & ".5")
            TypeCell(Dialog.GridCompressor, 3, Row, "0.0" & CStr(Row + 1))
        Next
    End Sub

    Private Sub ChooseRefrigerant(ByVal Dialog As FormCompressorData, ByVal Code As String)
        Dialog.CboRefrigerant.SelectedIndex = Dialog.CboRefrigerant.FindStringExact(Code)
    End Sub

    ''' <summary>Opens the main window, shows the map list on the compressor tab; returns the analysis.</summary>
    Private Function OpenMaps(ByRef Main As FormMain) As frmInput
        Main = OpenMain()
        Dim Input = Main.MdiChildren.OfType(Of frmInput).Single()
        Input.tabMain.SelectedIndex = 2
        Input.ButSwitchEfficiencyMaps.PerformClick()
        Pump()
        Return Input
    End Function

    ''' <summary>Creates a map named Name for Code through Create New; returns the messages.</summary>
    Private Function CreateMap(ByVal Input As frmInput, ByVal Name As String, ByVal Code As String) As List(Of String)
        Using OnDialog(Sub(Dialog)
                           Fill(Dialog, Name)
                           ChooseRefrigerant(Dialog, Code)
                           Dialog.cmdOk.PerformClick()
                       End Sub)
            Return WithMessages(Sub() Input.ButNewMap.PerformClick())
        End Using
    End Function

    Private Function ReadBase() As DataSet
        Dim Base As New DataSet
        Base.ReadXml(Path.Combine(UserApplicationFolder, "Comp", "CompressorsDataBase.xml"))
        Return Base
    End Function

    ''' <summary>New: an I-P pressure-based map for R410A is stored with its 10 rows, selected, and sets the analysis's fluid.</summary>
    <Fact>
    Public Sub NewMapIsStoredSelectedAndSetsTheFluid()
        Dim Main As FormMain = Nothing
        Dim Input = OpenMaps(Main)
        Dim Texts As List(Of String)
        Using OnDialog(Sub(Dialog)
                           Dialog.OptionMap2.Checked = True
                           Dialog.optCorrelation1.Checked = True
                           Fill(Dialog, "Test new map")
                           ChooseRefrigerant(Dialog, "R410A")
                           Dialog.cmdOk.PerformClick()
                       End Sub)
            Texts = WithMessages(Sub() Input.ButNewMap.PerformClick())
        End Using
        Assert.Equal({"The compressor has been added to the Database"}, Texts)
        Assert.Equal("Test new map", Input.cboCompMaps.Text)
        Assert.Equal("R410A", Input.REfNameLBL.Text)

        Dim Saved As DataRow = ReadBase().Tables("TbGeneral").Select("FileName = 'Test new map'").Single()
        Assert.Equal({"1", "1", "R410A", "1"}, {Saved("OptionMap"), Saved("optCorrelation"), Saved("NameFluidoCode"), Saved("FluidType")}.Select(Function(v) CStr(v)))
        Dim Coefficients = Saved.GetChildRows("IdCompressorRelation").OrderBy(Function(r) CInt(r("Coefficient"))).ToList()
        Assert.Equal(10, Coefficients.Count)
        Assert.Equal(6.5, CDbl(Coefficients(5)("Power_Input")))
        ' Rows the pressure-based map hides are stored as zeros.
        Assert.Equal(0.0, CDbl(Coefficients(6)("RefrigerantMassFlowRate_CoolingCapacity")))
        WithMessages(Sub() Input.ButDelMap.PerformClick(), DialogResult.Yes)
        WithMessages(Sub() Main.Close())
    End Sub

    ''' <summary>Edit: a changed coefficient and refrigerant are stored and shown when the map is opened again.</summary>
    <Fact>
    Public Sub EditedMapShowsChangesWhenReopened()
        Dim Main As FormMain = Nothing
        Dim Input = OpenMaps(Main)
        CreateMap(Input, "Test edited map", "R134a")
        Dim Texts As List(Of String)
        Using OnDialog(Sub(Dialog)
                           TypeCell(Dialog.GridCompressor, 2, 0, "2")
                           ChooseRefrigerant(Dialog, "R32")
                           Dialog.cmdOk.PerformClick()
                       End Sub)
            Texts = WithMessages(Sub() Input.ButEditMap.PerformClick(), DialogResult.Yes)
        End Using
        Assert.Equal({"A compressor with the actual name already exists, would you overwrite it?", "The compressor has been added to the Database"}, Texts)
        Assert.Equal("R32", Input.REfNameLBL.Text)

        Dim Shown As New List(Of String)
        Using OnDialog(Sub(Dialog)
                           Shown.Add(CStr(Dialog.GridCompressor.Item(2, 0).FormattedValue))
                           Shown.Add(Dialog.CboRefrigerant.Text)
                           Dialog.cmdCancel.PerformClick()
                       End Sub)
            WithMessages(Sub() Input.ButEditMap.PerformClick())
        End Using
        Assert.Equal({"2.000000E+000", "R32"}, Shown)
        WithMessages(Sub() Input.ButDelMap.PerformClick(), DialogResult.Yes)
        WithMessages(Sub() Main.Close())
    End Sub

    ''' <summary>Delete: after the confirmation the map is gone from the list and the file.</summary>
    <Fact>
    Public Sub DeletedMapLeavesListAndFile()
        Dim Main As FormMain = Nothing
        Dim Input = OpenMaps(Main)
        CreateMap(Input, "Test deleted map", "R134a")
        Dim Texts = WithMessages(Sub() Input.ButDelMap.PerformClick(), DialogResult.Yes)
        Assert.Equal({"Are you sure you want to delete the compressor Test deleted map?", "The compressor has been deleted from the Database."}, Texts)
        Assert.DoesNotContain("Test deleted map", Input.cboCompMaps.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("FileName"))))
        Assert.Empty(ReadBase().Tables("TbGeneral").Select("FileName = 'Test deleted map'"))
        WithMessages(Sub() Main.Close())
    End Sub

    ''' <summary>An empty name or coefficient is refused with its message and the dialog stays open.</summary>
    <Fact>
    Public Sub EmptyNameOrCoefficientIsRefused()
        Dim Main As FormMain = Nothing
        Dim Input = OpenMaps(Main)
        Dim Texts As List(Of String)
        Dim StillOpen As New List(Of Boolean)
        Using OnDialog(Sub(Dialog)
                           ' The rows the pressure-based map hides are left empty, then shown again.
                           Dialog.optCorrelation1.Checked = True
                           Fill(Dialog, "Test refused map")
                           Dialog.optCorrelation0.Checked = True
                           Dialog.cmdOk.PerformClick()
                           StillOpen.Add(Dialog.Visible)
                           Fill(Dialog, "")
                           Dialog.cmdOk.PerformClick()
                           StillOpen.Add(Dialog.Visible)
                           Dialog.cmdCancel.PerformClick()
                       End Sub)
            Texts = WithMessages(Sub() Input.ButNewMap.PerformClick())
        End Using
        Assert.Equal({"Please enter all the coefficients", "Please insert a compressor name"}, Texts)
        Assert.Equal({True, True}, StillOpen)
        Assert.Empty(ReadBase().Tables("TbGeneral").Select("FileName = 'Test refused map'"))
        WithMessages(Sub() Main.Close())
    End Sub

    ''' <summary>A new map under an existing name asks first; declining keeps the dialog open with its entries, the old map and the analysis's map and fluid.</summary>
    <Fact>
    Public Sub DeclinedOverwriteKeepsOldMapAndSelection()
        Dim Main As FormMain = Nothing
        Dim Input = OpenMaps(Main)
        CreateMap(Input, "Test kept map", "R32")
        Dim Before As String = ReadBase().GetXml()
        Dim Texts As List(Of String) = Nothing, KeptOpen As Boolean
        Using OnDialog(Sub(Dialog)
                           Fill(Dialog, "R134a-sample")
                           ChooseRefrigerant(Dialog, "R410A")
                           Texts = WithMessages(Sub() Dialog.cmdOk.PerformClick(), DialogResult.No)
                           KeptOpen = Dialog.Visible And Dialog.TextName.Text = "R134a-sample"
                           Dialog.cmdCancel.PerformClick()
                       End Sub)
            Input.ButNewMap.PerformClick()
        End Using
        Assert.Equal({"A compressor with the actual name already exists, would you overwrite it?"}, Texts)
        Assert.True(KeptOpen)
        Assert.Equal(Before, ReadBase().GetXml())
        Assert.Equal("Test kept map", Input.cboCompMaps.Text)
        Assert.Equal("R32", Input.REfNameLBL.Text)
        WithMessages(Sub() Input.ButDelMap.PerformClick(), DialogResult.Yes)
        WithMessages(Sub() Main.Close())
    End Sub

    ''' <summary>Each correlation shows its own number of coefficient rows: 10, 6 and 9.</summary>
    <Fact>
    Public Sub EachCorrelationShowsItsRows()
        Dim Main As FormMain = Nothing
        Dim Input = OpenMaps(Main)
        Dim Counts As New List(Of Integer)
        Using OnDialog(Sub(Dialog)
                           For Each Choice In {Dialog.optCorrelation1, Dialog.optCorrelation2, Dialog.optCorrelation0}
                               Choice.Checked = True
                               Counts.Add(Dialog.GridCompressor.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Visible))
                           Next
                           Dialog.cmdCancel.PerformClick()
                       End Sub)
            WithMessages(Sub() Input.ButNewMap.PerformClick())
        End Using
        Assert.Equal({6, 9, 10}, Counts)
        WithMessages(Sub() Main.Close())
    End Sub
End Class
