' Edits the composition of a fluid blend in a grid where the user types either mass or mole
' fractions, and the other column is recalculated. The combo box picks which of grid columns 1 and
' 2 is editable; each finished edit recomputes the blend molecular weight, the converted fractions
' and the displayed sum. OK and Store both check the sum, then RefreshData copies the grid back
' into MixtureFeature and passes the composition to the Refrop9 routines. Store also writes a .mix
' text file. PushOk and FlagStored record how the form was closed.
Imports System.IO

Public Class FormMixComp

    Friend MixtureFeature As FluidFeatureSTR 'The feature of the blend
    ''' <summary>
    ''' Indexed in the same order as the grid rows; each wm is the component molecular weight used
    ''' to convert between mass and mole fractions.
    ''' </summary>
    Friend MixtureComponents() As FluidFeatureSTR 'The features of the components
    ''' <summary>
    ''' Load binds a copy of this table, so grid edits change only the copy, which RefreshData later
    ''' reads through the DataSource.
    ''' </summary>
    Friend TBPerSummary As DataTable
    ''' <summary>
    ''' Each holds 1 or 2: the grid column the user may type in, and the column computed from it.
    ''' </summary>
    Private ColumnEnabled, ColumnNotEnabled As Integer
    ''' <summary>
    ''' Blocks recalculation in CellEndEdit until the combo handler has run once and set
    ''' ColumnEnabled.
    ''' </summary>
    Private FirstPassage As Boolean
    Private MixName As String = String.Empty
    Friend MixFileName As String = String.Empty
    Friend PushOk As Boolean = False
    Friend FlagStored As Boolean 'set to true when the user store data to file

    Private Sub FormMixComp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FirstPassage = True
        Me.GridComposition.DataSource = Me.TBPerSummary.Copy 'Add the data to the grid
        ' One extra row leaves room for the header. For example, 3 rows with a 22 px template give
        ' 22 * 4 + 1 = 89 px.
        Me.GridComposition.Height = Me.GridComposition.RowTemplate.Height * (Me.GridComposition.Rows.Count + 1) + 1 'resize the cell 
        Me.comboFraction.SelectedIndex = 0 'mass fraction as default;
        ' Called directly so the column roles and colours are set before the user edits anything.
        ' This call also clears FirstPassage.
        comboFraction_SelectedIndexChanged(Nothing, Nothing)
        For count As Integer = 0 To (Me.GridComposition.Columns.Count - 1) 'disable all sorting options
            Me.GridComposition.Columns(count).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Column 0 holds the component names. Matching selection colours to the background hide
        ' the selection in it.
        Me.GridComposition.Columns(0).DefaultCellStyle.BackColor = SystemColors.ControlLight
        Me.GridComposition.Columns(0).DefaultCellStyle.SelectionBackColor = SystemColors.ControlLight
        Me.GridComposition.Columns(0).DefaultCellStyle.SelectionForeColor = SystemColors.ControlLight
        ' Joins the component names with "/", so three components A, B and C give "A/B/C".
        For index As Integer = 0 To MixtureFeature.nc - 1 'Set a mixture Name
            MixName += (MixtureComponents(index).fluid)
            If index <> MixtureFeature.nc - 1 Then MixName += "/"
        Next
        Me.TextAddress.Text = MixName
        ' Overwrites the sum that the combo handler has just shown with 1.
        Me.TextSum.Text = CStr(Math.Round(1.0, 3))

    End Sub

    ''' <summary>
    ''' Cancels editing in column 0 and in the computed column, and strips that cell's borders so it
    ''' doesn't look active. The check reads CurrentCell, while the border change uses the event's
    ''' row and column.
    ''' </summary>
    Private Sub GridComposition_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridComposition.CellBeginEdit
        'this code disable the wrong cells and change the border style
        If ((Me.GridComposition.CurrentCell.ColumnIndex = 0) Or (Me.GridComposition.CurrentCell.ColumnIndex = ColumnNotEnabled)) Then
            e.Cancel = True
            Me.GridComposition.CurrentCell.Selected = False
            Dim blankBorders As New DataGridViewAdvancedBorderStyle
            blankBorders.All = DataGridViewAdvancedCellBorderStyle.None
            Me.GridComposition.Rows(e.RowIndex).Cells(e.ColumnIndex).AdjustCellBorderStyle( _
                blankBorders, blankBorders, _
                False, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 makes mass fractions (column 1) editable and index 1 makes mole fractions (column 2)
    ''' editable. The sum shown is then recomputed from the newly editable column.
    ''' </summary>
    Private Sub comboFraction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboFraction.SelectedIndexChanged

        If Me.comboFraction.SelectedIndex = 0 Then 'Mass fraction column
            ColumnNotEnabled = 2
            ColumnEnabled = 1
        Else
            ColumnNotEnabled = 1
            ColumnEnabled = 2
        End If
        Dim sumItems As Double = 0
        For index As Integer = 0 To Me.GridComposition.RowCount - 1
            sumItems += CDbl(Me.GridComposition.Item(ColumnEnabled, index).Value) 'Sum mass/mole fraction
        Next
        Me.TextSum.Text = (Math.Round(sumItems, 3).ToString())
        'Modify the cell style
        Me.GridComposition.Columns(ColumnEnabled).DefaultCellStyle.BackColor = SystemColors.Window
        Me.GridComposition.Columns(ColumnEnabled).DefaultCellStyle.SelectionBackColor = SystemColors.ControlText
        Me.GridComposition.Columns(ColumnEnabled).DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
        Me.GridComposition.Columns(ColumnNotEnabled).DefaultCellStyle.BackColor = SystemColors.ControlLight
        Me.GridComposition.Columns(ColumnNotEnabled).DefaultCellStyle.SelectionBackColor = SystemColors.ControlLight
        Me.GridComposition.Columns(ColumnNotEnabled).DefaultCellStyle.SelectionForeColor = SystemColors.ControlLight
        If Not IsNothing(Me.GridComposition.CurrentCell) Then Me.GridComposition.CurrentCell.Selected = False
        FirstPassage = False

    End Sub

    ''' <summary>
    ''' After any edit, recomputes the blend molecular weight from the editable column and refills
    ''' the other column. With wm 32 and 52 and mass fractions 0.5/0.5: x = 0.5/32 + 0.5/52 =
    ''' 0.02524, so wm = 1/x = 39.62, and the mole fractions become 0.5/32*39.62 = 0.619 and
    ''' 0.5/52*39.62 = 0.381.
    ''' </summary>
    Private Sub GridComposition_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridComposition.CellEndEdit
        If Not FirstPassage Then 'Call the routine that recalculate mass/mole fractions and the molecular weight and updates the sum
            Dim sum, x As Double
            sum = 0
            x = 0
            Me.GridComposition.RefreshEdit()
            For i As Integer = 0 To MixtureFeature.nc - 1 'Calculate the molar weight and mole/mass fraction sum
                ' In mole mode the weight is a plain weighted sum. Mole fractions 0.5/0.5 give
                ' 0.5*32 + 0.5*52 = 42, so the mass fraction of the first component is 0.5*32/42 =
                ' 0.381.
                If ColumnEnabled = 2 Then
                    x += (CDbl(Me.GridComposition.Item(ColumnEnabled, i).Value) * MixtureComponents(i).wm) 'wm always contains the molecular weigth at the beginning
                    sum += (CDbl(Me.GridComposition.Item(ColumnEnabled, i).Value))
                Else
                    x += (CDbl(Me.GridComposition.Item(ColumnEnabled, i).Value) / MixtureComponents(i).wm)
                    sum += (CDbl(Me.GridComposition.Item(ColumnEnabled, i).Value))
                End If
            Next
            ' In mass mode the loop summed fraction/wm, so the blend weight is the reciprocal.
            If ColumnEnabled = 1 Then x = 1 / x
            MixtureFeature.wm = x
            Me.TextSum.Text = (Math.Round(sum, 3).ToString())
            For i As Integer = 0 To MixtureFeature.nc - 1 'Update the table
                If ColumnEnabled = 2 Then
                    Me.GridComposition.Item(ColumnNotEnabled, i).Value = CDbl(Me.GridComposition.Item(ColumnEnabled, i).Value) * MixtureComponents(i).wm / MixtureFeature.wm
                Else
                    Me.GridComposition.Item(ColumnNotEnabled, i).Value = (CDbl(Me.GridComposition.Item(ColumnEnabled, i).Value) / MixtureComponents(i).wm * MixtureFeature.wm)
                End If
            Next
        End If
    End Sub

    Private Sub GridComposition_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridComposition.Leave
        'Remove the selection from the cell
        Me.GridComposition.CurrentCell.Selected = False
    End Sub

    ''' <summary>
    ''' Raised when a typed value can't be stored in the numeric cell. Only a message is shown.
    ''' </summary>
    Private Sub GridComposition_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GridComposition.DataError
        MsgBox("A numerical value must be inserted")
    End Sub

    ''' <summary>
    ''' Validates, refreshes the data, then writes the .mix file. The form closes after a successful
    ''' save and stays open if the dialog is cancelled.
    ''' </summary>
    Private Sub cmdStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStore.Click

        If Not SumControlOk() Then Exit Sub

        Dim s() As String 'Used for internationalization

        If Not My.Computer.FileSystem.DirectoryExists(GlobalModule.UserApplicationFolder + "\UserDefinedMixture") Then
            My.Computer.FileSystem.CreateDirectory(GlobalModule.UserApplicationFolder + "\UserDefinedMixture")
        End If
        ' From here on, any runtime error jumps to err1. A successful save also reaches err1, with
        ' Err.Number 0, and so closes the form.
        On Error GoTo err1
        SaveFileDialog1.InitialDirectory = GlobalModule.UserApplicationFolder + "\UserDefinedMixture"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.DefaultExt = ".mix"
        SaveFileDialog1.Filter = "(*.mix)|*.mix"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            PushOk = True
            RefreshData()
            'Refresh the real mixture file name
            MixFileName = IO.Path.GetFileName(SaveFileDialog1.FileName)
            ' Drops the extension, so "blendA.mix" gives "blendA". The file name also becomes the
            ' stored mixture name.
            MixName = Microsoft.VisualBasic.Left(MixFileName, InStrRev(MixFileName, ".") - 1)
            FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
            'Print the mixture commercial name
            MixtureFeature.fluid = MixName
            PrintLine(1, MixName)
            ' File layout: name; wm, tc, pc and dc on one line; nc; nc component lines; nc
            ' mole-fraction lines; a final 0.
            PrintLine(1, MixtureFeature.wm, MixtureFeature.tc, MixtureFeature.pc, MixtureFeature.dc)
            PrintLine(1, MixtureFeature.nc)
            For index As Integer = 0 To MixtureFeature.nc - 1 'Print the components
                PrintLine(1, MixtureFeature.comp(index))
            Next
            For index As Integer = 0 To MixtureFeature.nc - 1 'Print the mole fraction
                PrintLine(1, MixtureFeature.X(index))
            Next
            PrintLine(1, 0)
            FileClose(1)
            If GlobalModule.Internat Then 'Italian notation
                s = File.ReadAllLines(SaveFileDialog1.FileName)
                s(1) = Replace(s(1), ",", ".")
                Dim index As Integer = 3 + MixtureFeature.nc
                For i As Integer = index To index + MixtureFeature.nc - 1
                    s(i) = Replace(s(i), ",", ".")
                Next
                File.WriteAllLines(SaveFileDialog1.FileName, s)
            End If
            FlagStored = True
        Else
            Exit Sub 'cancelled: back to the composition, nothing stored
        End If
err1:
        ' Codes 0 and 53 fall through and close the form. Codes 5 and 75 leave it open. Code 70
        ' clears the name and reopens the whole store procedure recursively, then closes the form
        ' when that returns.
        Select Case Err.Number
            Case 53
            Case 0
            Case 5
                Exit Sub
            Case 70
                MsgBox("The file is already open.  Please close the file and try again or specify a different file name.")
                SaveFileDialog1.FileName = ""
                cmdStore_Click(cmdStore, New System.EventArgs)
            Case 75
                Exit Sub
            Case Else
                MsgBox("ErrorCode:" & Err.Number & vbCrLf & "An unknown error occurred. Please report it to support@refrigerant-lab.example.")
        End Select
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checks the rounded text in TextSum, not the raw sum. For example, 0.9996 is shown as 1 and
    ''' passes, while 0.9994 is shown as 0.999 and fails. A failed sum check does not stop the cell
    ''' loop, so a second message may follow.
    ''' </summary>
    Private Function SumControlOk() As Boolean
        Dim maxCol, maxRow As Integer

        SumControlOk = True
        If CDbl(Me.TextSum.Text) > 1.0001 And Me.comboFraction.SelectedIndex = 1 Then
            MsgBox("The sum of the mole fractions cannot exceed one.  Please try again.")
            SumControlOk = False
        ElseIf CDbl(Me.TextSum.Text) > 1.0001 And Me.comboFraction.SelectedIndex = 0 Then
            MsgBox("The sum of the mass fractions cannot exceed one.  Please try again.")
            SumControlOk = False
        ElseIf CDbl(Me.TextSum.Text) < 0.9999 And Me.comboFraction.SelectedIndex = 1 Then
            MsgBox("The sum of the mole fractions must equal one.  Please try again.")
            SumControlOk = False
        ElseIf CDbl(Me.TextSum.Text) < 0.9999 And Me.comboFraction.SelectedIndex = 0 Then
            MsgBox("The sum of the mass fractions must equal one.  Please try again.")
            SumControlOk = False
        End If
        ' Scans every column. Only cells holding a Double are tested, so the names in column 0 are
        ' skipped. Any value of zero or below fails.
        maxCol = Me.GridComposition.Columns.Count - 1
        maxRow = Me.GridComposition.Rows.Count - 1
        For j As Integer = 0 To maxCol
            For i As Integer = 0 To maxRow
                If TypeOf (Me.GridComposition.Item(j, i).Value) Is Double Then 'value inserted by user control
                    If CDbl(Me.GridComposition.Item(j, i).Value) <= 0 Then
                        MsgBox("A coefficient value >=0 must be inserted")
                        SumControlOk = False
                        Exit Function
                    End If
                End If
            Next
        Next

    End Function

    ''' <summary>
    ''' Copies the grid composition into MixtureFeature and MixtureComponents, then passes the
    ''' component list and mole fractions to the Refrop9 routines. Both OK and Store call this
    ''' before closing.
    ''' </summary>
    Private Sub RefreshData()

        Dim kr As Integer
        Dim Rmix As Double
        Dim tmix As Double
        Dim d As Double
        Dim amix As Double
        Dim pmix As Double
        Dim sname As String = ""
        Dim mix(254) As Char
        Dim fld(254) As Char
        Dim hrf(2) As Char
        Dim hmxpath(9999) As Char
        Dim Row As DataRow
        Dim mT As DataTable = New DataTable

        Me.GridComposition.Refresh()
        'Change mixture composition
        mT = CType(Me.GridComposition.DataSource, DataTable)
        MixtureFeature.fluid = Me.TextAddress.Text
        MixtureFeature.wm = 0
        For i As Integer = 0 To (mT.Rows.Count - 1)
            Row = mT.Rows(i)
            MixtureComponents(i).fluid = Row("Component").ToString()
            MixtureFeature.X(i) = CDbl(Row("MoleFraction"))
            MixtureFeature.WmElements(i) = CDbl(Row("MassFraction"))
            ' Recomputes the blend weight from the mole fractions. WMOLdll later receives this
            ' same field.
            MixtureFeature.wm = MixtureFeature.wm + MixtureFeature.X(i) * MixtureComponents(i).wm
        Next

        'Set the mixture path
        If MixtureFeature.nc = 2 Then
            ' Builds a "fluids\name|" entry for each component. Only nc from 2 to 5 is handled;
            ' any other count leaves sname empty.
            sname = "fluids\" & MixtureFeature.comp(0) & "|" & "fluids\" & MixtureFeature.comp(1) & "|"
        ElseIf MixtureFeature.nc = 3 Then
            sname = "fluids\" & MixtureFeature.comp(0) & "|" & "fluids\" & MixtureFeature.comp(1) & "|" & "fluids\" & MixtureFeature.comp(2) & "|"
        ElseIf MixtureFeature.nc = 4 Then
            sname = "fluids\" & MixtureFeature.comp(0) & "|" & "fluids\" & MixtureFeature.comp(1) & "|" & "fluids\" & MixtureFeature.comp(2) & "|" & "fluids\" & MixtureFeature.comp(3) & "|"
        ElseIf MixtureFeature.nc = 5 Then
            sname = "fluids\" & MixtureFeature.comp(0) & "|" & "fluids\" & MixtureFeature.comp(1) & "|" & "fluids\" & MixtureFeature.comp(2) & "|" & "fluids\" & MixtureFeature.comp(3) & "|" & "fluids\" & MixtureFeature.comp(4) & "|"
        End If

        ' The relative "fluids\" paths are resolved against this folder.
        Directory.SetCurrentDirectory(GlobalModule.ApplicationFolder)
        Try
            ' Copies each string into a fixed-size char array. New String then yields strings of
            ' exactly 10000, 255 and 3 characters, matching the lengths passed as the last
            ' arguments to SETUPdll.
            Array.ConstrainedCopy(CType(sname, Char()), 0, hmxpath, 0, sname.Length) 'it is necessary to use some char arrays
            Array.ConstrainedCopy(CType("fluids\hmx.bnc", Char()), 0, fld, 0, "fluids\hmx.bnc".Length) 'apparently Microsoft dll problems.
            Array.ConstrainedCopy(CType("DEF", Char()), 0, hrf, 0, "DEF".Length)
            Refrop9.SETUPdll(MixtureFeature.nc, New String(hmxpath), New String(fld), New String(hrf), kr, New String(mix), 10000, 255, 3, 255)
            ' SETREFdll is called only for blends with more than one component.
            If MixtureFeature.nc > 1 Then
                Refrop9.SETREFdll("DEF", 2, tmix, amix, d, Rmix, pmix, kr, New String(mix), 3, 255)
            End If
            ' MixtureFeature.X(0) is passed as the composition argument. CRITPdll also receives
            ' tc, pc and dc, and WMOLdll receives wm.
            Refrop9.SATSPLNdll(MixtureFeature.X(0), kr, New String(mix), 255)
            Refrop9.CRITPdll(MixtureFeature.X(0), MixtureFeature.tc, MixtureFeature.pc, MixtureFeature.dc, kr, New String(mix), 255)
            Refrop9.WMOLdll(MixtureFeature.X(0), MixtureFeature.wm)
        Catch ex As Exception
            MsgBox("An exception occurred, please restart the program and try again.")
        End Try

    End Sub

    ''' <summary>
    ''' Same validation and refresh as Store, but closes without writing a file, so FlagStored is
    ''' cleared.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click


        If Not SumControlOk() Then Exit Sub
        RefreshData()
        PushOk = True
        FlagStored = False
        Me.Close()

    End Sub


    ''' <summary>
    ''' Closes without validating or refreshing. PushOk keeps whatever value it already had.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        FlagStored = False
        Me.Close()
    End Sub
End Class
