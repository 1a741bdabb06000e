''' <summary>
''' Job 5: the compressor database through frmInput's map buttons as the program joins them (Create
''' New, Edit Selection, Delete Selection open FormCompressorData or ask before deleting).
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

    <Fact>
    Public Sub MapIsCreatedEditedAndDeleted()
        Dim Main As FormMain = OpenMain()
        Dim Input = Main.MdiChildren.OfType(Of frmInput).Single()
        Input.tabMain.SelectedIndex = 2
        Input.ButSwitchEfficiencyMaps.PerformClick()
        Pump()
        Dim Texts As List(Of String)
        Dim Shown As New List(Of String)

        Using OnDialog(Sub(Dialog)
                           Dialog.TextName.Text = "Test map"
                           Dialog.TextDescription.Text = "Scroll 5 kW"
                           Dialog.TextSuperheat.Text = "11.1"
                           Dialog.TextCondSubcooling.Text = "8.3"
                           For Row As Integer = 0 To 9
                               TypeCell(Dialog.GridCompressor, 2, Row, CStr(Row + 1) & ".5")
                               TypeCell(Dialog.GridCompressor, 3, Row, "0.0" & CStr(Row + 1))
                           Next
                           Dialog.cmdOk.PerformClick()
                       End Sub)
            Texts = WithMessages(Sub() Input.ButNewMap.PerformClick())
        End Using
        Assert.Equal({"The compressor has been added to the Database"}, Texts)
        Assert.Equal("Test map", Input.cboCompMaps.Text)

        Using OnDialog(Sub(Dialog)
                           Shown.Add(Dialog.TextDescription.Text)
                           Shown.Add(CStr(Dialog.GridCompressor.Item(2, 9).FormattedValue))
                           Dialog.TextSuperheat.Text = "6"
                           TypeCell(Dialog.GridCompressor, 2, 0, "2")
                           Dialog.cmdOk.PerformClick()
                       End Sub)
            Texts = WithMessages(Sub() Input.ButEditMap.PerformClick(), DialogResult.Yes)
        End Using
        Assert.Equal({"Scroll 5 kW", "1.050000E+001"}, Shown)
        Assert.Equal({"A compressor with the actual name already exists, would you overwrite it?", "The compressor has been added to the Database"}, Texts)
        Dim Base As New DataSet
        Base.ReadXml(Path.Combine(UserApplicationFolder, "Comp", "CompressorsDataBase.xml"))
        Dim Saved As DataRow = Base.Tables("TbGeneral").Select("FileName = 'Test map'").Single()
        Assert.Equal(6.0, CDbl(Saved("SuctionSupeheat")))
        Assert.Equal(2.0, CDbl(Saved.GetChildRows("IdCompressorRelation")(0)("Power_Input")))

        Texts = WithMessages(Sub() Input.ButDelMap.PerformClick(), DialogResult.Yes)
        Assert.Equal({"Are you sure you want to delete the compressor Test map?", "The compressor has been deleted from the Database."}, Texts)
        Base = New DataSet
        Base.ReadXml(Path.Combine(UserApplicationFolder, "Comp", "CompressorsDataBase.xml"))
        Assert.Empty(Base.Tables("TbGeneral").Select("FileName = 'Test map'"))
        WithMessages(Sub() Main.Close())
    End Sub
End Class
