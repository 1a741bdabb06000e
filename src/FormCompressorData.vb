Public Class FormCompressorData

    Private StringUnitMassFlowRateSI As String
    Private StringUnitMassFlowRateIP As String
    Private StringTemperatureSI As String
    Private StringTemperatureIP As String
    Private StringUnitElectricPowerSI As String
    Private StringUnitCoolCapSI As String
    Private StringUnitCoolCapIP As String
    Private StringForCoolCap As String
    Private StringForMassFlowRate As String
    Private NameColumsInputPowerDataBase As String
    Private NameColMassFlowRateCoolCapaDataBase As String

    ''' <summary>
    ''' Holds the coefficient rows under the database column names; the grid shows a copy of it.
    ''' </summary>
    Private CompressorTableGrid As DataTable
    Private ListaFluidiDT As DataTable
    Private ListaFluidiDW As DataView = Nothing
    Private var_IndexCompressor As Long
    Private var_NewCompressor As Boolean

    ''' <summary>
    ''' OptionMap is 0 for SI and 1 for I-P. OptionCorrelation 0, 1 and 2 match optCorrelation0 to
    ''' optCorrelation2.
    ''' </summary>
    Private OptionMap As Integer
    Private OptionCorrelation As Integer

    ''' <summary>
    ''' Set True only by cmdOk_Click, after SaveCompressor has written the compressor.
    ''' </summary>
    Friend PushOk As Boolean = False

    Private CompressorSaved As Boolean = False

    ''' <summary>
    ''' N3 gives three decimals with group separators; for example, 1234.5 shows as "1,234.500" in a
    ''' culture with comma grouping.
    ''' </summary>
    Private Const FormatTemperatures As String = "{0:N3}"

    Friend Property IndexCompressor() As Long
        Get
            Return var_IndexCompressor
        End Get
        Set(ByVal value As Long)
            var_IndexCompressor = value
        End Set
    End Property

    Friend Property NewCompressor() As Boolean
        Get
            Return var_NewCompressor
        End Get
        Set(ByVal value As Boolean)
            var_NewCompressor = value
        End Set
    End Property

    Private Sub FormCompressorData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DataSetComp As New DataSet()
        Dim DataViewCompressor As DataView
        Dim RowGeneralCompressor As DataRow = Nothing
        Dim FlagRefrigerants As Boolean


        'Prendo le unità dal database e faccio un po' di conversioni
        StringTemperatureSI = DataTableUnits.Rows(0).Item("Temperature").ToString
        ' Row 0 of DataTableUnits supplies the SI strings and row 2 the I-P ones.
        StringTemperatureIP = DataTableUnits.Rows(2).Item("Temperature").ToString
        StringUnitMassFlowRateSI = DataTableUnits.Rows(0).Item("MassFlowRate").ToString
        StringUnitMassFlowRateIP = DataTableUnits.Rows(2).Item("MassFlowRate").ToString
        StringUnitElectricPowerSI = DataTableUnits.Rows(0).Item("HeatFlowRate_1").ToString
        StringUnitCoolCapSI = DataTableUnits.Rows(0).Item("HeatFlowRate_1").ToString
        StringUnitCoolCapIP = DataTableUnits.Rows(2).Item("HeatFlowRate").ToString

        'Table label and measure units to change
        lblUnitSuperheat.Text = StringTemperatureSI
        lblUnitCondSubcooling.Text = StringTemperatureSI


        'Load refrigerants
        ListaFluidiDT = LoadRefrigerants(FlagRefrigerants)
        If ListaFluidiDT Is Nothing Then
            Me.Close()
            Exit Sub
        End If
        ListaFluidiDW = ListaFluidiDT.DefaultView
        ' The list is sorted by NameFluidoUser, shows NameFluidoCode, and returns IdFluido as
        ' SelectedValue.
        ListaFluidiDW.Sort = "NameFluidoUser"
        CboRefrigerant.DataSource = ListaFluidiDW
        CboRefrigerant.ValueMember = "IdFluido"
        CboRefrigerant.DisplayMember = "NameFluidoCode"


        'Load compressor data
        DataSetComp.ReadXml(UserApplicationFolder & "\Comp\CompressorsDataBase.xml") 'importo il database delle uscite in un dataset


        'Creo Table per usarla per il DataGrid
        CompressorTableGrid = DataSetComp.Tables("TbCoefficients").Clone()
        'Prendo il nome della colonna della potenza e della portata massica per poterle rimettere quando faccio il refresh
        NameColumsInputPowerDataBase = DataSetComp.Tables("TbCoefficients").Columns("Power_Input").ColumnName
        NameColMassFlowRateCoolCapaDataBase = DataSetComp.Tables("TbCoefficients").Columns("RefrigerantMassFlowRate_CoolingCapacity").ColumnName


        If NewCompressor = True Then
            Dim rowNewCompressor As DataRow = Nothing
            'Creo la table con la posizione e il rispettivo cod
            For row As Integer = 0 To 9
                rowNewCompressor = CompressorTableGrid.NewRow()
                rowNewCompressor("Coefficient") = row + 1
                CompressorTableGrid.Rows.Add(rowNewCompressor)
            Next
            'Questa viene caricata successivamente

        Else

            DataViewCompressor = DataSetComp.Tables("TbGeneral").DefaultView 'imposto la sort e i filtri che mi servono
            ' IndexCompressor must match an IdCompressor in TbGeneral; the first matching row is
            ' taken.
            DataViewCompressor.RowFilter = "IdCompressor = " & IndexCompressor
            RowGeneralCompressor = DataViewCompressor.Item(0).Row


            'Carico la Table della griglia con i CoeffRows(i)("IdCompressor") per il filtro corretto
            Dim CoeffRows As DataRow() = RowGeneralCompressor.GetChildRows("IdCompressorRelation")
            Dim row As DataRow
            'Riempio la table di supporto
            For Each row In CoeffRows
                CompressorTableGrid.ImportRow(row)
            Next
        End If


        'Creo la grid
        GridCompressor.DataSource = CompressorTableGrid.Copy

        'nascondo la colonna del IDCompressor
        GridCompressor.Columns("IdCompressor").Visible = False

        'Loop to make the column not sortable
        For j As Integer = 0 To (GridCompressor.Columns.Count - 1)
            'Colonna non sortabile
            GridCompressor.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
            'Li cancello i bordi che mi senbrano inutili e a cui non riesco a togliere il colore

            Dim advancedBorderStyle As New DataGridViewAdvancedBorderStyle()
            advancedBorderStyle.All = DataGridViewAdvancedCellBorderStyle.None
            For i As Integer = 0 To (GridCompressor.Rows.Count - 1)
                GridCompressor.Rows(i).Cells(j).AdjustCellBorderStyle(advancedBorderStyle, advancedBorderStyle, False, False, False, False)
            Next
        Next

        'Set the style of my colum
        GridCompressor.Columns(1).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ControlLight
        GridCompressor.Columns(1).DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.ControlLight
        ' The selection colours equal the back colour, so selecting a cell in this column shows no
        ' highlight.
        GridCompressor.Columns(1).DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlLight


        'Set the height, colum width
        GridCompressor.Height = (GridCompressor.RowTemplate.Height * (GridCompressor.Rows.Count + 1)) + 3
        GridCompressor.Columns(1).Width = 65
        GridCompressor.Columns(2).Width = 140
        GridCompressor.Columns(3).Width = 240

        'Set the number format
        GridCompressor.Columns(2).DefaultCellStyle.Format = "E6"
        GridCompressor.Columns(3).DefaultCellStyle.Format = "E6"

        'Set incorrect Selection in beginning
        If GridCompressor.CurrentCell IsNot Nothing Then
            GridCompressor.CurrentCell.Selected = False
        End If

        If NewCompressor = True Then
            ' Order matters here. OptionMap1's handler sets StringForMassFlowRate and
            ' StringForCoolCap, which the correlation handler writes into the column headers. Both
            ' handlers need GridCompressor.DataSource, which is set above.
            OptionMap1.Checked = True
            optCorrelation0.Checked = True

            'Set and find the default refrigerant
            ListaFluidiDW.RowFilter = "NameFluidoCode = 'R134a'"
            If ListaFluidiDW.Count > 0 Then
                RowGeneralCompressor = ListaFluidiDW.Item(0).Row
                ListaFluidiDW.RowFilter = String.Empty
                CboRefrigerant.SelectedValue = CInt(RowGeneralCompressor.Item("IdFluido")) 'IdCondensingTemp
            Else
                ListaFluidiDW.RowFilter = String.Empty
            End If
        Else
            ' A copy of the fluid view is passed so the RowFilter set in EditSelectedCompressor
            ' does not shrink the list bound to CboRefrigerant.
            EditSelectedCompressor(DataSetComp.Tables("TbGeneral"), RowGeneralCompressor, ListaFluidiDT.Copy.DefaultView)
        End If

    End Sub

    Private Sub EditSelectedCompressor(ByVal TbGeneral As DataTable, ByVal RowFiltered As DataRow, ByVal refrigerantsDw As DataView)
        'Passo una row filtrata (compressore selezionato), carico fluidi e aggiorno grid
        'Text label and Text fields
        Dim rowRefrigerant As DataRow
        TextName.Text = RowFiltered("FileName").ToString
        TextDescription.Text = RowFiltered("CompressorDescription").ToString

        'Set unit and correlation to use
        OptionMap = CInt(RowFiltered("OptionMap"))
        ' Setting Checked raises CheckedChanged only when the value changes. The handler is
        ' therefore also called directly, to refresh labels, headers and visible rows when the
        ' button was already checked. The handlers ignore sender and e, so Nothing is passed.
        If OptionMap = 0 Then
            OptionMap1.Checked = True
            OptionMap1_CheckedChanged(Nothing, Nothing)
        ElseIf OptionMap = 1 Then
            OptionMap2.Checked = True
            OptionMap2_CheckedChanged(Nothing, Nothing)
        End If

        OptionCorrelation = CInt(RowFiltered("optCorrelation"))
        If OptionCorrelation = 0 Then
            optCorrelation0.Checked = True
            optCorrelation0_CheckedChanged(Nothing, Nothing)
        ElseIf OptionCorrelation = 1 Then
            optCorrelation1.Checked = True
            optCorrelation1_CheckedChanged(Nothing, Nothing)
        ElseIf OptionCorrelation = 2 Then
            optCorrelation2.Checked = True
            optCorrelation2_CheckedChanged(Nothing, Nothing)
        End If

        'Superheat & subcool
        Try
            TextSuperheat.Text = String.Format(FormatTemperatures, RowFiltered("SuctionSupeheat")) 'Superheat = SuctionSupeheat
            TextCondSubcooling.Text = String.Format(FormatTemperatures, RowFiltered("Subcooling")) 'CondSubcooling = Subcooling
        Catch Ex As InvalidCastException
        End Try

        'Check again refrigerant because some fluids have changed their name
        refrigerantsDw.RowFilter = "NameFluidoCode = '" + RowFiltered("NameFluidoCode").ToString + "'" 'IdCondensingTemp
        If refrigerantsDw.Count > 0 Then
            rowRefrigerant = refrigerantsDw.Item(0).Row
            CboRefrigerant.SelectedValue = CInt(rowRefrigerant.Item("IdFluido")) 'IdCondensingTemp
        Else
            refrigerantsDw.RowFilter = "NameFluidoCode = 'R134a'"
            If refrigerantsDw.Count > 0 Then
                rowRefrigerant = refrigerantsDw.Item(0).Row
                CboRefrigerant.SelectedValue = CInt(rowRefrigerant.Item("IdFluido")) 'IdCondensingTemp
            End If
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If Not ContolsTextEmptyOk() Then
            Exit Sub
        End If

        'Salvo
        CompressorSaved = False
        SaveCompressor()
        If Not CompressorSaved Then
            Exit Sub
        End If
        PushOk = True

        Me.Close()

    End Sub

    Private Sub SaveCompressor()
        Dim DataSetComp As New DataSet()
        Dim RowComp As DataRow
        Dim DataViewCompSel As DataView
        Dim DataRowViewSet As DataRowView()
        Dim rowCompressor As DataRow
        Dim rowRefrigerant As DataRow
        Dim ChioceSave As Integer
        Dim DeleteRows As DataRow()
        Dim IdCompressor As Integer
        Dim row As DataRow
        'Se il nome è vuoto esci
        If TextName.Text = String.Empty Then
            MsgBox("Please insert a compressor name")
            Exit Sub
        End If
        'Controlla se i controlli sono vuoti
        'Se qualcosa è vuoto esce
        If Not ContolsTextEmptyOk() Then
            Exit Sub
        End If

        'Aggiorna la tabella che contiene le coefficients
        RefreshTableAndGridCompressor()

        'Search in the table the fluid with the IndexRefrig selected
        rowRefrigerant = ListaFluidiDT.Rows.Find(CboRefrigerant.SelectedValue)

        'Import the data from DB xml file
        DataSetComp.ReadXml(UserApplicationFolder & "\Comp\CompressorsDataBase.xml") 'importo il database delle uscite in un dataset

        DataViewCompSel = DataSetComp.Tables("TbGeneral").DefaultView 'imposto la sort e i filtri che mi servono
        ' Sorting by FileName lets FindRows look up the compressor by the name typed in TextName.
        DataViewCompSel.Sort = "FileName"
        'Cerco la nuova posizione che dovrò dare nel Import
        DataRowViewSet = DataViewCompSel.FindRows(TextName.Text)
        'Se il valore non esiste posso inserire senza problemi
        If DataRowViewSet.Length = 0 Then 'Insert the new compressor

            rowCompressor = DataSetComp.Tables("TbGeneral").NewRow 'creo una nuova riga

            rowCompressor("FileName") = TextName.Text
            rowCompressor("CompressorDescription") = TextDescription.Text
            rowCompressor("OptionMap") = OptionMap
            rowCompressor("optCorrelation") = OptionCorrelation
            rowCompressor("SuctionSupeheat") = CDbl(TextSuperheat.Text)
            rowCompressor("Subcooling") = CDbl(TextCondSubcooling.Text)
            rowCompressor("IdRefrigerant") = CboRefrigerant.SelectedValue
            rowCompressor("NameFluidoCode") = rowRefrigerant("NameFluidoCode")
            rowCompressor("NameFluidoFile") = rowRefrigerant("NameFluidoFile")
            rowCompressor("FluidType") = rowRefrigerant("FluidType")

            DataSetComp.Tables("TbGeneral").Rows.Add(rowCompressor) 'alla table aggiungo la riga appena inserita

        Else 'Rename or overwrite an existing compressor

            ChioceSave = MsgBox("A compressor with the actual name already exists, would you overwrite it?", MsgBoxStyle.YesNo)
            If ChioceSave = MsgBoxResult.Yes Then

                rowCompressor = DataRowViewSet(0).Row 'lavoro sul dato già caricato

                'Update the field only if i want to save
                rowCompressor("FileName") = TextName.Text
                rowCompressor("CompressorDescription") = TextDescription.Text
                rowCompressor("OptionMap") = OptionMap
                rowCompressor("optCorrelation") = OptionCorrelation
                rowCompressor("SuctionSupeheat") = CDbl(TextSuperheat.Text)
                rowCompressor("Subcooling") = CDbl(TextCondSubcooling.Text)
                rowCompressor("IdRefrigerant") = CboRefrigerant.SelectedValue
                rowCompressor("NameFluidoCode") = rowRefrigerant("NameFluidoCode")
                rowCompressor("NameFluidoFile") = rowRefrigerant("NameFluidoFile")
                rowCompressor("FluidType") = rowRefrigerant("FluidType")

                'Delete all the row
                DeleteRows = rowCompressor.GetChildRows("IdCompressorRelation")
                For i As Integer = 0 To (DeleteRows.Length - 1)
                    row = DeleteRows(i)
                    row.Delete()
                Next

            ElseIf ChioceSave = MsgBoxResult.No Or ChioceSave = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        'Cerco la row inserita o cambiata per caricare delle variabili di appoggio
        DataViewCompSel = DataSetComp.Tables("TbGeneral").DefaultView 'imposto la sort e i filtri che mi servono
        DataViewCompSel.Sort = "FileName"
        DataRowViewSet = DataViewCompSel.FindRows(TextName.Text)
        RowComp = DataRowViewSet(0).Row
        IdCompressor = CInt(RowComp("IdCompressor"))

        'Carico con la tabella tutte le colonne sommetto il datarow per assegare l'idCompressor
        For Each row In CompressorTableGrid.Rows
            row("IdCompressor") = IdCompressor
        Next

        For Each row In CompressorTableGrid.Rows
            DataSetComp.Tables("TbCoefficients").ImportRow(row)
        Next

        ' WriteSchema stores the schema with the data, so the next ReadXml restores the relation
        ' and column types.
        DataSetComp.WriteXml(UserApplicationFolder & "\Comp\CompressorsDataBase.xml", XmlWriteMode.WriteSchema)

        MsgBox("The compressor has been added to the Database")

        'Imposto l'INDEX_COMPRESSOR
        IndexCompressor = IdCompressor
        CompressorSaved = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Bottone che chiude la form
        Me.Close()
    End Sub


    Private Sub GridCompressor_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridCompressor.CellBeginEdit
        'Evento per disabilitare la prima colonna quando clicko sopra

        'Devo mettere | e non || perchè se no mi gestisce solo la prima condizione
        If GridCompressor.CurrentCell.ColumnIndex = 0 Or GridCompressor.CurrentCell.ColumnIndex = 1 Then
            'eliminare la stringa evidenziata

            e.Cancel = True
            GridCompressor.CurrentCell.Selected = False

            'Cancello i bordi aggiuntivi che mi vengono dopo, che va anche a togliere il colore dello sfondo
            Dim advancedBorderStyle As New DataGridViewAdvancedBorderStyle()
            advancedBorderStyle.All = DataGridViewAdvancedCellBorderStyle.None
            GridCompressor.Rows(e.RowIndex).Cells(e.ColumnIndex).AdjustCellBorderStyle(advancedBorderStyle, advancedBorderStyle, False, False, False, False)
        End If

    End Sub

    Private Sub GridCompressor_BorderStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridCompressor.BorderStyleChanged
        'Regulate che gestisce gli effetti sui bordi
        Dim RowIndex As Integer = GridCompressor.CurrentCell.RowIndex
        Dim ColumnIndex As Integer = GridCompressor.CurrentCell.ColumnIndex
        'Cancello i bordi aggiuntivi che mi vengono dopo, che va anche a togliere il colore dello sfondo
        Dim advancedBorderStyle As New DataGridViewAdvancedBorderStyle()
        advancedBorderStyle.All = DataGridViewAdvancedCellBorderStyle.None
        GridCompressor.Rows(RowIndex).Cells(ColumnIndex).AdjustCellBorderStyle(advancedBorderStyle, advancedBorderStyle, False, False, False, False)
    End Sub

    ''' <summary>
    ''' With this handler attached, the grid does not show its own error dialog for a value that
    ''' fails to parse.
    ''' </summary>
    Private Sub GridCompressor_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GridCompressor.DataError
        'Evento scatenato inserendo numeri non validi
        ' Handles GridCompressor.CurrentCellDirtyStateChanged non lo devo mettere perchè agisce istanteneamente su tutti e tre gli eventi
        MsgBox("A numerical value must be inserted")
    End Sub

    Private Sub optCorrelation0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCorrelation0.CheckedChanged
        OptionCorrelation = 0
        SetUnitAndRowsTable()
    End Sub

    Private Sub optCorrelation1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCorrelation1.CheckedChanged
        OptionCorrelation = 1
        SetUnitAndRowsTable()
    End Sub

    Private Sub optCorrelation2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCorrelation2.CheckedChanged
        OptionCorrelation = 2
        SetUnitAndRowsTable()
    End Sub

    Private Sub SetUnitAndRowsTable()
        'Aggiorna le unità e rende ivisibili le colonne

        GridCompressor.Refresh()
        Dim CompTableSupport As DataTable = CType(GridCompressor.DataSource, DataTable)
        GridCompressor.CancelEdit()
        ' The power header takes the SI unit string under both unit options.
        CompTableSupport.Columns(2).ColumnName = "Power Input [" + StringUnitElectricPowerSI + "]" 'Per modificare il nome della colonna

        'Cambio le unità se è richiesto
        If optCorrelation0.Checked Then
            ' Map 0 uses refrigerant mass flow rate in column 3; maps 1 and 2 use cooling
            ' capacity.
            CompTableSupport.Columns(3).ColumnName = "Refrigerant mass flow rate [" + StringForMassFlowRate + "]"
        ElseIf optCorrelation1.Checked Or optCorrelation2.Checked Then
            CompTableSupport.Columns(3).ColumnName = "Cooling Capacity [" + StringForCoolCap + "]"
        End If

        GridCompressor.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GridCompressor.Columns(2).DefaultCellStyle.Format = "E6"

        GridCompressor.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GridCompressor.Columns(3).DefaultCellStyle.Format = "E6"
        GridCompressor.DataSource = CompTableSupport

        'Set incorrect Selection in beginning
        If GridCompressor.CurrentCell IsNot Nothing Then
            ' Row 0 of column 2 stays visible under every map, so the current cell is put on a row
            ' none of the branches below hides.
            GridCompressor.CurrentCell = GridCompressor.Item(2, 0)
            GridCompressor.CancelEdit()
        End If

        'Cambio il visible delle linee che mi interessano
        If OptionCorrelation = 0 Then
            For row As Integer = 0 To 9
                GridCompressor.Rows(row).Visible = True
            Next
        ElseIf OptionCorrelation = 1 Then
            For row As Integer = 6 To GridCompressor.RowCount - 1
                GridCompressor.Rows(row).Visible = False
            Next
        ElseIf OptionCorrelation = 2 Then
            For row As Integer = 0 To GridCompressor.RowCount - 1
                GridCompressor.Rows(row).Visible = True
            Next
            GridCompressor.Rows(9).Visible = False
        End If

        'Set the height for all the table refresh table
        GridCompressor.Height = (GridCompressor.RowTemplate.Height * (GridCompressor.Rows.Count + 1)) + 3

        'Unselect cell
        If GridCompressor.CurrentCell IsNot Nothing Then
            GridCompressor.CurrentCell.Selected = False
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged is raised for the button losing the check as well as the one gaining it. This
    ''' handler does not test Checked, so a switch runs both the SI and the I-P handler.
    ''' </summary>
    Private Sub OptionMap1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionMap1.CheckedChanged
        OptionMap = 0

        'Cambio la label della temperatura e le variabili per poterle convertire
        lblUnitSuperheat.Text = StringTemperatureSI
        lblUnitCondSubcooling.Text = StringTemperatureSI
        StringForCoolCap = StringUnitCoolCapSI
        StringForMassFlowRate = StringUnitMassFlowRateSI

        SetUnitAndRowsTable()

    End Sub

    Private Sub OptionMap2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionMap2.CheckedChanged
        OptionMap = 1

        'Cambio la label della temperatura e le variabili per poterle convertire
        lblUnitSuperheat.Text = StringTemperatureIP
        lblUnitCondSubcooling.Text = StringTemperatureIP
        StringForCoolCap = StringUnitCoolCapIP
        StringForMassFlowRate = StringUnitMassFlowRateIP

        SetUnitAndRowsTable()
    End Sub

    ''' <summary>
    ''' Builds the fluid list in this order: ids 0 to 29 built in, then R*.fld files from the fluids
    ''' folder, then the mixtures folder, then the UserDefinedMixture folder. Each entry takes the
    ''' next IdFluido. FluidType is 0 for the first two groups, 1 for mixtures and 2 for
    ''' user-defined files. IndexFluidType continues from 30 for the fluids folder but restarts at 0
    ''' for each mixture group. When a required folder is missing, FlagReadFolder is set False and
    ''' Nothing is returned; otherwise FlagReadFolder keeps the caller's value.
    ''' </summary>
    Friend Shared Function LoadRefrigerants(ByRef FlagReadFolder As Boolean) As DataTable
        'Mixture selection

        Dim FirstValueParenth As Integer
        Dim i As Integer
        Dim indexMix As Integer
        Dim FileNameRefrigerant As String
        Dim TextLineFromFile As String
        Dim NameCodeTemp As String
        Dim NameUserTemp As String
        Dim FileNameTemp As String
        Dim rowCreated As DataRow
        Dim ExtensionLenght As Integer
        Dim TextLineFromFile2 As String
        Dim RIsFirstChar As String
        Dim RefrigerantsTemp As String
        Dim NameCodeProperty As String

        Dim ListaFluidiDT As New DataTable()


        'Build the datatable structure
        i = 0
        'Table structure
        ListaFluidiDT.Columns.Add("IdFluido", Type.GetType("System.Int32"))
        ListaFluidiDT.Columns.Add("NameFluidoCode", Type.GetType("System.String"))
        ListaFluidiDT.Columns.Add("NameFluidoUser", Type.GetType("System.String"))
        ListaFluidiDT.Columns.Add("NameFluidoFile", Type.GetType("System.String"))
        ListaFluidiDT.Columns.Add("FluidType", Type.GetType("System.Int32"))
        ListaFluidiDT.Columns.Add("IndexFluidType", Type.GetType("System.Int32"))
        ListaFluidiDT.PrimaryKey = New DataColumn() {ListaFluidiDT.Columns("IdFluido")}

        'Add the 30 fluids code 
        i = 0
        Dim rowLista As DataRow
        ' The first 30 ids are built-in fluids. The three name lists below are set by row index
        ' and must stay in the same order.
        For i = 0 To 29
            'Create a new row
            rowLista = ListaFluidiDT.NewRow 'creo una nuova riga
            rowLista("IdFluido") = i  'inserisco i dati
            rowLista("FluidType") = 0
            rowLista("IndexFluidType") = i
            ListaFluidiDT.Rows.Add(rowLista) 'alla table aggiungo la riga appena inserita
        Next
        ListaFluidiDT.Rows(0)("NameFluidoCode") = "neopentane"
        ListaFluidiDT.Rows(1)("NameFluidoCode") = "acetone"
        ListaFluidiDT.Rows(2)("NameFluidoCode") = "ammonia"
        ListaFluidiDT.Rows(3)("NameFluidoCode") = "benzene"
        ListaFluidiDT.Rows(4)("NameFluidoCode") = "butane"
        ListaFluidiDT.Rows(5)("NameFluidoCode") = "butene"
        ListaFluidiDT.Rows(6)("NameFluidoCode") = "carbon dioxide"
        ListaFluidiDT.Rows(7)("NameFluidoCode") = "cis-butene"
        ListaFluidiDT.Rows(8)("NameFluidoCode") = "cyclohexane"
        ListaFluidiDT.Rows(9)("NameFluidoCode") = "cyclopropane"
        ListaFluidiDT.Rows(10)("NameFluidoCode") = "dimethylether"
        ListaFluidiDT.Rows(11)("NameFluidoCode") = "perfluoropentane"
        ListaFluidiDT.Rows(12)("NameFluidoCode") = "dodecane"
        ListaFluidiDT.Rows(13)("NameFluidoCode") = "ethane"
        ListaFluidiDT.Rows(14)("NameFluidoCode") = "ethanol"
        ListaFluidiDT.Rows(15)("NameFluidoCode") = "ethylene"
        ListaFluidiDT.Rows(16)("NameFluidoCode") = "heptane"
        ListaFluidiDT.Rows(17)("NameFluidoCode") = "hexane"
        ListaFluidiDT.Rows(18)("NameFluidoCode") = "isobutane"
        ListaFluidiDT.Rows(19)("NameFluidoCode") = "isobutene"
        ListaFluidiDT.Rows(20)("NameFluidoCode") = "isohexane"
        ListaFluidiDT.Rows(21)("NameFluidoCode") = "isopentane"
        ListaFluidiDT.Rows(22)("NameFluidoCode") = "methane"
        ListaFluidiDT.Rows(23)("NameFluidoCode") = "methanol"
        ListaFluidiDT.Rows(24)("NameFluidoCode") = "pentane"
        ListaFluidiDT.Rows(25)("NameFluidoCode") = "propane"
        ListaFluidiDT.Rows(26)("NameFluidoCode") = "propylene"
        ListaFluidiDT.Rows(27)("NameFluidoCode") = "sulfur hexafluoride"
        ListaFluidiDT.Rows(28)("NameFluidoCode") = "trans-butene"
        ListaFluidiDT.Rows(29)("NameFluidoCode") = "trifluoroiodomethane"

        ListaFluidiDT.Rows(0)("NameFluidoUser") = "2,2-dimethylpropane"
        ListaFluidiDT.Rows(1)("NameFluidoUser") = "acetone"
        ListaFluidiDT.Rows(2)("NameFluidoUser") = "ammonia"
        ListaFluidiDT.Rows(3)("NameFluidoUser") = "benzene"
        ListaFluidiDT.Rows(4)("NameFluidoUser") = "butane"
        ListaFluidiDT.Rows(5)("NameFluidoUser") = "butene (1-butene)"
        ListaFluidiDT.Rows(6)("NameFluidoUser") = "carbon dioxide"
        ListaFluidiDT.Rows(7)("NameFluidoUser") = "cis-2-butene"
        ListaFluidiDT.Rows(8)("NameFluidoUser") = "cyclohexane"
        ListaFluidiDT.Rows(9)("NameFluidoUser") = "cyclopropane"
        ListaFluidiDT.Rows(10)("NameFluidoUser") = "dimethylether(methoxymethane)"
        ListaFluidiDT.Rows(11)("NameFluidoUser") = "perfluoropentane"
        ListaFluidiDT.Rows(12)("NameFluidoUser") = "dodecane"
        ListaFluidiDT.Rows(13)("NameFluidoUser") = "ethane"
        ListaFluidiDT.Rows(14)("NameFluidoUser") = "ethanol (ethyl alcohol)"
        ListaFluidiDT.Rows(15)("NameFluidoUser") = "ethylene(ethene)"
        ListaFluidiDT.Rows(16)("NameFluidoUser") = "heptane"
        ListaFluidiDT.Rows(17)("NameFluidoUser") = "hexane"
        ListaFluidiDT.Rows(18)("NameFluidoUser") = "isobutane"
        ListaFluidiDT.Rows(19)("NameFluidoUser") = "isobutene"
        ListaFluidiDT.Rows(20)("NameFluidoUser") = "isohexane"
        ListaFluidiDT.Rows(21)("NameFluidoUser") = "isopentane"
        ListaFluidiDT.Rows(22)("NameFluidoUser") = "methane"
        ListaFluidiDT.Rows(23)("NameFluidoUser") = "methanol"
        ListaFluidiDT.Rows(24)("NameFluidoUser") = "pentane"
        ListaFluidiDT.Rows(25)("NameFluidoUser") = "propane"
        ListaFluidiDT.Rows(26)("NameFluidoUser") = "propylene(propene)"
        ListaFluidiDT.Rows(27)("NameFluidoUser") = "sulfur hexafluoride"
        ListaFluidiDT.Rows(28)("NameFluidoUser") = "trans-butene"
        ListaFluidiDT.Rows(29)("NameFluidoUser") = "trifluoroiodomethane"

        ListaFluidiDT.Rows(0)("NameFluidoFile") = "neopentn.fld"
        ListaFluidiDT.Rows(1)("NameFluidoFile") = "acetone.fld"
        ListaFluidiDT.Rows(2)("NameFluidoFile") = "ammonia.fld"
        ListaFluidiDT.Rows(3)("NameFluidoFile") = "benzene.fld"
        ListaFluidiDT.Rows(4)("NameFluidoFile") = "butane.fld"
        ListaFluidiDT.Rows(5)("NameFluidoFile") = "1butene.fld"
        ListaFluidiDT.Rows(6)("NameFluidoFile") = "CO2.fld"
        ListaFluidiDT.Rows(7)("NameFluidoFile") = "c2butene.fld"
        ListaFluidiDT.Rows(8)("NameFluidoFile") = "cyclohex.fld"
        ListaFluidiDT.Rows(9)("NameFluidoFile") = "cyclopro.fld"
        ListaFluidiDT.Rows(10)("NameFluidoFile") = "dme.fld"
        ListaFluidiDT.Rows(11)("NameFluidoFile") = "c5f12.fld"
        ListaFluidiDT.Rows(12)("NameFluidoFile") = "c12.fld"
        ListaFluidiDT.Rows(13)("NameFluidoFile") = "ethane.fld"
        ListaFluidiDT.Rows(14)("NameFluidoFile") = "ethanol.fld"
        ListaFluidiDT.Rows(15)("NameFluidoFile") = "ethylene.fld"
        ListaFluidiDT.Rows(16)("NameFluidoFile") = "heptane.fld"
        ListaFluidiDT.Rows(17)("NameFluidoFile") = "hexane.fld"
        ListaFluidiDT.Rows(18)("NameFluidoFile") = "isobutan.fld"
        ListaFluidiDT.Rows(19)("NameFluidoFile") = "ibutene.fld"
        ListaFluidiDT.Rows(20)("NameFluidoFile") = "ihexane.fld"
        ListaFluidiDT.Rows(21)("NameFluidoFile") = "ipentane.fld"
        ListaFluidiDT.Rows(22)("NameFluidoFile") = "methane.fld"
        ListaFluidiDT.Rows(23)("NameFluidoFile") = "methanol.fld"
        ListaFluidiDT.Rows(24)("NameFluidoFile") = "pentane.fld"
        ListaFluidiDT.Rows(25)("NameFluidoFile") = "propane.fld"
        ListaFluidiDT.Rows(26)("NameFluidoFile") = "propylen.fld"
        ListaFluidiDT.Rows(27)("NameFluidoFile") = "sf6.fld"
        ListaFluidiDT.Rows(28)("NameFluidoFile") = "t2butene.fld"
        ListaFluidiDT.Rows(29)("NameFluidoFile") = "cf3i.fld"


        'Create the pure fluids to scroll
        If My.Computer.FileSystem.DirectoryExists(UserApplicationFolder & "\fluids") = False Then
            MsgBox("Impossible to read the folder Fluids")
            FlagReadFolder = False
            Return Nothing
        End If
        'Read pure fluids
        For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\fluids\").GetFiles()
            FileNameTemp = File.Name
            ExtensionLenght = File.Extension.Length
            FileNameRefrigerant = Microsoft.VisualBasic.Left(FileNameTemp, FileNameTemp.Length - ExtensionLenght) 'Name of the fluid
            ' Only names starting with r or R and with the extension exactly .fld or .FLD are
            ' read; other files are skipped.
            If (Microsoft.VisualBasic.Left(FileNameRefrigerant, 1) = "r" Or Microsoft.VisualBasic.Left(FileNameRefrigerant, 1) = "R") And (File.Extension = ".FLD" Or File.Extension = ".fld") Then 'Per leggere i reflgieranti

                ' Only the first three lines are read; the second is read just to reach the third.
                FileOpen(1, File.FullName, OpenMode.Input)
                TextLineFromFile = LineInput(1)
                NameCodeTemp = LineInput(1)
                NameUserTemp = LineInput(1)
                FileClose(1)
                ' The search starts at character 3, so the name is cut at the first space from
                ' there. For example, "abcd efg" gives "abcd", and a line with no such space is
                ' kept whole.
                FirstValueParenth = InStr(3, NameUserTemp, " ")
                If FirstValueParenth = 0 Then
                    NameUserTemp = NameUserTemp 'Serve ad uscire dall'if
                Else
                    NameUserTemp = Microsoft.VisualBasic.Left(NameUserTemp, FirstValueParenth - 1) 'Name without Number
                End If

                'Name with code
                NameCodeProperty = FileNameRefrigerant & " (" & NameUserTemp & ")"

                'Change first character with capital letter for the fluid
                RIsFirstChar = Microsoft.VisualBasic.Left(NameCodeProperty, 2)
                TextLineFromFile2 = Microsoft.VisualBasic.Mid(NameCodeProperty, 3)
                TextLineFromFile2 = LCase(TextLineFromFile2)
                NameCodeProperty = RIsFirstChar & TextLineFromFile2

                'Change the Name chance from REFPROP to a simple one
                FirstValueParenth = InStr(TextLineFromFile, "!")
                FileNameRefrigerant = Microsoft.VisualBasic.Left(TextLineFromFile, FirstValueParenth - 1)
                FileNameRefrigerant = Trim(FileNameRefrigerant)

                'Create the New row for define the datable
                rowCreated = ListaFluidiDT.NewRow()
                rowCreated("IdFluido") = i
                rowCreated("NameFluidoCode") = FileNameRefrigerant
                ' RIsFirstChar holds the first two characters of the file name, for example "R3"
                ' for R32.fld. Only when they contain an upper-case R does the display name become
                ' the short name.
                If RIsFirstChar.Contains("R") Then
                    rowCreated("NameFluidoUser") = FileNameRefrigerant
                Else
                    rowCreated("NameFluidoUser") = NameCodeProperty
                End If

                rowCreated("NameFluidoFile") = File.Name
                rowCreated("FluidType") = 0
                rowCreated("IndexFluidType") = i
                ListaFluidiDT.Rows.Add(rowCreated)
                'Populate the main table
                i = i + 1
            End If
        Next

        'Read fld mixtures
        If My.Computer.FileSystem.DirectoryExists(UserApplicationFolder & "\mixtures") = False Then
            MsgBox("Impossible to read the folder Mixtures")
            FlagReadFolder = False
            Return Nothing
        End If
        'Read Mixtures
        indexMix = 0
        ' Every file in the mixtures folder is taken, whatever its extension. Its first line
        ' becomes NameFluidoCode, and the file name without extension becomes the display name.
        For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\mixtures\").GetFiles()
            FileNameTemp = File.Name
            ExtensionLenght = File.Extension.Length
            FileNameRefrigerant = Microsoft.VisualBasic.Left(FileNameTemp, FileNameTemp.Length - ExtensionLenght) 'Name of the fluid

            'Read the refrigerants name
            FileOpen(1, File.FullName, OpenMode.Input)
            RefrigerantsTemp = LineInput(1)
            FileClose(1)

            'Create the New row for define the datable
            rowCreated = ListaFluidiDT.NewRow()
            rowCreated("IdFluido") = i
            rowCreated("NameFluidoCode") = RefrigerantsTemp
            rowCreated("NameFluidoUser") = FileNameRefrigerant
            rowCreated("NameFluidoFile") = FileNameTemp
            rowCreated("FluidType") = 1
            rowCreated("IndexFluidType") = indexMix
            ListaFluidiDT.Rows.Add(rowCreated)
            'Populate the main table
            i = i + 1
            indexMix = indexMix + 1
        Next


        'Read the user defined mixtures if the folder exists
        If My.Computer.FileSystem.DirectoryExists(UserApplicationFolder & "\UserDefinedMixture") Then

            indexMix = 0
            For Each File As System.IO.FileInfo In My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\UserDefinedMixture").GetFiles()
                FileNameTemp = File.Name
                ExtensionLenght = File.Extension.Length
                FileNameRefrigerant = Microsoft.VisualBasic.Left(FileNameTemp, FileNameTemp.Length - ExtensionLenght) 'Name of the fluid

                'Create the New row for define the datable
                rowCreated = ListaFluidiDT.NewRow()
                rowCreated("IdFluido") = i
                rowCreated("NameFluidoCode") = FileNameRefrigerant
                rowCreated("NameFluidoUser") = FileNameRefrigerant
                rowCreated("NameFluidoFile") = FileNameTemp
                rowCreated("FluidType") = 2
                rowCreated("IndexFluidType") = indexMix
                ListaFluidiDT.Rows.Add(rowCreated)
                'Populate the main table
                i = i + 1
                indexMix = indexMix + 1
            Next

        End If

        'Create list with hidden value
        Return ListaFluidiDT
    End Function

    Private Sub RefreshTableAndGridCompressor()
        'Aggiorna il DataSource della Grid in quella della table e le colonne dei nomi
        Dim CompressorTablSupport As New DataTable

        'Metto nelle celle non visibili 0
        'Loop to change the Name and remove Nan
        For j As Integer = 0 To (GridCompressor.Columns.Count - 1)
            For i As Integer = 0 To (GridCompressor.Rows.Count - 1)
                ' Hidden coefficient rows get 0 in the value columns (index 2 and up) so the saved
                ' rows hold no DBNull. Columns 0 and 1 are left as they are.
                If Not GridCompressor.Rows(i).Visible And j >= 2 Then
                    GridCompressor.Item(j, i).Value = 0
                End If
            Next
        Next

        'Aggiorno il Dataset della grid
        GridCompressor.Refresh()
        GridCompressor.BindingContext(GridCompressor.DataSource).EndCurrentEdit()

        'Mi prendo i nomi delle colonne dalla table se potessi passarli altrimenti non funz
        NameColumsInputPowerDataBase = CompressorTableGrid.Columns(2).ColumnName
        NameColMassFlowRateCoolCapaDataBase = CompressorTableGrid.Columns(3).ColumnName


        'Salvo la grid dentro la table e rimetto i nomi delle colonne
        CompressorTablSupport = CType(GridCompressor.DataSource, DataTable)
        ' Copy so later header renames on the grid do not reach the table that is saved.
        CompressorTableGrid = CompressorTablSupport.Copy
        CompressorTableGrid.Columns(2).ColumnName = NameColumsInputPowerDataBase
        CompressorTableGrid.Columns(3).ColumnName = NameColMassFlowRateCoolCapaDataBase

    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, which shows one message, focuses the box and returns
    ''' False.
    ''' </summary>
    Private Function ContolsTextEmptyOk() As Boolean
        Dim TextBoxValid As Boolean = True
        Dim SuperheatOk As Double
        'Controlla se i controlli sono vuoti
        If String.IsNullOrEmpty(TextName.Text) Then
            MsgBox("Please insert a compressor name")
            TextName.Focus()
            TextBoxValid = False
        ElseIf TextSuperheat.Text = String.Empty Then
            MsgBox("Please enter the Superheat temperature")
            TextSuperheat.Focus()
            TextBoxValid = False
        ElseIf TextCondSubcooling.Text = String.Empty Then
            MsgBox("Please enter the Subcooling temperature")
            TextCondSubcooling.Focus()
            TextBoxValid = False
        Else
            Try
                ' CDbl raises InvalidCastException for text it cannot read as a number in the
                ' current culture.
                SuperheatOk = CDbl(TextSuperheat.Text)
            Catch ex As InvalidCastException
                MsgBox("Please insert a numerical value")
                TextSuperheat.Focus()
                TextBoxValid = False
                Return TextBoxValid
            End Try
            Try
                SuperheatOk = CDbl(TextCondSubcooling.Text)
            Catch ex As InvalidCastException
                MsgBox("Please insert a numerical value")
                TextCondSubcooling.Focus()
                TextBoxValid = False
                Return TextBoxValid
            End Try

            'Verifico che sia maggiore dello zero
            If CDbl(TextSuperheat.Text) < 0 Then
                MsgBox("The Superheat must be greater than 0")
                TextSuperheat.Focus()
                TextBoxValid = False
            ElseIf CDbl(TextCondSubcooling.Text) < 0 Then
                MsgBox("The Subcooling must be greater than 0")
                TextCondSubcooling.Focus()
                TextBoxValid = False
            Else

                'Loop to find a null Values
                For j As Integer = 0 To (GridCompressor.Columns.Count - 1)
                    For i As Integer = 0 To (GridCompressor.Rows.Count - 1)
                        ' Only visible cells are checked. The hidden IdCompressor column and rows
                        ' hidden by the chosen map pass even when empty, and those rows are
                        ' zero-filled in RefreshTableAndGridCompressor.
                        If TypeOf (GridCompressor.Item(j, i).Value) Is System.DBNull And GridCompressor.Columns(j).Visible And GridCompressor.Rows(i).Visible Then
                            MsgBox("Please enter all the coefficients")
                            TextBoxValid = False
                            Return TextBoxValid
                        End If
                    Next
                Next

            End If
        End If


        Return TextBoxValid
    End Function

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        'Se il nome è vuoto esci
        If TextName.Text = String.Empty Then
            MsgBox("Please insert a compressor name")
            Exit Sub
        End If
        'Controlla se i controlli sono vuoti
        'Se qualcosa è vuoto esce
        If Not ContolsTextEmptyOk() Then
            Exit Sub
        End If

        'Fa il refresh della tabella che conterrà poi le coefficients
        RefreshTableAndGridCompressor()

        'Set the filter to the browser window
        SaveFileDialog1.InitialDirectory = UserApplicationFolder & "\Comp"
        ' The file is written only in FileOk, which fires only when a file name is confirmed, so
        ' ShowDialog's result is not needed.
        SaveFileDialog1.FileName = "" 'Optional
        SaveFileDialog1.DefaultExt = ".xps"
        SaveFileDialog1.Filter = "(*.xps)|*.xps"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True


        'Open the browser window
        SaveFileDialog1.ShowDialog()

    End Sub

    'Se va a buon fine il risultato printo la finestra
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        PrintFormCompressor.PrintFileName = SaveFileDialog1.FileName
        ' PrintAction is PrintToFile, so output goes to PrintFileName. ClientAreaOnly leaves out
        ' the title bar and border.
        PrintFormCompressor.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)

    End Sub

End Class
