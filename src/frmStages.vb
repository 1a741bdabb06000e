''' <summary>
''' Dialog that lets the user choose, for each compressor, between a shared efficiency and a
''' separately specified one. The caller sets FlagChiamante and the two Boolean fields before
''' showing it. On load the form resizes for one or two compressors and checks the matching option
''' buttons. Ok writes the choices back into those fields and closes the form, after which the
''' caller reads them.
''' </summary>
Public Class frmStages

    Friend FlagChiamante As Integer
    Friend FirstCompressorSpecifyEff As Boolean
    Friend SecondCompressorSpecifyEff As Boolean

    Private Sub frmStages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FlagChiamante = 1 Then ' Per la scelta compressore/espasoore nel vapor compression cycle 1 stages
            Cmd_Ok.Location = New Point(100, 98)
            Me.Height = 177
            Me.Width = 312
            Field2.Hide()
            Field1.Text = "Compressor:"
        ElseIf FlagChiamante = 2 Then ' Per vapor compression cycle 2 stages
            Cmd_Ok.Location = New Point(100, 185)
            Me.Height = 264
            Me.Width = 312
            Field2.Show()
            Field1.Text = "Low-Pressure Compressor:"
            Field2.Text = "High-Pressure Compressor:"
        End If

        ' Any other FlagChiamante keeps the designed layout; the second compressor's option is set
        ' even when Field2 is hidden.
        If Not FirstCompressorSpecifyEff Then
            OptComp1SameEff.Checked = True
        Else
            OptComp1SpeceEff.Checked = True
        End If
        If Not SecondCompressorSpecifyEff Then
            OptComp2SameEff.Checked = True
        Else
            OptComp2SpeceEff.Checked = True
        End If

    End Sub
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ok.Click

        ' If neither option is checked, the flag keeps its prior value.
        If OptComp1SameEff.Checked Then
            FirstCompressorSpecifyEff = False
        ElseIf OptComp1SpeceEff.Checked Then
            FirstCompressorSpecifyEff = True
        End If
        If OptComp2SameEff.Checked Then
            SecondCompressorSpecifyEff = False
        ElseIf OptComp2SpeceEff.Checked Then
            SecondCompressorSpecifyEff = True
        End If

        Close()

    End Sub

End Class
