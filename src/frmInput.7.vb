' Manages part of the input form: choosing a compressor from an XML compressor database, loading
' the fluid tied to that compressor, and checking numeric text boxes when focus leaves them. The
' compressor combo is bound to a sorted view of the TbGeneral table. A selection change passes
' IdCompressor to SetFluidPropertiesFormcompressor, which reads the refrigerant id and code name
' and passes them to SetFluidProperties to fill the fluid labels and composition grid. Each Leave
' handler parses its box, stores the value through UpdateUnitsValue in three rows of DataSetUnit,
' reformats the text, and clears FlagContolsOk on bad input.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region " Properties tab Ambient States "
#End Region

#Region " Year Point state Values  + General Values "

#End Region

    ''' <summary>
    ''' Removes every TbGeneral row whose FileName matches the combo text, asking once per row.
    ''' Answering No on any prompt leaves the sub before the file is written, so rows removed
    ''' earlier in the loop are lost only in memory and the file keeps them.
    ''' </summary>
    Private Sub ButDelMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDelMap.Click
        Dim RefName As String = cboCompMaps.Text
        Dim DeleteConfirm As Integer
        Dim dsEX As System.Data.DataSet = New DataSet

        ' And does not short-circuit, so both tests always run; CInt of an empty SelectedValue
        ' gives 0, which is treated as no selection.
        If Not String.IsNullOrEmpty(RefName) And CInt(cboCompMaps.SelectedValue) <> 0 Then
            dsEX.ReadXml(UserApplicationFolder & "\Comp\CompressorsDataBase.xml")
            Dim dvEX As DataView = dsEX.Tables("TbGeneral").DefaultView
            ' FindRows searches on the sort key, so the view must be sorted by FileName first.
            dvEX.Sort = "FileName"
            Dim fndRows As DataRowView()
            ' fndRows is a fixed array, so removing its rows from the table inside the loop does
            ' not disturb the iteration.
            fndRows = dvEX.FindRows(RefName)

            For Each rowView As DataRowView In fndRows
                DeleteConfirm = MsgBox("Are you sure you want to delete the compressor " & RefName & "?", MsgBoxStyle.YesNo) 'opens up the vb message box
                If DeleteConfirm = MsgBoxResult.Yes Then
                    dsEX.Tables("TbGeneral").Rows.Remove(rowView.Row)
                Else
                    Exit Sub
                End If
            Next

            'update the database
            dsEX.WriteXml(UserApplicationFolder & "\Comp\CompressorsDataBase.xml", System.Data.XmlWriteMode.WriteSchema)
            'repopulate the combo
            cboCompMaps.DataSource = dvEX
            ' Rebinding to the view of the edited table refreshes the list without rereading the
            ' file. As in PopulateCompressorCombo, ValueMember and DisplayMember are set after
            ' DataSource.
            cboCompMaps.ValueMember = "IdCompressor"
            cboCompMaps.DisplayMember = "FileName"

            MsgBox("The compressor has been deleted from the Database.")
        Else
            MsgBox("Select a compressor to be deleted!")
        End If

    End Sub

    ''' <summary>
    ''' Loads the compressor database and binds the combo to its TbGeneral rows, sorted by FileName.
    ''' If the file is missing it only shows a message and leaves the combo unchanged.
    ''' </summary>
    Private Sub PopulateCompressorCombo()
        Dim dsEX As System.Data.DataSet = New DataSet
        Dim dvEX As DataView

        If Not My.Computer.FileSystem.FileExists(UserApplicationFolder & "\Comp\CompressorsDataBase.xml") Then
            MsgBox("Cannot find the Compressor DB file!")
            Exit Sub
        End If
        'load the compDB
        dsEX.ReadXml(UserApplicationFolder & "\Comp\CompressorsDataBase.xml")
        'sort the rows by file name
        dvEX = dsEX.Tables("TbGeneral").DefaultView
        ' The combo shows rows in this sort order. ButDelMap_Click relies on the same FileName key
        ' for its search.
        dvEX.Sort = "FileName"
        'add rows to combo 
        cboCompMaps.DataSource = dvEX
        ' SelectedValue comes from IdCompressor. cboCompMaps_SelectedIndexChanged acts only when
        ' that value is an Int64, so this column's type from the XML schema decides whether
        ' selection has any effect.
        cboCompMaps.ValueMember = "IdCompressor"
        cboCompMaps.DisplayMember = "FileName"
    End Sub

    ''' <summary>
    ''' While a DataSource is being bound and before ValueMember is set, WinForms can raise this
    ''' event with SelectedValue holding a DataRowView. The type check skips those calls and reacts
    ''' only to a real Int64 id.
    ''' </summary>
    Private Sub cboCompMaps_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCompMaps.SelectedIndexChanged
        If TypeOf cboCompMaps.SelectedValue Is Int64 Then
            IndexCompressor = Convert.ToInt64(cboCompMaps.SelectedValue)  '#2015_02_16#
            SetFluidPropertiesFormcompressor(IndexCompressor)
        End If
    End Sub

    ''' <summary>
    ''' Finds the compressor row with the given IdCompressor and loads its refrigerant. It filters a
    ''' copy of the table so the combo's own view keeps all its rows.
    ''' </summary>
    Friend Sub SetFluidPropertiesFormcompressor(Index As Long)
        Dim dv As DataView
        dv = CType(Me.cboCompMaps.DataSource, DataView) 'Copy the combo source
        ' Setting RowFilter on the combo's bound view would shrink the list the user sees, so the
        ' filter is applied to a copied table.
        dv = dv.Table.Copy.DefaultView
        dv.RowFilter = "IdCompressor = " & Index
        ' Item(0) requires at least one row with this id; an unknown Index throws here.
        Dim idRef As Integer = dv.Item(0)("IdRefrigerant")
        Dim nameF As String = dv.Item(0)("NameFluidoCode").ToString
        SetFluidProperties(idRef, nameF)
    End Sub

    ''' <summary>
    ''' Looks up the refrigerant by code name, or by IndexFluid if that fails. It then loads pure
    ''' fluid or mixture data according to FluidType and fills the shared selection fields, the name
    ''' labels and the composition grid.
    ''' </summary>
    Private Sub SetFluidProperties(ByVal IndexFluid As Integer, ByVal NameFluidoCode As String)
        Dim IsREfpropAvailable As Boolean
        Dim dRtmp As DataTable
        Dim DvRef As DataView  'refrigerant data view
        Dim RowRefrigerant As DataRow
        Dim FluidFileName As String
        Dim FilePathMixture As String
        Dim FF As GlobalModule.FluidFeatureSTR
        Dim FluidFeatureMixture() As GlobalModule.FluidFeatureSTR = Nothing
        Dim MixturePropSummary As GlobalModule.FluidFeatureSTR
        dRtmp = FormCompressorData.LoadRefrigerants(IsREfpropAvailable)
        ' Nothing when the fluids or mixtures folder is missing (its message has been shown).
        If dRtmp Is Nothing Then Exit Sub
        DvRef = dRtmp.DefaultView
        ' Single quotes are doubled so a code name that contains a quote still forms a valid
        ' RowFilter string literal.
        DvRef.RowFilter = "NameFluidoCode = '" & Replace(NameFluidoCode, "'", "''") & "'"
        Try
            ' With no match the view is empty and Item(0) throws. The catch then looks the row up
            ' by primary key, which needs a primary key on dRtmp; a key that is not found gives
            ' Nothing, and the next statement fails.
            RowRefrigerant = DvRef.Item(0).Row
        Catch ex As Exception
            RowRefrigerant = dRtmp.Rows.Find(IndexFluid)
        End Try

        SelectedFluiIndex = RowRefrigerant.Item("IndexFluidType")
        TypeRefrigerant = RowRefrigerant.Item("FluidType")
        FluidFileName = RowRefrigerant.Item("NameFluidoFile").ToString
        ' FluidType 0 is a pure fluid read from its own file. For a pure fluid,
        ' SelectedFluidName(2) keeps the file name, while the mixture branches store a
        ' "True"/"False" flag there.
        If CInt(RowRefrigerant.Item("FluidType")) = 0 Then
            FF = FormPure.SetFluidFeature(FluidFileName)
            PureFluidFeatureLocalIstance.SetProperties(FF)
            SelectedFluidName(0) = RowRefrigerant.Item("NameFluidoCode")
            SelectedFluidName(1) = RowRefrigerant.Item("NameFluidoUser")
            SelectedFluidName(2) = RowRefrigerant.Item("NameFluidoFile")
            REfNameLBL.Text = FF.fluid
            lblRefNameOutTab.Text = FF.fluid
            SelectedFluiIndex = SelectedFluiIndex
            SelectedFluidName = SelectedFluidName
            ' The grid is given a copy of the summary table, so later edits to the grid do not
            ' touch the table FormPure built.
            GridComposition.DataSource = FormPure.CrateTBPerSummaryinFormInput(FF).Copy
        ElseIf CInt(RowRefrigerant.Item("FluidType")) = 1 Then
            FilePathMixture = ApplicationFolder & "\mixtures\" & FluidFileName
            MixturePropSummary = FormPredefined.SetMixtureFeature(FilePathMixture, FluidFileName, FluidFeatureMixture)
            MixtureFeatureLocalIstance.SetProperties(RowRefrigerant.Item("FluidType"), FluidFeatureMixture, MixturePropSummary)
            SelectedFluidName(0) = RowRefrigerant.Item("NameFluidoCode")
            SelectedFluidName(1) = RowRefrigerant.Item("NameFluidoUser")
            ' "True" here and "False" in the type 2 branch mark a mixture from the application
            ' folder versus one from the user folder. TypeRefrigerant is set to 1 for both kinds
            ' of mixture.
            SelectedFluidName(2) = "True"
            TypeRefrigerant = 1
            REfNameLBL.Text = MixturePropSummary.fluid
            lblRefNameOutTab.Text = MixturePropSummary.fluid
            SelectedFluiIndex = SelectedFluiIndex
            SelectedFluidName = SelectedFluidName
            GridComposition.DataSource = FormPredefined.CreateTBPerSummaryinFormInput(MixturePropSummary, FluidFeatureMixture).Copy
        ElseIf CInt(RowRefrigerant.Item("FluidType")) = 2 Then
            FilePathMixture = UserApplicationFolder & "\UserDefinedMixture\" & FluidFileName
            MixturePropSummary = FormPredefined.SetMixtureFeature(FilePathMixture, FluidFileName, FluidFeatureMixture)
            MixtureFeatureLocalIstance.SetProperties(RowRefrigerant.Item("FluidType"), FluidFeatureMixture, MixturePropSummary)
            SelectedFluidName(0) = RowRefrigerant.Item("NameFluidoCode")
            SelectedFluidName(1) = RowRefrigerant.Item("NameFluidoUser")
            SelectedFluidName(2) = "False"
            TypeRefrigerant = 1
            REfNameLBL.Text = MixturePropSummary.fluid
            lblRefNameOutTab.Text = MixturePropSummary.fluid
            SelectedFluiIndex = SelectedFluiIndex
            SelectedFluidName = SelectedFluidName
            GridComposition.DataSource = FormPredefined.CreateTBPerSummaryinFormInput(MixturePropSummary, FluidFeatureMixture).Copy
        End If
        ' These run for every FluidType, including values other than 0–2, for which the fluid
        ' fields above are left as they were.
        SetCritT_PUnit()
        SetGridCompositionHeigh()
    End Sub

    ''' <summary>
    ''' Returns False only when CompCoeff.dat exists and its third line parses to 2. A missing file
    ''' or any other number gives True. A file with fewer than three lines, or non-numeric text on
    ''' that line, throws.
    ''' </summary>
    Private Function flagLastReferenceEffFunc() As Boolean
        If File.Exists(UserApplicationFolder & "\CompCoeff.dat") Then
            Dim loadMapCoeff() As String = File.ReadAllLines(UserApplicationFolder & "\CompCoeff.dat")
            If CInt(loadMapCoeff(2)) = 2 Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The two cooling-capacity options make the user enter exactly one of txtCoolCap1 and
    ''' txtCoolCap2: choosing one option moves focus to its box and clears the other box.
    ''' </summary>
    Private Sub optCoolingCapacity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCoolingCapacity.CheckedChanged
        If optCoolingCapacity.Checked Then
            ' Focus raises txtCoolCap1_Enter, which sets the already-checked option again without
            ' a new CheckedChanged and clears txtCoolCap2 a second time.
            txtCoolCap1.Focus()
            txtCoolCap2.Text = String.Empty
        End If
    End Sub

    Private Sub optCapacityMultiplier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCapacityMultiplier.CheckedChanged
        If optCapacityMultiplier.Checked Then
            txtCoolCap2.Focus()
            txtCoolCap1.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Clicking into a box selects its option directly, so the option buttons and the boxes stay in
    ''' step whichever one the user touches first.
    ''' </summary>
    Private Sub txtCoolCap1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap1.Enter
        optCoolingCapacity.Checked = True
        txtCoolCap2.Text = String.Empty
    End Sub

    Private Sub txtCoolCap2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoolCap2.Enter
        optCapacityMultiplier.Checked = True
        txtCoolCap1.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Stores one input value in the table named by TypeControl, in the column named NameControl.
    ''' Row 0 holds the value in SI units, row 1 the second form and row 2 the form for display in
    ''' the other system. UnitNumberTmp selects what unit Value is in: 0 and 1 are metric, 2 is the
    ''' other system.
    ''' </summary>
    Private Sub UpdateUnitsValue(ByVal NameControl As String, ByVal TypeControl As String, ByVal Value As Double, Optional ByVal IndexUnitInput As Integer = -1)
        Dim UnitNumberTmp As Integer, ValueSI As Double, ValueEng As Double, ValueForDisp As Double

        ' -1 means "use the form's current unit"; a caller can pass an explicit unit index
        ' instead.
        If IndexUnitInput = -1 Then 'Normal Case
            UnitNumberTmp = BordConditions.UnitInteger
        Else   'Called from "Set PPT Values"
            UnitNumberTmp = IndexUnitInput
        End If

        ' A unit index outside 0–2 leaves all three values at 0, and zeros are written to the
        ' table.
        Select Case TypeControl
            Case "DTemperature"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.DTKtoDTE(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.DTKtoDTE(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.DTEtoDTK(Value))
                    ValueEng = (ConvertUnit.DTEtoDTK(Value))
                    ValueForDisp = Value
                End If
            ' Temperature is the only type where units 0 and 1 differ. Unit 0 reads Value as
            ' kelvin and unit 1 as Celsius. For example, 25 typed with unit 1 stores TCtoTK(25) in
            ' row 0, 25 in row 1 and TCtoTE(25) in row 2.
            Case "Temperature"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = (ConvertUnit.TKtoTC(Value))
                    ValueForDisp = (ConvertUnit.TKtoTE(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = (ConvertUnit.TCtoTK(Value))
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.TCtoTE(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.TEtoTK(Value))
                    ValueEng = (ConvertUnit.TEtoTC(Value))
                    ValueForDisp = Value
                End If
            ' For every type below except Temperature, units 0 and 1 are treated the same: rows 0
            ' and 1 get the same SI value, and row 2 gets the value converted to the other system.
            Case "Pressure"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.KPAtoPSI(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.KPAtoPSI(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.PSItokPa(Value))
                    ValueEng = (ConvertUnit.PSItokPa(Value))
                    ValueForDisp = Value
                End If
            Case "Length"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.LmtoLft(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.LmtoLft(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.LfttoLm(Value))
                    ValueEng = (ConvertUnit.LfttoLm(Value))
                    ValueForDisp = Value
                End If
            Case "Length_1"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.LmtoLin(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.LmtoLin(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.LintoLm(Value))
                    ValueEng = (ConvertUnit.LintoLm(Value))
                    ValueForDisp = Value
                End If
            Case "Area"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.Lm2toLft2(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.Lm2toLft2(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.Lf2ttoLm2(Value))
                    ValueEng = (ConvertUnit.Lf2ttoLm2(Value))
                    ValueForDisp = Value
                End If
            Case "UA"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.KASItoKAE(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.KASItoKAE(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.KAEtoKASI(Value))
                    ValueEng = (ConvertUnit.KAEtoKASI(Value))
                    ValueForDisp = Value
                End If
            Case "MassFlux"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.MassFluxSItoMassFluxE(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.MassFluxSItoMassFluxE(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.MassFluxEtoMassFluxSI(Value))
                    ValueEng = (ConvertUnit.MassFluxEtoMassFluxSI(Value))
                    ValueForDisp = Value
                End If
            Case "Power"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.kWtokBtu_h(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.kWtokBtu_h(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.kBtu_htokW(Value))
                    ValueEng = (ConvertUnit.kBtu_htokW(Value))
                    ValueForDisp = Value
                End If
            Case "ThResistance"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.ThResistance_SI_to_s_E(Value))
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = (ConvertUnit.ThResistance_SI_to_s_E(Value))
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = (ConvertUnit.ThResistance_E_to_s_SI(Value))
                    ValueEng = (ConvertUnit.ThResistance_E_to_s_SI(Value))
                    ValueForDisp = Value
                End If
            ' The friction parameter has no unit, so all three rows get the typed value in every
            ' unit system.
            Case "FrictionParameter"
                If UnitNumberTmp = 0 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = Value
                ElseIf UnitNumberTmp = 1 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = Value
                ElseIf UnitNumberTmp = 2 Then
                    ValueSI = Value
                    ValueEng = Value
                    ValueForDisp = Value
                End If
        End Select
        ' Each row must already exist and each table must have a column with the control's name; a
        ' TypeControl not listed above also ends up here with zeros.
        DataSetUnit.Tables(TypeControl).Rows(0)(NameControl) = ValueSI
        DataSetUnit.Tables(TypeControl).Rows(1)(NameControl) = ValueEng
        DataSetUnit.Tables(TypeControl).Rows(2)(NameControl) = ValueForDisp
    End Sub

    ''' <summary>
    ''' Accepts an efficiency only in the range above 0 up to 1; 0 itself is rejected by the test
    ''' below. A rejected value is still reformatted into the box before focus returns.
    ''' </summary>
    Private Sub txtMiscEff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiscEff.Leave
        Dim myConv As Double

        Try
            ' CType from a String throws InvalidCastException on non-numeric text, which is the
            ' only exception caught here.
            myConv = CType(txtMiscEff.Text, Double)
            txtMiscEff.Text = String.Format(Me.FormatEfficiencyStrings, myConv)

            ' The first bad leave on tab 1 shows the message and clears FlagLetTabPageChange. The
            ' next leaves only refocus, without a second message, and set the flag again once the
            ' value is in range.
            If (myConv <= 0 Or myConv > 1) And Me.tabMain.SelectedIndex = 1 And FlagLetTabPageChange = True Then
                MsgBox("The liquid line/suction line heat exchanger effectiveness must be between 0 and 1 inclusive.")
                Me.txtMiscEff.Focus()
                FlagLetTabPageChange = False
                FlagContolsOk = False
            ElseIf FlagLetTabPageChange = False Then
                FlagLetTabPageChange = myConv > 0 And myConv <= 1
                If Not FlagLetTabPageChange Then FlagContolsOk = False
                Me.txtMiscEff.Focus()
            ElseIf myConv <= 0 Or myConv > 1 Then
                Me.tabMain.SelectedIndex = 1
                Me.txtMiscEff.Focus()
                FlagContolsOk = False
            End If

        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.txtMiscEff.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks the intermediate pressure. The value goes into DataSetUnit before the range check, so
    ''' a value of zero or below is already stored when focus is sent back.
    ''' </summary>
    Private Sub TextIntermediatePressure_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextIntermediatePressure.Leave
        Dim myConv As Double

        Try
            myConv = CType(TextIntermediatePressure.Text, Double)
            UpdateUnitsValue(TextIntermediatePressure.Name, "Pressure", myConv)
            TextIntermediatePressure.Text = String.Format(Me.FormatPDisp, myConv)

            ' The range check uses the typed value, not the SI value in row 0. The message appears
            ' only when tab 1 is showing; from any other tab, the second branch switches to tab 1
            ' silently.
            If myConv <= 0 And Me.tabMain.SelectedIndex = 1 Then
                MsgBox("Intermediate pressure must be greater than 0")
                Me.TextIntermediatePressure.Focus()
                FlagContolsOk = False
            ElseIf myConv <= 0 Then
                Me.tabMain.SelectedIndex = 1
                Me.TextIntermediatePressure.Focus()
                FlagContolsOk = False
            End If

        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.TextIntermediatePressure.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as TextIntermediatePressure_Leave, for the high-stage intermediate pressure box.
    ''' </summary>
    Private Sub TextEconomizer1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextIntermediatePressureHighStage.Leave
        Dim myConv As Double

        Try
            myConv = CType(TextIntermediatePressureHighStage.Text, Double)
            UpdateUnitsValue(TextIntermediatePressureHighStage.Name, "Pressure", myConv)
            TextIntermediatePressureHighStage.Text = String.Format(Me.FormatPDisp, myConv)

            If myConv <= 0 And Me.tabMain.SelectedIndex = 1 Then
                MsgBox("Intermediate pressure for high-pressure stage must be greater than 0")
                Me.TextIntermediatePressureHighStage.Focus()
                FlagContolsOk = False
            ElseIf myConv <= 0 Then
                Me.tabMain.SelectedIndex = 1
                Me.TextIntermediatePressureHighStage.Focus()
                FlagContolsOk = False
            End If

        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.TextIntermediatePressureHighStage.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the other intermediate-pressure boxes, but this one runs on Validating rather
    ''' than Leave. The CancelEventArgs is never set, so validation itself is never cancelled.
    ''' </summary>
    Private Sub TextEconomizer2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextIntermediatePressureLowStage.Validating
        Dim myConv As Double

        Try
            myConv = CType(TextIntermediatePressureLowStage.Text, Double)
            UpdateUnitsValue(TextIntermediatePressureLowStage.Name, "Pressure", myConv)
            TextIntermediatePressureLowStage.Text = String.Format(Me.FormatPDisp, myConv)

            If myConv <= 0 And Me.tabMain.SelectedIndex = 1 Then
                MsgBox("Intermediate pressure for low-pressure stage must be greater than 0")
                Me.TextIntermediatePressureLowStage.Focus()
                FlagContolsOk = False
            ElseIf myConv <= 0 Then
                Me.tabMain.SelectedIndex = 1
                Me.TextIntermediatePressureLowStage.Focus()
                FlagContolsOk = False
            End If

        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.TextIntermediatePressureLowStage.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks the condenser inlet temperature against absolute zero in whatever unit was typed. The
    ''' SI value that UpdateUnitsValue writes to row 0 is tested rather than the typed number.
    ''' </summary>
    Private Sub txtCondHTFinRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondHTFinRef.Leave
        Dim myConv As Double
        Dim TZero As Double
        Dim UnitZeroTemp As String = Nothing
        Try
            myConv = CType(txtCondHTFinRef.Text, Double)

            UpdateUnitsValue(txtCondHTFinRef.Name, "Temperature", myConv)
            txtCondHTFinRef.Text = String.Format(Me.FormatTDisp, myConv)

            ' Row 0 is read back after conversion, so a typed -300 with unit 1 is rejected because
            ' its SI value is at or below zero, while a typed -10 passes.
            If CDbl(DataSetUnit.Tables("Temperature").Rows(0).Item(txtCondHTFinRef.Name)) <= 0 And Me.tabMain.SelectedIndex = 2 Then
                ' The limit and its unit label come from CalculateTheAbsoluteZeroTemp for the
                ' current unit, so the message matches the unit the user is working in.
                TZero = CalculateTheAbsoluteZeroTemp(BordConditions.Unit, UnitZeroTemp)
                MsgBox("The condenser HFT inlet temperature must be greater than " & TZero & " " & UnitZeroTemp)
                Me.txtCondHTFinRef.Focus()
                FlagContolsOk = False
            ElseIf CDbl(DataSetUnit.Tables("Temperature").Rows(0).Item(txtCondHTFinRef.Name)) <= 0 Then
                Me.tabMain.SelectedIndex = 2
                Me.txtCondHTFinRef.Focus()
                FlagContolsOk = False
            End If
        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.txtCondHTFinRef.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' Same check as txtCondHTFinRef_Leave, applied to the condenser outlet temperature box.
    ''' </summary>
    Private Sub txtCondHTFoutRef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondHTFoutRef.Leave
        Dim myConv As Double
        Dim TZero As Double
        Dim UnitZeroTemp As String = Nothing

        Try
            myConv = CType(txtCondHTFoutRef.Text, Double)

            UpdateUnitsValue(txtCondHTFoutRef.Name, "Temperature", myConv)
            txtCondHTFoutRef.Text = String.Format(Me.FormatTDisp, myConv)

            ' As for the inlet box, the converted value in row 0 of the Temperature table decides
            ' validity, not the typed number.
            If CDbl(DataSetUnit.Tables("Temperature").Rows(0).Item(txtCondHTFoutRef.Name)) <= 0 And Me.tabMain.SelectedIndex = 2 Then
                TZero = CalculateTheAbsoluteZeroTemp(BordConditions.Unit, UnitZeroTemp)
                MsgBox("The condenser HFT outlet temperature must be greater than " & TZero & " " & UnitZeroTemp)
                Me.txtCondHTFoutRef.Focus()
                FlagContolsOk = False
            ElseIf CDbl(DataSetUnit.Tables("Temperature").Rows(0).Item(txtCondHTFoutRef.Name)) <= 0 Then
                Me.tabMain.SelectedIndex = 2
                Me.txtCondHTFoutRef.Focus()
                FlagContolsOk = False
            End If
        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.txtCondHTFoutRef.Focus()
            FlagContolsOk = False
        End Try
    End Sub

    ''' <summary>
    ''' One box holds either the condenser UA or the LMTD, depending on optUA. The value is stored
    ''' under the same column name in the UA table or the DTemperature table and formatted to match.
    ''' </summary>
    Private Sub txtCondUARef_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondUARef.Leave
        Dim myConv As Double
        Dim MsgUA As String
        Try
            myConv = CType(txtCondUARef.Text, Double)
            If optUA.Checked Then
                UpdateUnitsValue(txtCondUARef.Name, "UA", myConv)
                txtCondUARef.Text = String.Format(Me.FormatUADisp, myConv)
                MsgUA = "The condenser UA value must be greater than zero."
            Else
                ' LMTD is a temperature difference, so it goes through the DTemperature
                ' conversions, and temperature formatting is used for the display.
                UpdateUnitsValue(txtCondUARef.Name, "DTemperature", myConv)
                txtCondUARef.Text = String.Format(Me.FormatTDisp, myConv)
                MsgUA = "The condenser LMTD value must be greater than zero"
            End If

            ' Both quantities must be greater than zero. The test uses the typed value, and the
            ' message chosen above names the quantity that applies.
            If myConv <= 0 And Me.tabMain.SelectedIndex = 2 Then
                MsgBox(MsgUA)
                Me.txtCondUARef.Focus()
                FlagContolsOk = False
            ElseIf myConv <= 0 Then
                Me.tabMain.SelectedIndex = 2
                Me.txtCondUARef.Focus()
                FlagContolsOk = False
            End If
        Catch ex As System.InvalidCastException
            MsgBox("Please insert a numerical value")
            Me.txtCondUARef.Focus()
            FlagContolsOk = False
        End Try
    End Sub

End Class
