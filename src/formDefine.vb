' Builds a two-list picker for choosing the components of a fluid mixture, then hands the chosen
' components on for property calculation. On load, a DataTable is filled with 30 built-in pure
' fluids plus one row for each matching refrigerant file in the fluids folder. Add and remove move
' rows, keyed by IdFluido, between the available table and the selected table. OK needs at least
' two components and loads each one with FormPure.SetFluidFeature. It starts from equal mass
' fractions, derives the mixture molar mass and mole fractions, and shows FormMixComp modally. If
' that dialog is confirmed, its results are copied into the Friend fields before this form closes.
Imports System.IO
Public Class formDefine
    ''' <summary>
    ''' Also used as scratch storage during load: it ends up holding the name of the last file
    ''' scanned in the fluids folder.
    ''' </summary>
    Friend fluid As String
    ''' <summary>
    ''' Fluids still available to add; a row is removed here when it is moved into the mixture and
    ''' imported back when it is removed from the mixture.
    ''' </summary>
    Private ListaFluidiDT As DataTable
    ''' <summary>
    ''' Components chosen for the mixture, with the same columns and primary key as the available
    ''' table; its row order is the component order used in cmdOk_Click.
    ''' </summary>
    Private ListaFluidiForNewMixtureDT As DataTable


    ''' <summary>
    ''' Mixture-level data; its X, comp and WmElements arrays are resized to five slots in
    ''' cmdOk_Click, matching the five-component limit in cmdAdd_Click.
    ''' </summary>
    Friend MixtureFeature As FluidFeatureSTR
    Friend MixtureComponents() As FluidFeatureSTR
    ''' <summary>
    ''' Set to True only when FormMixComp reports confirmation; it stays False on cancel or when too
    ''' few components are chosen.
    ''' </summary>
    Friend PushOk As Boolean = False
    Friend SelectedFluiIndex As Integer
    ''' <summary>
    ''' Three entries: elements 0 and 1 both receive the mixture name, and element 2 holds "True" or
    ''' "False" depending on whether FormMixComp stored the mixture.
    ''' </summary>
    Friend SelectedFluidName(2) As String


    Private Sub frmDefine_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim Cnt As Integer
        Dim fileext As Integer
        Dim ListaFluidiDTPrimaryKey(0) As DataColumn
        Dim tempfile As FileInfo
        Dim FiveCharLong As String
        Dim substr1 As String
        Dim substr2 As String

        Dim ET As New DataTable     'ET: Elenco Tabelle
        Dim FL As String
        Dim pos As Integer
        Dim FlNameFile As String
        Dim NomeUtente As String

        Cnt = 0
        ET.TableName = "TbPureFluid"
        ET.Columns.Add("IdFluido", Type.GetType("System.Int32"))
        ET.Columns.Add("NameFluidoCode", Type.GetType("System.String"))
        ET.Columns.Add("NameFluidoUser", Type.GetType("System.String"))
        ET.Columns.Add("NameFluidoFile", Type.GetType("System.String"))

        ' The IdFluido key is what lets Rows.Find in the add and remove handlers locate a row from
        ' a list's SelectedValue.
        ListaFluidiDTPrimaryKey(0) = ET.Columns("IdFluido")
        ET.PrimaryKey = ListaFluidiDTPrimaryKey

        ' Clone copies only the columns and the key, so the selected table starts empty with the
        ' same schema.
        ListaFluidiForNewMixtureDT = ET.Clone


        ' Built-in fluids take ids 0 to 29; when the loop ends Cnt is 30, so rows for files found
        ' later start at id 30 and keep the key unique.
        For Cnt = 0 To 29
            Dim row As DataRow
            row = ET.NewRow
            row("IdFluido") = Cnt
            ET.Rows.Add(row)
        Next
        ' NameFluidoCode is filled here but never read in this file; the lists show
        ' NameFluidoUser, and cmdOk_Click reads NameFluidoFile.
        ET.Rows(0)("NameFluidoCode") = "neopentane"             ' fluid 1
        ET.Rows(1)("NameFluidoCode") = "acetone"                ' fluid 2
        ET.Rows(2)("NameFluidoCode") = "ammonia"                ' fluid 3
        ET.Rows(3)("NameFluidoCode") = "benzene"                ' fluid 4
        ET.Rows(4)("NameFluidoCode") = "butane"             ' fluid 5
        ET.Rows(5)("NameFluidoCode") = "butene"             ' fluid 6
        ET.Rows(6)("NameFluidoCode") = "carbon dioxide"             ' fluid 7
        ET.Rows(7)("NameFluidoCode") = "cis-butene"             ' fluid 8
        ET.Rows(8)("NameFluidoCode") = "cyclohexane"             ' fluid 9
        ET.Rows(9)("NameFluidoCode") = "cyclopropane"             ' fluid 10
        ET.Rows(10)("NameFluidoCode") = "dimethylether"             ' fluid 11
        ET.Rows(11)("NameFluidoCode") = "perfluoropentane"             ' fluid 12
        ET.Rows(12)("NameFluidoCode") = "dodecane"             ' fluid 13
        ET.Rows(13)("NameFluidoCode") = "ethane"             ' fluid 14
        ET.Rows(14)("NameFluidoCode") = "ethanol"             ' fluid 15
        ET.Rows(15)("NameFluidoCode") = "ethylene"             ' fluid 16
        ET.Rows(16)("NameFluidoCode") = "heptane"             ' fluid 17
        ET.Rows(17)("NameFluidoCode") = "hexane"             ' fluid 18
        ET.Rows(18)("NameFluidoCode") = "isobutane"             ' fluid 19
        ET.Rows(19)("NameFluidoCode") = "isobutene"             ' fluid 20
        ET.Rows(20)("NameFluidoCode") = "isohexane"             ' fluid 21
        ET.Rows(21)("NameFluidoCode") = "isopentane"             ' fluid 22
        ET.Rows(22)("NameFluidoCode") = "methane"             ' fluid 23
        ET.Rows(23)("NameFluidoCode") = "methanol"             ' fluid 24
        ET.Rows(24)("NameFluidoCode") = "pentane"             ' fluid 25
        ET.Rows(25)("NameFluidoCode") = "propane"             ' fluid 26
        ET.Rows(26)("NameFluidoCode") = "propylene"             ' fluid 27
        ET.Rows(27)("NameFluidoCode") = "sulfur hexafluoride"             ' fluid 28
        ET.Rows(28)("NameFluidoCode") = "trans-butene"             ' fluid 29
        ET.Rows(29)("NameFluidoCode") = "trifluoroiodomethane"             ' fluid 30

        ET.Rows(0)("NameFluidoUser") = "2,2-dimethylpropane"    ' fluid 1
        ET.Rows(1)("NameFluidoUser") = "acetone"                ' fluid 2
        ET.Rows(2)("NameFluidoUser") = "ammonia"                ' fluid 3
        ET.Rows(3)("NameFluidoUser") = "benzene"                ' fluid 4
        ET.Rows(4)("NameFluidoUser") = "butane"             ' fluid 5
        ET.Rows(5)("NameFluidoUser") = "butene (1-butene)"             ' fluid 6
        ET.Rows(6)("NameFluidoUser") = "carbon dioxide"             ' fluid 7
        ET.Rows(7)("NameFluidoUser") = "cis-2-butene"             ' fluid 8
        ET.Rows(8)("NameFluidoUser") = "cyclohexane"             ' fluid 9
        ET.Rows(9)("NameFluidoUser") = "cyclopropane"             ' fluid 10
        ET.Rows(10)("NameFluidoUser") = "dimethylether(methoxymethane)"             ' fluid 11
        ET.Rows(11)("NameFluidoUser") = "perfluoropentane"             ' fluid 12
        ET.Rows(12)("NameFluidoUser") = "dodecane"             ' fluid 13
        ET.Rows(13)("NameFluidoUser") = "ethane"             ' fluid 14
        ET.Rows(14)("NameFluidoUser") = "ethanol (ethyl alcohol)"             ' fluid 15
        ET.Rows(15)("NameFluidoUser") = "ethylene(ethene)"             ' fluid 16

        ET.Rows(16)("NameFluidoUser") = "heptane"             ' fluid 17
        ET.Rows(17)("NameFluidoUser") = "hexane"             ' fluid 18
        ET.Rows(18)("NameFluidoUser") = "isobutane(2 - methylpropane)"             ' fluid 19
        ET.Rows(19)("NameFluidoUser") = "isobutene (2-methyl-1-propene)"             ' fluid 20
        ET.Rows(20)("NameFluidoUser") = "isohexane(2 - methylpentane)"             ' fluid 21
        ET.Rows(21)("NameFluidoUser") = "isopentane(2 - methylbutane)"             ' fluid 22
        ET.Rows(22)("NameFluidoUser") = "methane"             ' fluid 23
        ET.Rows(23)("NameFluidoUser") = "methanol"             ' fluid 24
        ET.Rows(24)("NameFluidoUser") = "pentane"             ' fluid 25
        ET.Rows(25)("NameFluidoUser") = "propane"             ' fluid 26
        ET.Rows(26)("NameFluidoUser") = "propylene(propene)"             ' fluid 27
        ET.Rows(27)("NameFluidoUser") = "sulfur hexafluoride"             ' fluid 28
        ET.Rows(28)("NameFluidoUser") = "trans-butene"             ' fluid 29
        ET.Rows(29)("NameFluidoUser") = "trifluoroiodomethane"             ' fluid 30

        ET.Rows(0)("NameFluidoFile") = "neopentn.fld"             ' fluid 1
        ET.Rows(1)("NameFluidoFile") = "acetone.fld"          ' fluid 2
        ET.Rows(2)("NameFluidoFile") = "ammonia.fld"         ' fluid 3
        ET.Rows(3)("NameFluidoFile") = "benzene.fld"          ' fluid 4
        ET.Rows(4)("NameFluidoFile") = "butane.fld"             ' fluid 5
        ET.Rows(5)("NameFluidoFile") = "1butene.fld"             ' fluid 6
        ET.Rows(6)("NameFluidoFile") = "CO2.fld"             ' fluid 7
        ET.Rows(7)("NameFluidoFile") = "c2butene.fld"             ' fluid 8
        ET.Rows(8)("NameFluidoFile") = "cyclohex.fld"             ' fluid 9
        ET.Rows(9)("NameFluidoFile") = "cyclopro.fld"             ' fluid 10
        ET.Rows(10)("NameFluidoFile") = "dme.fld"             ' fluid 11
        ET.Rows(11)("NameFluidoFile") = "c5f12.fld"             ' fluid 12
        ET.Rows(12)("NameFluidoFile") = "c12.fld"             ' fluid 13
        ET.Rows(13)("NameFluidoFile") = "ethane.fld"             ' fluid 14
        ET.Rows(14)("NameFluidoFile") = "ethanol.fld"             ' fluid 15
        ET.Rows(15)("NameFluidoFile") = "ethylene.fld"             ' fluid 16

        ET.Rows(16)("NameFluidoFile") = "heptane.fld"             ' fluid 17
        ET.Rows(17)("NameFluidoFile") = "hexane.fld"             ' fluid 18
        ET.Rows(18)("NameFluidoFile") = "isobutan.fld"             ' fluid 19
        ET.Rows(19)("NameFluidoFile") = "ibutene.fld"             ' fluid 20
        ET.Rows(20)("NameFluidoFile") = "ihexane.fld"             ' fluid 21
        ET.Rows(21)("NameFluidoFile") = "ipentane.fld"             ' fluid 22
        ET.Rows(22)("NameFluidoFile") = "methane.fld"             ' fluid 23
        ET.Rows(23)("NameFluidoFile") = "methanol.fld"             ' fluid 24
        ET.Rows(24)("NameFluidoFile") = "pentane.fld"             ' fluid 25
        ET.Rows(25)("NameFluidoFile") = "propane.fld"             ' fluid 26
        ET.Rows(26)("NameFluidoFile") = "propylen.fld"             ' fluid 27
        ET.Rows(27)("NameFluidoFile") = "sf6.fld"             ' fluid 28
        ET.Rows(28)("NameFluidoFile") = "t2butene.fld"             ' fluid 29
        ET.Rows(29)("NameFluidoFile") = "cf3i.fld"             ' fluid 30

        ' Without the fluids folder the form closes at once and no lists are bound.
        If Not (My.Computer.FileSystem.DirectoryExists(UserApplicationFolder & "\fluids")) Then
            MsgBox("Impossible to read the folder Fluids")
            Me.Close()
            Exit Sub
        End If
        For Each tempfile In My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\fluids\").GetFiles()
            fluid = tempfile.Name
            ' The extension length includes the dot; for "r134a.fld", which is 9 characters, the
            ' length is 4, so Left keeps the first 5 characters, "r134a".
            fileext = tempfile.Extension.Length              ' length of the extension of r134a.fld
            FiveCharLong = Strings.Left(fluid, fluid.Length - fileext)         ' remove the extension ".fld" from r134a.fld
            ' The first-letter test accepts "r" or "R" explicitly, while the extension is compared
            ' against ".FLD".
            If (Strings.Left(FiveCharLong, 1) = "r" Or Strings.Left(FiveCharLong, 1) = "R") And tempfile.Extension = ".FLD" Then

                ' File number 1 is reused for every match, so FileClose must run before the next
                ' iteration opens another file.
                FileOpen(1, tempfile.FullName, OpenMode.Input)                           ' unbound file for input

                ' Only the third line is kept; the first two reads just skip lines.
                FlNameFile = LineInput(1)
                FlNameFile = LineInput(1)
                FlNameFile = LineInput(1)
                FileClose(1)

                ' InStr searches from the third character for the first space, and the text before
                ' it becomes the display name; for example, "ABC DEF" gives pos 4 and "ABC".
                pos = InStr(3, FlNameFile, " ")                   ' find initial position for searching
                NomeUtente = Strings.Left(FlNameFile, pos - 1)

                ' Keeps the first two characters and lower-cases the rest; "R134A" with "ABC"
                ' becomes "R134A (ABC)" and then "R134a (abc)".
                FL = FiveCharLong + " (" + NomeUtente + ")"
                substr1 = Strings.Left(FL, 2)                        ' read the first two chars in FL
                substr2 = Mid(FL, 3)                         ' read the others chars in FL except the first 2 that were capital letters
                substr2 = LCase(substr2)                  '  converting the substr2 that were uppercase in lowercase
                FL = substr1 + substr2

                Dim row As DataRow
                row = ET.NewRow
                ' Cnt continues from 30 and rises by one for each matching file, giving each
                ' file-based row its own key.
                row("IdFluido") = Cnt
                row("NameFluidoCode") = FL
                row("NameFluidoUser") = FL
                ' Stores the real file name, which cmdOk_Click passes to SetFluidFeature when this
                ' fluid is part of the mixture.
                row("NameFluidoFile") = tempfile.Name
                ET.Rows.Add(row)
                Cnt = Cnt + 1

            End If
        Next
        ' Copy takes both schema and rows, so the available table is separate from ET before it is
        ' bound to the list.
        ListaFluidiDT = ET.Copy
        RefreshAvailableList()

    End Sub

    ''' <summary>
    ''' Builds one summary row per component, from index 0 to nc - 1, pairing each component's fluid
    ''' name with the mass and mole fraction at the same index; it relies on cmdOk_Click having
    ''' filled those arrays first.
    ''' </summary>
    Friend Function CrateTBPerSummary() As System.Data.DataTable

        Dim TBPerSummary As New System.Data.DataTable
        Dim rowSummary As System.Data.DataRow


        TBPerSummary.Columns.Add("Component", Type.GetType("System.String"))
        TBPerSummary.Columns.Add("MassFraction", Type.GetType("System.Double"))
        TBPerSummary.Columns.Add("MoleFraction", Type.GetType("System.Double"))
        Dim i As Integer = 0
        For i = 0 To (MixtureFeature.nc - 1)
            rowSummary = TBPerSummary.NewRow
            rowSummary("Component") = MixtureComponents(i).fluid
            rowSummary("MassFraction") = MixtureFeature.WmElements(i)
            rowSummary("MoleFraction") = MixtureFeature.X(i)
            TBPerSummary.Rows.Add(rowSummary)
        Next

        Return TBPerSummary

    End Function

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        Dim i As Integer
        Dim j As Integer
        Dim TotalFluids As Integer
        Dim FormMixCompute As FormMixComp

        ' The count is at most five, because cmdAdd_Click refuses a sixth row, so it fits the
        ' five-slot arrays created below.
        TotalFluids = ListaFluidiForNewMixtureDT.Rows.Count
        If TotalFluids >= 2 Then
            ReDim MixtureComponents(TotalFluids - 1)
            ReDim MixtureFeature.X(4), MixtureFeature.comp(4), MixtureFeature.WmElements(4)
            MixtureFeature.X.Initialize()
            MixtureFeature.comp.Initialize()
            MixtureFeature.WmElements.Initialize()
            MixtureFeature.nc = TotalFluids
            ' wm first collects the sum of w_i / M_i, and its reciprocal becomes the mixture molar
            ' mass.
            MixtureFeature.wm = 0.0                                      'Initiallize mole mass
            For i = 0 To (TotalFluids - 1)
                ' Every component starts with an equal mass fraction; with two components each
                ' gets 0.5.
                MixtureFeature.WmElements(i) = 1 / TotalFluids   ' initial MixtureFeature.WmElements(m) is calculated
                MixtureFeature.comp(i) = (ListaFluidiForNewMixtureDT.Rows(i)("NameFluidoFile")).ToString
                MixtureComponents(i) = FormPure.SetFluidFeature(MixtureFeature.comp(i))     ' read fluid

                ' Example with molar masses 44 and 16: 0.5/44 + 0.5/16 = 0.011364 + 0.03125 =
                ' 0.042614.
                MixtureFeature.wm = MixtureFeature.wm + MixtureFeature.WmElements(i) / MixtureComponents(i).wm

            Next

            ' Continuing the example, 1 / 0.042614 gives a mixture molar mass of about 23.47.
            MixtureFeature.wm = 1 / MixtureFeature.wm

            For j = 0 To (TotalFluids - 1)
                ' Converts mass fraction to mole fraction as (w_j / M_j) times the mixture molar
                ' mass; in the example this gives 0.5/44 * 23.47 = 0.2667 and 0.5/16 * 23.47 =
                ' 0.7333, which sum to 1.
                MixtureFeature.X(j) = ((MixtureFeature.WmElements(j) / MixtureComponents(j).wm)) * (MixtureFeature.wm) ' calculation of initial MixtureFeature.Xm(i)

            Next

            FormMixCompute = New FormMixComp

            'Send Information to  FormUDMixComp to perform calculation of properties--------------------------------
            FormMixCompute.MixtureFeature = MixtureFeature
            FormMixCompute.MixtureComponents = MixtureComponents
            ' The dialog receives a copy of the summary table, built from the freshly initialised
            ' fractions.
            FormMixCompute.TBPerSummary = CrateTBPerSummary.Copy
            ' ShowDialog blocks until FormMixComp closes, so everything below reads that form's
            ' final state.
            FormMixCompute.ShowDialog()
            Me.Enabled = False

            'Read Information to  FormUDMixComp to perform calculation of properties-------------------------------
            If FormMixCompute.PushOk Then
                ' The blend is taken only once its composition is confirmed.
                PushOk = True
                ' Takes back the mixture as edited and confirmed in FormMixComp, replacing the
                ' initial equal-mass guess.
                MixtureFeature = FormMixCompute.MixtureFeature
                MixtureComponents = FormMixCompute.MixtureComponents

                If FormMixCompute.FlagStored Then
                    ' Index is the number of files in the mixtures folder plus the number in
                    ' UserDefinedMixture, minus one; for example, 3 + 2 - 1 = 4.
                    SelectedFluiIndex = _
                        My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\mixtures\").GetFiles().Count() + _
                           My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\UserDefinedMixture").GetFiles().Count() - 1
                    SelectedFluidName(0) = MixtureFeature.fluid
                    SelectedFluidName(1) = MixtureFeature.fluid
                    SelectedFluidName(2) = "True"
                    MixtureFeature.FileName = FormMixCompute.MixFileName
                Else
                    ' An unstored mixture gets index 0 and no file name.
                    SelectedFluiIndex = 0
                    SelectedFluidName(0) = MixtureFeature.fluid
                    SelectedFluidName(1) = MixtureFeature.fluid
                    SelectedFluidName(2) = "False"
                    MixtureFeature.FileName = String.Empty
                End If
            End If


            ' Runs whether or not the dialog was confirmed: text fields are cleared, and the
            ' numeric wm, tc, pc and dc values are copied into their string counterparts.
            MixtureFeature.fullname = String.Empty
            MixtureFeature.chemname = String.Empty
            MixtureFeature.junk = String.Empty
            MixtureFeature.tnbptstring = String.Empty
            MixtureFeature.wmstring = MixtureFeature.wm.ToString
            MixtureFeature.tcstring = MixtureFeature.tc.ToString
            MixtureFeature.pcstring = MixtureFeature.pc.ToString
            MixtureFeature.dcstring = MixtureFeature.dc.ToString
            MixtureFeature.acfstring = String.Empty


            Me.Enabled = True

        Else
            ' With fewer than two components nothing is computed, and the form still closes just
            ' below.
            MsgBox("Mixtures must have at least two components")
        End If

        ' Reached in both branches, so the form always closes after OK.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebinds the available list to the table's default view sorted by display name, so a fluid
    ''' returned from the mixture reappears in alphabetical order.
    ''' </summary>
    Private Sub RefreshAvailableList()
        Dim Lview As New DataView

        Lview = ListaFluidiDT.DefaultView

        Lview.Sort = "NameFluidoUser"
        lstAvailable.DataSource = Lview
        ' IdFluido as ValueMember makes SelectedValue the key that Rows.Find expects in
        ' cmdAdd_Click.
        lstAvailable.ValueMember = "IdFluido"
        lstAvailable.DisplayMember = "NameFluidoUser"


    End Sub
    ''' <summary>
    ''' The selected list is bound directly to its table without sorting, so items appear in the
    ''' order they were added, which is also the component order.
    ''' </summary>
    Private Sub RefreshSelectedList()
        lstSelected.DataSource = ListaFluidiForNewMixtureDT
        lstSelected.ValueMember = "IdFluido"
        lstSelected.DisplayMember = "NameFluidoUser"

    End Sub

    ''' <summary>
    ''' Also runs on a double-click in the available list.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As System.EventArgs) Handles cmdAdd.Click, lstAvailable.MouseDoubleClick

        Dim Row As DataRow

        ' Five is the upper limit because cmdOk_Click sizes the mixture arrays to five slots.
        If ListaFluidiForNewMixtureDT.Rows.Count >= 5 Then
            MsgBox("Maximum number of fluids exceeded", MsgBoxStyle.OkOnly)
        Else
            Row = ListaFluidiDT.Rows.Find(lstAvailable.SelectedValue)
            ' The row is copied into the selected table before it is removed from the available
            ' table.
            ListaFluidiForNewMixtureDT.ImportRow(Row)
            RefreshSelectedList()

            ListaFluidiDT.Rows.Remove(Row)
            RefreshAvailableList()
            ' Selects the item just appended, which is last because the selected list is not
            ' sorted.
            lstSelected.SelectedItem = lstSelected.Items(lstSelected.Items.Count - 1)

        End If
    End Sub

    ''' <summary>
    ''' Reverses cmdAdd_Click; also runs on a double-click in the selected list, and does nothing
    ''' when that list is empty.
    ''' </summary>
    Private Sub cmdRemove_Click(sender As Object, e As System.EventArgs) Handles cmdRemove.Click, lstSelected.MouseDoubleClick

        Dim Row As DataRow

        If ListaFluidiForNewMixtureDT.Rows.Count > 0 Then
            Row = ListaFluidiForNewMixtureDT.Rows.Find(lstSelected.SelectedValue)
            ' The row returns to the available table with its original IdFluido, so its key stays
            ' unique there.
            ListaFluidiDT.ImportRow(Row)
            RefreshAvailableList()

            ListaFluidiForNewMixtureDT.Rows.Remove(Row)
            RefreshSelectedList()

        End If
    End Sub

End Class
