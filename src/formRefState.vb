''' <summary>
''' Lets the user pick BordConditions.RefState from 0 to 3 using four option buttons. On load it
''' checks the matching button, or none if the value is outside 0–3, and remembers the starting
''' value. OK writes the checked choice back to the shared BordConditions and sets ChangeRefState
''' True only when the value differs from the starting one: 1 to 2 gives True, 1 to 1 gives False.
''' Cancel leaves RefState unchanged and sets ChangeRefState False.
''' </summary>
Public Class formRefState
    Dim RefStateOld As Integer
    Friend ChangeRefState As Boolean
    Private Sub formRefState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If BordConditions.RefState = 0 Then
            Option0.Checked = True
        ElseIf BordConditions.RefState = 1 Then
            Option1.Checked = True
        ElseIf BordConditions.RefState = 2 Then
            Option2.Checked = True
        ElseIf BordConditions.RefState = 3 Then
            Option3.Checked = True
        End If
        RefStateOld = BordConditions.RefState
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Option0.Checked Then
            BordConditions.RefState = 0
        ElseIf Option1.Checked Then
            BordConditions.RefState = 1
        ElseIf Option2.Checked Then
            BordConditions.RefState = 2
        ElseIf Option3.Checked Then
            BordConditions.RefState = 3
        End If
        If BordConditions.RefState <> RefStateOld Then
            ChangeRefState = True
        Else
            ChangeRefState = False
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ChangeRefState = False
        Me.Close()
    End Sub

End Class
