''' <summary>
''' Lets the user pick one pure fluid and reads the chosen fluid file's header into a
''' FluidFeatureSTR. The list holds 30 fixed entries plus any R-prefixed .fld files found in the
''' fluids folder under UserApplicationFolder. On load it builds a table keyed by Id, binds a sorted
''' view of it to lstPure, and preselects the row whose file name matches SelectedFluidName(2).
''' Confirming with cmdOk or a double-click finds the row by Id in a copy of that table, fills
''' FluidFeature and the SelectedFluidName slots, and sets PushOk before closing, so the caller can
''' read these fields afterwards. SetFluidFeature is shared and parses the fixed header lines of a
''' .fld file, and the info button reuses it to fill FormPureInfo; both it and Load read through
''' file number 1, each opening and closing it in turn.
''' </summary>
Public Class FormPure


    ''' <summary>
    ''' Copy of the fluid table made at the end of Load; cmdOk and cmdInfo find rows in it by
    ''' IdFluido, its primary key.
    ''' </summary>
    Dim ListaFluidiDT As DataTable

    ''' <summary>
    ''' Set by cmdOk from the selected file's header; left as it was if the user cancels.
    ''' </summary>
    Friend FluidFeature As FluidFeatureSTR
    ''' <summary>
    ''' Becomes True only when cmdOk accepts a fluid whose file exists; Cancel or closing the window
    ''' leaves it False.
    ''' </summary>
    Friend PushOk As Boolean = False
    Friend TypeRefrigerant As Integer
    ''' <summary>
    ''' Id of the row to preselect on entry and of the accepted row on exit; ids 0 to 29 are the
    ''' fixed fluids, and folder fluids follow from 30.
    ''' </summary>
    Friend SelectedFluiIndex As Integer
    ''' <summary>
    ''' Three slots filled together by cmdOk: 0 code name, 1 display name, 2 file name. Slot 2 is
    ''' read back on Load to preselect the same file.
    ''' </summary>
    Friend SelectedFluidName(2) As String


    Private Sub FormPure_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim NameFluido As String
        Dim PosizTrattino As Integer
        Dim testoprima As String
        Dim testodopo As String
        Dim numpassi As Integer
        Dim ExtensionLenght As Integer
        Dim FileDir As System.IO.DirectoryInfo
        Dim NameFileFLD As String
        Dim NumFluido As Integer
        Dim FluidDV As DataView
        Dim formula As String
        Dim CodiceFluido As String

        Dim DTFluidi As New DataTable
        FluidDV = New DataView

        'Prepara DT per lettura archivio fluidi puri
        NumFluido = 0
        DTFluidi.Columns.Add("IdFluido", Type.GetType("System.Int32"))
        DTFluidi.Columns.Add("NameFluidoCode", Type.GetType("System.String"))
        DTFluidi.Columns.Add("NameFluidoUser", Type.GetType("System.String"))
        DTFluidi.Columns.Add("NameFluidoFile", Type.GetType("System.String"))

        ' The primary key on IdFluido is what lets Rows.Find in cmdOk and cmdInfo locate a row
        ' from lstPure.SelectedValue.
        DTFluidi.PrimaryKey = {DTFluidi.Columns("IdFluido")}

        ' Creates rows 0 to 29 with only the Id set; the three blocks below fill names by row
        ' position, so the same index must mean the same fluid in all three. After this loop
        ' NumFluido is 30, so the first fluid read from the folder gets Id 30.
        For NumFluido = 0 To 29 : Dim NewRowDT As DataRow = DTFluidi.NewRow() : NewRowDT("IdFluido") = NumFluido : DTFluidi.Rows.Add(NewRowDT) : Next

        'Fluids with Code
        DTFluidi.Rows(0).Item("NameFluidoCode") = "neopentane"
        DTFluidi.Rows(1).Item("NameFluidoCode") = "acetone"
        DTFluidi.Rows(2).Item("NameFluidoCode") = "ammonia"
        DTFluidi.Rows(3).Item("NameFluidoCode") = "benzene"
        DTFluidi.Rows(4).Item("NameFluidoCode") = "butane"
        DTFluidi.Rows(5).Item("NameFluidoCode") = "butene"
        DTFluidi.Rows(6).Item("NameFluidoCode") = "carbon dioxide"
        DTFluidi.Rows(7).Item("NameFluidoCode") = "cis-butene" 'mantenuta perchè non dà problemi di convergenza all'interno della combo di ADT utilizzando il ciclo di Kalina.. li darà quando si estraggono le proprietà del fluwsheet ADT
        DTFluidi.Rows(8).Item("NameFluidoCode") = "cyclohexane"
        DTFluidi.Rows(9).Item("NameFluidoCode") = "cyclopropane"
        DTFluidi.Rows(10).Item("NameFluidoCode") = "dimethylether"
        DTFluidi.Rows(11).Item("NameFluidoCode") = "perfluoropentane"
        DTFluidi.Rows(12).Item("NameFluidoCode") = "dodecane"
        DTFluidi.Rows(13).Item("NameFluidoCode") = "ethane"
        DTFluidi.Rows(14).Item("NameFluidoCode") = "ethanol"
        DTFluidi.Rows(15).Item("NameFluidoCode") = "ethylene"
        DTFluidi.Rows(16).Item("NameFluidoCode") = "heptane"
        DTFluidi.Rows(17).Item("NameFluidoCode") = "hexane"
        DTFluidi.Rows(18).Item("NameFluidoCode") = "isobutane"
        DTFluidi.Rows(19).Item("NameFluidoCode") = "isobutene"
        DTFluidi.Rows(20).Item("NameFluidoCode") = "isohexane"
        DTFluidi.Rows(21).Item("NameFluidoCode") = "isopentane"
        DTFluidi.Rows(22).Item("NameFluidoCode") = "methane"
        DTFluidi.Rows(23).Item("NameFluidoCode") = "methanol"
        DTFluidi.Rows(24).Item("NameFluidoCode") = "pentane"
        DTFluidi.Rows(25).Item("NameFluidoCode") = "propane"
        DTFluidi.Rows(26).Item("NameFluidoCode") = "propylene"
        DTFluidi.Rows(27).Item("NameFluidoCode") = "sulfur hexafluoride"
        DTFluidi.Rows(28).Item("NameFluidoCode") = "trans-butene"
        DTFluidi.Rows(29).Item("NameFluidoCode") = "trifluoroiodomethane"


        ' Display names shown in lstPure; the list is sorted on these, not on the code names.
        DTFluidi.Rows(0).Item("NameFluidoUser") = "2,2-dimethylpropane"
        DTFluidi.Rows(1).Item("NameFluidoUser") = "acetone"
        DTFluidi.Rows(2).Item("NameFluidoUser") = "ammonia"
        DTFluidi.Rows(3).Item("NameFluidoUser") = "benzene"
        DTFluidi.Rows(4).Item("NameFluidoUser") = "butane"
        DTFluidi.Rows(5).Item("NameFluidoUser") = "butene (1-butene)"
        DTFluidi.Rows(6).Item("NameFluidoUser") = "carbon dioxide"
        DTFluidi.Rows(7).Item("NameFluidoUser") = "cis-2-butene" 'mantenuta perchè non dà problemi di convergenza all'interno della combo di ADT utilizzando il ciclo di Kalina.. li darà quando si estraggono le proprietà del fluwsheet ADT
        DTFluidi.Rows(8).Item("NameFluidoUser") = "cyclohexane"
        DTFluidi.Rows(9).Item("NameFluidoUser") = "cyclopropane"
        DTFluidi.Rows(10).Item("NameFluidoUser") = "dimethylether(methoxymethane)"
        DTFluidi.Rows(11).Item("NameFluidoUser") = "perfluoropentane"
        DTFluidi.Rows(12).Item("NameFluidoUser") = "dodecane"
        DTFluidi.Rows(13).Item("NameFluidoUser") = "ethane"
        DTFluidi.Rows(14).Item("NameFluidoUser") = "ethanol (ethyl alcohol)"
        DTFluidi.Rows(15).Item("NameFluidoUser") = "ethylene(ethene)"
        DTFluidi.Rows(16).Item("NameFluidoUser") = "heptane"
        DTFluidi.Rows(17).Item("NameFluidoUser") = "hexane"
        DTFluidi.Rows(18).Item("NameFluidoUser") = "isobutane(2 - methylpropane)"
        DTFluidi.Rows(19).Item("NameFluidoUser") = "isobutene (2-methyl-1-propene)"
        DTFluidi.Rows(20).Item("NameFluidoUser") = "isohexane(2 - methylpentane)"
        DTFluidi.Rows(21).Item("NameFluidoUser") = "isopentane(2 - methylbutane)"
        DTFluidi.Rows(22).Item("NameFluidoUser") = "methane"
        DTFluidi.Rows(23).Item("NameFluidoUser") = "methanol"
        DTFluidi.Rows(24).Item("NameFluidoUser") = "pentane"
        DTFluidi.Rows(25).Item("NameFluidoUser") = "propane"
        DTFluidi.Rows(26).Item("NameFluidoUser") = "propylene(propene)"
        DTFluidi.Rows(27).Item("NameFluidoUser") = "sulfur hexafluoride"
        DTFluidi.Rows(28).Item("NameFluidoUser") = "trans-butene"
        DTFluidi.Rows(29).Item("NameFluidoUser") = "trifluoroiodomethane"


        'Fluids with Dynamic Name
        DTFluidi.Rows(0).Item("NameFluidoFile") = "neopentn.fld"
        DTFluidi.Rows(1).Item("NameFluidoFile") = "acetone.fld"
        DTFluidi.Rows(2).Item("NameFluidoFile") = "ammonia.fld"
        DTFluidi.Rows(3).Item("NameFluidoFile") = "benzene.fld"
        DTFluidi.Rows(4).Item("NameFluidoFile") = "butane.fld"
        DTFluidi.Rows(5).Item("NameFluidoFile") = "1butene.fld"
        DTFluidi.Rows(6).Item("NameFluidoFile") = "CO2.fld"
        DTFluidi.Rows(7).Item("NameFluidoFile") = "c2butene.fld" 'mantenuta perchè non dà problemi di convergenza all'interno della combo di ADT utilizzando il ciclo di Kalina.. li darà quando si estraggono le proprietà del fluwsheet ADT
        DTFluidi.Rows(8).Item("NameFluidoFile") = "cyclohex.fld"
        DTFluidi.Rows(9).Item("NameFluidoFile") = "cyclopro.fld"
        DTFluidi.Rows(10).Item("NameFluidoFile") = "dme.fld"
        DTFluidi.Rows(11).Item("NameFluidoFile") = "c5f12.fld"
        DTFluidi.Rows(12).Item("NameFluidoFile") = "c12.fld"
        DTFluidi.Rows(13).Item("NameFluidoFile") = "ethane.fld"
        DTFluidi.Rows(14).Item("NameFluidoFile") = "ethanol.fld"
        DTFluidi.Rows(15).Item("NameFluidoFile") = "ethylene.fld"
        DTFluidi.Rows(16).Item("NameFluidoFile") = "heptane.fld"
        DTFluidi.Rows(17).Item("NameFluidoFile") = "hexane.fld"
        DTFluidi.Rows(18).Item("NameFluidoFile") = "isobutan.fld"
        DTFluidi.Rows(19).Item("NameFluidoFile") = "ibutene.fld"
        DTFluidi.Rows(20).Item("NameFluidoFile") = "ihexane.fld"
        DTFluidi.Rows(21).Item("NameFluidoFile") = "ipentane.fld"
        DTFluidi.Rows(22).Item("NameFluidoFile") = "methane.fld"
        DTFluidi.Rows(23).Item("NameFluidoFile") = "methanol.fld"
        DTFluidi.Rows(24).Item("NameFluidoFile") = "pentane.fld"
        DTFluidi.Rows(25).Item("NameFluidoFile") = "propane.fld"
        DTFluidi.Rows(26).Item("NameFluidoFile") = "propylen.fld"
        DTFluidi.Rows(27).Item("NameFluidoFile") = "sf6.fld"
        DTFluidi.Rows(28).Item("NameFluidoFile") = "t2butene.fld"
        DTFluidi.Rows(29).Item("NameFluidoFile") = "cf3i.fld"

        'Lettura archivio fluidi puri
        If My.Computer.FileSystem.DirectoryExists(UserApplicationFolder & "\fluids") = False Then
            ' Without the folder no fluid file can be read, so the form closes at once, the rest
            ' of Load is skipped and PushOk stays False.
            MsgBox("Impossible to read the folder Fluids") : Me.Close() : Exit Sub
        End If

        FileDir = My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder & "\fluids\")

        For Each fi As System.IO.FileInfo In FileDir.GetFiles
            ' Cuts the extension off the name, e.g. "R12AB.fld" gives NameFluido "R12AB".
            NameFileFLD = fi.Name : ExtensionLenght = fi.Extension.Length
            NameFluido = Strings.Left(NameFileFLD, NameFileFLD.Length - ExtensionLenght)

            ' Only names starting with r or R and ending in .fld written all-lower or all-upper
            ' case are added; other files in the folder are ignored.
            If (Strings.Left(NameFluido, 1) = "r" Or Strings.Left(NameFluido, 1) = "R") And (fi.Extension = ".FLD" Or fi.Extension = ".fld") Then

                FileOpen(1, fi.FullName, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                ' The first two lines are read and discarded; only the third line is used for the
                ' formula.
                testoprima = LineInput(1) : testoprima = LineInput(1) : testodopo = LineInput(1)
                FileClose(1)
                ' The search for a space starts at the third character, so a space in the first
                ' two positions does not cut the formula; with no space the whole line becomes the
                ' formula.
                PosizTrattino = InStr(3, testodopo, " ")

                If PosizTrattino = 0 Then
                    formula = testodopo
                Else
                    formula = Strings.Left(testodopo, PosizTrattino - 1)
                End If

                CodiceFluido = NameFluido & " (" & formula & ")"

                ' Keeps the first two characters as they are and lowercases the rest, e.g. name
                ' "R12AB" with third line "ABC def" gives "R12AB (ABC)" and then "R12ab (abc)".
                CodiceFluido = Strings.Left(CodiceFluido, 2) & LCase(Mid(CodiceFluido, 3))

                Dim NewRowDT As DataRow = DTFluidi.NewRow()

                ' Ids continue from 30 and rise by one per accepted file, so they never collide
                ' with the fixed rows or with each other under the primary key.
                NewRowDT("IdFluido") = NumFluido
                NewRowDT("NameFluidoCode") = CodiceFluido
                ' Folder fluids use the same text as code and display name, so they sort into the
                ' list among the fixed display names.
                NewRowDT("NameFluidoUser") = CodiceFluido
                NewRowDT("NameFluidoFile") = fi.Name

                DTFluidi.Rows.Add(NewRowDT)

                NumFluido += 1

            End If

        Next

        FluidDV = DTFluidi.DefaultView

        ' Sorting the view orders the list by display name without reordering the rows of
        ' DTFluidi.
        FluidDV.Sort = ("NameFluidoUser")

        lstPure.DataSource = FluidDV
        ' The list's value is the Id, not the position, so SelectedValue can go straight to
        ' Rows.Find even though the displayed order differs.
        lstPure.ValueMember = "IdFluido"
        lstPure.DisplayMember = "NameFluidoUser"


        ' An empty slot 2 skips the search and leaves SelectedFluiIndex as the caller set it.
        If Not String.IsNullOrEmpty(SelectedFluidName(2)) Then

            For Each rowDT As DataRow In DTFluidi.Rows
                ' This is an exact file name match over rows in Id order, and the first hit wins. If
                ' nothing matches, SelectedFluiIndex keeps its earlier value (0 by default, the
                ' first fixed fluid).
                If String.Equals(rowDT("NameFluidoFile").ToString, SelectedFluidName(2)) Then
                    SelectedFluiIndex = CInt(rowDT("IdFluido"))
                    Exit For
                End If
            Next

        End If

        ' Copy keeps both the rows and the primary key, so Rows.Find works on ListaFluidiDT just
        ' as on DTFluidi.
        ListaFluidiDT = DTFluidi.Copy 'Necessario copiare il datatable, se lo ami per dim temporanea usi = a su questo datatable dim. provvisoria il datatable ListaFluidiDT viene modificato (alla sua origine)


        ' Selects the entry by Id, whatever its position in the sorted list.
        lstPure.SelectedValue = SelectedFluiIndex

    End Sub


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles both the OK button and a double-click in the list, so both paths accept the fluid in
    ''' the same way.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click, lstPure.DoubleClick
        Dim rowDT As DataRow
        Dim NameFluidoFile As String

        rowDT = ListaFluidiDT.Rows.Find(lstPure.SelectedValue)
        NameFluidoFile = rowDT("NameFluidoFile").ToString

        ' A listed fluid whose file is not in the folder, such as a fixed entry without its .fld
        ' file, gets a message and the form stays open so another can be chosen.
        If My.Computer.FileSystem.FileExists(UserApplicationFolder & "\fluids\" & NameFluidoFile) Then
            FluidFeature = SetFluidFeature(NameFluidoFile)
            ' The selection fields are set only after SetFluidFeature has returned, so an error
            ' while reading leaves the previous selection in place.
            SelectedFluiIndex = CInt(rowDT("IdFluido"))
            SelectedFluidName(0) = CStr(rowDT("NameFluidoCode"))
            SelectedFluidName(1) = CStr(rowDT("NameFluidoUser"))
            SelectedFluidName(2) = CStr(rowDT("NameFluidoFile"))
            PushOk = True
            Me.Close()
        Else
            MsgBox("Fluid file does not exist.  Please select another fluid or add this particular fluid to the fluids subdirectory.")
        End If


    End Sub

    Public Shared Function SetFluidFeature(ByVal FileName As String) As FluidFeatureSTR
        Dim pos As Integer
        Dim FluidFeature As New FluidFeatureSTR

        Dim pathLib As String = UserApplicationFolder & "\fluids\" & FileName

        ' Uses file number 1, as Load does; the FileClose below must run before any other code
        ' opens number 1 again.
        FileOpen(1, pathLib, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

        FluidFeature.fluid = LineInput(1)
        FluidFeature.cas = LineInput(1)
        FluidFeature.fullname = LineInput(1)
        FluidFeature.chemname = LineInput(1)

        FluidFeature.FileName = FileName

        FluidFeature.junk = LineInput(1)
        FluidFeature.wmstring = LineInput(1)
        FluidFeature.junk = LineInput(1)
        FluidFeature.tnbptstring = LineInput(1)
        FluidFeature.tcstring = LineInput(1)
        FluidFeature.pcstring = LineInput(1)
        FluidFeature.dcstring = LineInput(1)
        FluidFeature.acfstring = LineInput(1)

        FileClose(1) 'FileOpen e FileClose vanno fatti in coppia sempre

        ' The fluid line is cut at "!" rather than at a space and then trimmed, so a name with
        ' inner spaces stays whole.
        pos = InStr(3, FluidFeature.fluid, "!")
        If pos <> 0 Then FluidFeature.fluid = Strings.Left(FluidFeature.fluid, pos - 1)
        FluidFeature.fluid = Trim(FluidFeature.fluid)

        pos = InStr(3, FluidFeature.cas, " ")
        If pos <> 0 Then FluidFeature.cas = Strings.Left(FluidFeature.cas, pos - 1)

        pos = InStr(3, FluidFeature.fullname, " ")
        If pos <> 0 Then FluidFeature.fullname = Strings.Left(FluidFeature.fullname, pos - 1)

        pos = InStr(3, FluidFeature.chemname, " ")
        If pos <> 0 Then FluidFeature.chemname = Strings.Left(FluidFeature.chemname, pos - 1)

        pos = InStr(3, FluidFeature.wmstring, " ")
        If pos <> 0 Then FluidFeature.wmstring = Strings.Left(FluidFeature.wmstring, pos - 1)
        ' Val reads the leading number with "." as decimal separator whatever the culture and
        ' gives 0 when the token does not start with a number, e.g. "44.0" gives 44 and "abc"
        ' gives 0.
        FluidFeature.wm = Val(FluidFeature.wmstring)

        pos = InStr(3, FluidFeature.tnbptstring, " ")
        If pos <> 0 Then FluidFeature.tnbptstring = Strings.Left(FluidFeature.tnbptstring, pos - 1)
        FluidFeature.tnbpt = Val(FluidFeature.tnbptstring)

        pos = InStr(3, FluidFeature.tcstring, " ")
        If pos <> 0 Then FluidFeature.tcstring = Strings.Left(FluidFeature.tcstring, pos - 1)
        FluidFeature.tc = Val(FluidFeature.tcstring)

        pos = InStr(3, FluidFeature.pcstring, " ")
        If pos <> 0 Then FluidFeature.pcstring = Strings.Left(FluidFeature.pcstring, pos - 1)
        FluidFeature.pc = Val(FluidFeature.pcstring)

        pos = InStr(3, FluidFeature.dcstring, " ")
        If pos <> 0 Then FluidFeature.dcstring = Strings.Left(FluidFeature.dcstring, pos - 1)
        FluidFeature.dc = Val(FluidFeature.dcstring)

        pos = InStr(3, FluidFeature.acfstring, " ")
        If pos <> 0 Then FluidFeature.acfstring = Strings.Left(FluidFeature.acfstring, pos - 1)
        FluidFeature.acf = Val(FluidFeature.acfstring)

        ' Describes the fluid as a single component: nc is 1 and each array gets six slots
        ' (indices 0 to 5), with only slot 0 filled, holding fraction 1 and the file name as the
        ' component.
        FluidFeature.nc = 1
        ReDim FluidFeature.X(5)
        FluidFeature.X(0) = 1
        ReDim FluidFeature.comp(5)
        FluidFeature.comp(0) = FileName
        ReDim FluidFeature.WmElements(5)
        FluidFeature.WmElements(0) = 1


        Return FluidFeature

    End Function

    ''' <summary>
    ''' Builds a one-row table with the fluid name from the header and composition 1, matching the
    ''' single component that SetFluidFeature sets up.
    ''' </summary>
    Friend Shared Function CrateTBPerSummaryinFormInput(FluidFeatureLocal As FluidFeatureSTR) As DataTable

        Dim NewRowDT As DataRow
        Dim TBPerSummaryDT As New DataTable


        TBPerSummaryDT.Columns.Add("Component", Type.GetType("System.String"))
        TBPerSummaryDT.Columns.Add("Composition", Type.GetType("System.Double"))

        NewRowDT = TBPerSummaryDT.NewRow()

        NewRowDT("Component") = FluidFeatureLocal.fluid
        NewRowDT("Composition") = 1

        TBPerSummaryDT.Rows.Add(NewRowDT)

        Return TBPerSummaryDT

    End Function

    Private Sub cmdInfo_Click(sender As Object, e As EventArgs) Handles cmdInfo.Click
        ' The form stays disabled while the info dialog is open and is enabled again after
        ' ShowDialog returns or after the missing-file message.
        Me.Enabled = False
        Dim rowDT As DataRow
        Dim NameFluidoFile As String

        rowDT = ListaFluidiDT.Rows.Find(lstPure.SelectedValue)
        NameFluidoFile = rowDT("NameFluidoFile").ToString

        If My.Computer.FileSystem.FileExists(UserApplicationFolder & "\fluids\" & NameFluidoFile) Then
            ' Fills the default instance of FormPureInfo before showing it; nothing here changes
            ' this form's selection or PushOk.
            FormPureInfo.FluidFeature = SetFluidFeature(NameFluidoFile)
            FormPureInfo.ShowDialog()
        Else
            MsgBox("Fluid file does not exist.  Please select another fluid or add this particular fluid to the fluids subdirectory.")
        End If

        Me.Enabled = True
    End Sub

End Class
