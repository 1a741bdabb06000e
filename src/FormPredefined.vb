Imports System.IO

Public Class FormPredefined


    'public varibales to pass to save selection in case of OK
    Friend MixtureFeature As GlobalModule.FluidFeatureSTR
    ''' <summary>
    ''' Filled by SetMixtureFeature through its ByRef argument.
    ''' </summary>
    Friend MixtureComponents() As GlobalModule.FluidFeatureSTR 'stores the components in case the user wants to render the TBP composition for this particular mixture in the input form
    Dim ListMixtureDT As DataTable
    Friend PushOk As Boolean = False


    Friend SelectedFluiIndex As Integer
    ''' <summary>
    ''' Slot 0 is the blend name, slot 1 the user flag, and slot 2 the supplied flag.
    ''' </summary>
    Friend SelectedFluidName(2) As String

    Private Sub FormPredefined_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Loads a list mixtures based on user directory

        Dim dirinfo As FileInfo(), Str, TestStr As String, temp As Integer, fileDTinfo As FileInfo
        Dim FileDT As New DataTable, DataV As New DataView, dr As DataRow, i As Integer = 0
        FileDT.Columns.Add("IdMixture", Type.GetType("System.Int32"))
        FileDT.Columns.Add("NameMixture", Type.GetType("System.String"))
        FileDT.Columns.Add("UserMixture", Type.GetType("System.Boolean"))
        ' The key on IdMixture lets Rows.Find locate the selected row from
        ' lstPredefined.SelectedValue.
        FileDT.PrimaryKey = New DataColumn() {FileDT.Columns("IdMixture")}

        If My.Computer.FileSystem.DirectoryExists(UserApplicationFolder + "\mixtures\") = False Then
            MsgBox("Cannot find the mixture Directory") : Me.Close() : Exit Sub
        Else
            dirinfo = My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder + "\mixtures\").GetFiles()

            For Each fileDTinfo In dirinfo
                TestStr = fileDTinfo.Name
                temp = fileDTinfo.Extension.Length
                ' Every file is listed whatever its extension. OK and Info look for name + ".mix",
                ' so a non-.mix file ends in the "does not exist" message.
                Str = Strings.Left(TestStr, TestStr.Length - temp)
                dr = FileDT.NewRow
                ' Ids keep counting across both folders, so they stay unique even when a name
                ' exists in both. UserMixture tells the two apart.
                dr("IdMixture") = i
                dr("NameMixture") = Str
                dr("UserMixture") = False
                FileDT.Rows.Add(dr)
                i = i + 1
            Next

            'Checks if mixture exists and if not adds a directory
            If My.Computer.FileSystem.DirectoryExists(UserApplicationFolder + "\UserDefinedMixture") = False Then
                My.Computer.FileSystem.CreateDirectory(UserApplicationFolder + "\UserDefinedMixture")
            End If

            dirinfo = My.Computer.FileSystem.GetDirectoryInfo(UserApplicationFolder + "\UserDefinedMixture").GetFiles()
            For Each fileDTinfo In dirinfo
                TestStr = fileDTinfo.Name
                temp = fileDTinfo.Extension.Length
                Str = Strings.Left(TestStr, TestStr.Length - temp)
                dr = FileDT.NewRow
                dr("IdMixture") = i
                dr("NameMixture") = Str
                dr("UserMixture") = True
                FileDT.Rows.Add(dr)
                i = i + 1
            Next

            'sort and add to the list
            DataV = FileDT.DefaultView
            ' Sorting changes only the display order. The ids keep their folder order.
            DataV.Sort = "NameMixture"
            lstPredefined.DataSource = DataV
            lstPredefined.ValueMember = "IdMixture"
            lstPredefined.DisplayMember = "NameMixture"

            'check if there is a current selection fluid name  
            If Not (String.IsNullOrEmpty(SelectedFluidName(0))) Then
                Dim TestExitLoop As Boolean
                For Each dr In FileDT.Rows
                    ' This is a substring match on the first row in folder order, not sorted
                    ' order, so "R404" also matches "R404A". With no match, SelectedFluiIndex
                    ' keeps its previous value.
                    TestExitLoop = dr("NameMixture").ToString.Contains(SelectedFluidName(0))
                    If TestExitLoop = True Then
                        SelectedFluiIndex = dr("IdMixture")
                        Exit For
                    End If
                Next
            End If
            lstPredefined.SelectedValue = SelectedFluiIndex
            ' Lookups in OK and Info use this copy rather than the bound view.
            ListMixtureDT = FileDT.Copy 'we need to pass the list of mixture based on user path
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the list behaves like OK.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click, lstPredefined.DoubleClick
        Dim Str As String
        Dim FileCompletePath As String
        Dim dr As DataRow = ListMixtureDT.Rows.Find(lstPredefined.SelectedValue)
        Str = dr("NameMixture")
        Str = Str + ".mix"
        If CBool(dr.Item("UserMixture")) = False And My.Computer.FileSystem.FileExists(UserApplicationFolder + "\mixtures\" + Str) Then
            FileCompletePath = UserApplicationFolder + "\mixtures\" + Str
            MixtureFeature = SetMixtureFeature(FileCompletePath, Str, MixtureComponents)
            ' The caller should read MixtureFeature and MixtureComponents only when PushOk is
            ' True, because Info also overwrites them.
            PushOk = True
            SelectedFluiIndex = dr("IdMixture")
            SelectedFluidName(0) = dr("NameMixture")
            ' Slot 1 holds UserMixture as "True" or "False". Slot 2 holds the opposite: "True" for
            ' a supplied blend.
            SelectedFluidName(1) = dr("UserMixture")
            SelectedFluidName(2) = "True"
            Me.Close()
        ElseIf CBool(dr.Item("UserMixture")) = True And My.Computer.FileSystem.FileExists(UserApplicationFolder + "\UserDefinedMixture\" + Str) Then
            FileCompletePath = UserApplicationFolder + "\UserDefinedMixture\" + Str
            MixtureFeature = SetMixtureFeature(FileCompletePath, Str, MixtureComponents)

            SelectedFluiIndex = dr("IdMixture")
            SelectedFluidName(0) = dr("NameMixture")
            SelectedFluidName(1) = dr("UserMixture")
            SelectedFluidName(2) = "False"
            PushOk = True
            Me.Close()
        Else
            MsgBox("Mixture file does not exist. Please select another fluid or add this particular fluid to the fluids subdirectory.")
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Builds one row per component in file order. MixtureComponents and WmElements must each hold
    ''' at least nc entries.
    ''' </summary>
    Friend Shared Function CreateTBPerSummaryinFormInput(ByVal MixtureFeatureLocal As GlobalModule.FluidFeatureSTR, _
                                                         ByVal MixtureComponents() As GlobalModule.FluidFeatureSTR) As DataTable
        Dim dummydr As DataRow
        Dim TBPerSummaryLOC As New DataTable
        TBPerSummaryLOC.Columns.Add("Component", Type.GetType("System.String"))
        TBPerSummaryLOC.Columns.Add("Mass Fraction", Type.GetType("System.Double"))
        TBPerSummaryLOC.Columns.Add("Mole Fraction", Type.GetType("System.Double"))

        'In this case we do not have to write a component in SI unit because we already read the mixture definition as an SI unit.
        For i = 0 To MixtureFeatureLocal.nc - 1
            dummydr = TBPerSummaryLOC.NewRow
            dummydr("Component") = MixtureComponents(i).fluid
            dummydr("Mass Fraction") = MixtureFeatureLocal.WmElements(i)
            dummydr("Mole Fraction") = MixtureFeatureLocal.X(i)
            TBPerSummaryLOC.Rows.Add(dummydr)
        Next
        Return TBPerSummaryLOC
    End Function

    Private Sub cmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click
        'Show Mixture Characterization Information in case of the selection of the mixture file
        Me.Enabled = False
        Dim Str As String
        Dim FileCompletePath As String
        Dim dr As DataRow = ListMixtureDT.Rows.Find(lstPredefined.SelectedValue)
        Str = dr("NameMixture")
        Str = Str + ".mix"
        If CBool(dr.Item("UserMixture")) = False And My.Computer.FileSystem.FileExists(UserApplicationFolder + "\mixtures\" + Str) Then
            FileCompletePath = UserApplicationFolder + "\mixtures\" + Str
            MixtureFeature = SetMixtureFeature(FileCompletePath, Str, MixtureComponents)
            FormMixInfo.TBPerSummary = CreateTBPerSummaryinFormInput(MixtureFeature, MixtureComponents).Copy
            FormMixInfo.MixtureFeature = MixtureFeature
            FormMixInfo.ShowDialog()
        ElseIf CBool(dr.Item("UserMixture")) = True And My.Computer.FileSystem.FileExists(UserApplicationFolder + "\UserDefinedMixture\" + Str) Then
            FileCompletePath = UserApplicationFolder + "\UserDefinedMixture\" + Str
            MixtureFeature = SetMixtureFeature(FileCompletePath, Str, MixtureComponents)
            FormMixInfo.TBPerSummary = CreateTBPerSummaryinFormInput(MixtureFeature, MixtureComponents).Copy
            FormMixInfo.MixtureFeature = MixtureFeature
            FormMixInfo.ShowDialog()
        Else
            MsgBox("Mixture file does not exist. Please select another fluid or add this particular fluid to the fluids subdirectory.")
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads a .mix file, sets up the property library for that blend, and returns its features
    ''' with the critical point from the library. MixtureComponentsDummy is resized and filled with
    ''' one entry per component.
    ''' </summary>
    Friend Shared Function SetMixtureFeature(ByVal FileNameCompletePath As String, ByVal FileName As String, ByRef MixtureComponentsDummy() As GlobalModule.FluidFeatureSTR) As GlobalModule.FluidFeatureSTR
        '========================================================================
        ' Subroutine to initialise fluid parameters
        '========================================================================    
        Dim i As Integer, j As Integer, iErr As Integer
        Dim QDummy, PDummy, TSdummy, Tc_dummy As Double, DddPPDummy As Double
        'all the value nessary for Refrop are to be setup for SI unit
        Dim FluidFeatureLocal As New GlobalModule.FluidFeatureSTR()

        ' File layout is fluid, wm, tc, pc, dc, nc, then nc component names, then nc mole
        ' fractions, in that order. File number 1 is fixed and is closed again below.
        FileOpen(1, FileNameCompletePath, OpenMode.Input)
        Input(1, FluidFeatureLocal.fluid)
        Input(1, FluidFeatureLocal.wm)
        Input(1, FluidFeatureLocal.tc)
        Input(1, FluidFeatureLocal.pc)
        Input(1, FluidFeatureLocal.dc)
        Input(1, FluidFeatureLocal.nc)
        FluidFeatureLocal.wmstring = FluidFeatureLocal.wm
        FluidFeatureLocal.tcstring = FluidFeatureLocal.tc
        FluidFeatureLocal.pcstring = FluidFeatureLocal.pc
        FluidFeatureLocal.dcstring = FluidFeatureLocal.dc
        FluidFeatureLocal.fullname = String.Empty
        FluidFeatureLocal.chemname = String.Empty
        FluidFeatureLocal.FileName = FileName
        FluidFeatureLocal.junk = String.Empty
        FluidFeatureLocal.tnbptstring = String.Empty
        FluidFeatureLocal.acfstring = String.Empty
        ' When Internat is set, each value is rewritten with a comma decimal separator and
        ' converted back with CDbl, which parses by the current locale.
        If Internat Then
            'replace in case the locale is not in english (in french for instance)
            FluidFeatureLocal.wmstring = Replace(FluidFeatureLocal.wmstring, ".", ",")
            FluidFeatureLocal.wm = CDbl(FluidFeatureLocal.wmstring)
            FluidFeatureLocal.tcstring = Replace(FluidFeatureLocal.tcstring, ".", ",")
            FluidFeatureLocal.tc = CDbl(FluidFeatureLocal.tcstring)
            FluidFeatureLocal.pcstring = Replace(FluidFeatureLocal.pcstring, ".", ",")
            FluidFeatureLocal.pc = CDbl(FluidFeatureLocal.pcstring)
            FluidFeatureLocal.dcstring = Replace(FluidFeatureLocal.dcstring, ".", ",")
            FluidFeatureLocal.dc = CDbl(FluidFeatureLocal.dcstring)
        End If
        ' A blend holds at most five components. Unused slots get "." as the name and 0 as the
        ' fraction, so later code can always index 0 to 4.
        ReDim FluidFeatureLocal.comp(4)
        ReDim FluidFeatureLocal.X(4)
        For j = 0 To 4
            If j <= FluidFeatureLocal.nc - 1 Then
                Input(1, FluidFeatureLocal.comp(j))
            Else
                FluidFeatureLocal.comp(j) = "."
            End If
        Next j

        For j = 0 To 4
            If j <= FluidFeatureLocal.nc - 1 Then
                Input(1, FluidFeatureLocal.X(j))
            Else
                FluidFeatureLocal.X(j) = 0
            End If
            If Internat Then
                '********************************************
                Dim strH As String
                ' This is applied to every slot, including the zero padding.
                strH = FluidFeatureLocal.X(j)
                strH = Replace(strH, ".", ",")
                FluidFeatureLocal.X(j) = CDbl(strH)
            End If
            '********************************************
        Next j
        FileClose(1)

        Tc_dummy = FluidFeatureLocal.tc
        'the following line is for the mixture R401C whose tc is lower than the average temperature of the dew line in the dome and leads to an error in Refrop: 
        ' WE RESET the default value for thic specific FILE AFTER. IN THE LOADFILE MODULE


        Dim InputSetUPString As String = ""
        ' The array sizes must match the lengths passed to SETUPdll: 10000, 255, 3 and 255
        ' characters. Unused slots stay as null characters.
        Dim InputValueBuff() As Char = New Char(254) {}
        Dim FileNamSTR(254) As Char, RefStateString() As Char = New Char(2) {}
        Dim SETUPString(9999) As Char

        ' Builds the pipe-separated component list. Only nc from 2 to 5 is handled, so any other
        ' nc passes an empty list.
        Select Case FluidFeatureLocal.nc 'the following part of the algorithm sets up the path and the file name
            Case 2
                InputSetUPString = "fluids\" + FluidFeatureLocal.comp(0) + "|fluids\" + FluidFeatureLocal.comp(1) + "|"
            Case 3
                InputSetUPString = "fluids\" + FluidFeatureLocal.comp(0) + "|fluids\" + FluidFeatureLocal.comp(1) + "|fluids\" + FluidFeatureLocal.comp(2) + "|"
            Case 4
                InputSetUPString = "fluids\" + FluidFeatureLocal.comp(0) + "|fluids\" + FluidFeatureLocal.comp(1) + "|fluids\" + FluidFeatureLocal.comp(2) + "|fluids\" + FluidFeatureLocal.comp(3) + "|"
            Case 5
                InputSetUPString = "fluids\" + FluidFeatureLocal.comp(0) + "|fluids\" + FluidFeatureLocal.comp(1) + "|fluids\" + FluidFeatureLocal.comp(2) + "|fluids\" + FluidFeatureLocal.comp(3) + "|fluids\" + FluidFeatureLocal.comp(4) + "|"
        End Select

        ' ConstrainedCopy throws if the component string is longer than the 10000-character
        ' buffer.
        Array.ConstrainedCopy(InputSetUPString.ToCharArray(), 0, SETUPString, 0, InputSetUPString.Length)
        Array.ConstrainedCopy("fluids\hmx.bnc".ToCharArray(), 0, FileNamSTR, 0, "fluids\hmx.bnc".Length)
        Array.ConstrainedCopy("DEF".ToCharArray(), 0, RefStateString, 0, "DEF".Length)
        'call the setupdll as defined in the module statement
        SETUPdll(FluidFeatureLocal.nc, New String(SETUPString), New String(FileNamSTR), New String(RefStateString), iErr, New String(InputValueBuff), 10000, 255, 3, 255)
        ' The reference state is set only for blends, after SETUPdll, so it applies to the blend
        ' just loaded.
        If FluidFeatureLocal.nc > 1 Then
            SETREFdll("DEF", 2, FluidFeatureLocal.X(0), TSdummy, DddPPDummy, PDummy, QDummy, iErr, New String(InputValueBuff), 3, 255)
        End If
        'get satu fort Saturation state (t to p) for saturation conditions
        SATSPLNdll(FluidFeatureLocal.X(0), iErr, New String(InputValueBuff), 255)
        ' This overwrites the tc, pc and dc read from the file with the library's critical point
        ' for composition X. tc was saved in Tc_dummy beforehand so the R401C case below can
        ' restore it.
        CRITPdll(FluidFeatureLocal.X(0), FluidFeatureLocal.tc, FluidFeatureLocal.pc, FluidFeatureLocal.dc, iErr, New String(InputValueBuff), 255)
        'the following line is for the mixture R401C whose tc is lower than the average temperature of the dew line in the dome and leads to an error in Refrop: 
        ' WE RESET the default value for thic specific FILE AFTER. IN THE LOADFILE MODULE
        If FluidFeatureLocal.FileName = "R401C.mix" And FluidFeatureLocal.tc < 384.5 Then FluidFeatureLocal.tc = Tc_dummy

        'Add component features 
        ReDim MixtureComponentsDummy(FluidFeatureLocal.nc - 1)
        For i = 0 To FluidFeatureLocal.nc - 1
            MixtureComponentsDummy(i) = FormPure.SetFluidFeature(FluidFeatureLocal.comp(i))
        Next
        ReDim FluidFeatureLocal.WmElements(FluidFeatureLocal.nc - 1)
        For i = 0 To FluidFeatureLocal.nc - 1
            ' Mass fraction is the mole fraction times the component molar mass over the blend
            ' molar mass. For example, X = 0.5, a component wm of 52 and a blend wm of 72.6 give
            ' 0.5 * 52 / 72.6 ≈ 0.358. It needs the component wm values from the loop above, so
            ' that loop must run first.
            FluidFeatureLocal.WmElements(i) = FluidFeatureLocal.X(i) * MixtureComponentsDummy(i).wm / FluidFeatureLocal.wm
        Next

        Return FluidFeatureLocal
    End Function

End Class
