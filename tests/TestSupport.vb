Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up for the tests: the program's global conditions, loaded once as FormOpening does, and
''' a catcher that answers the program's message boxes and keeps their texts.
''' </summary>
Friend Module TestSupport
    Private Started As Boolean

    ''' <summary>Runs SetGlobalConditions once, as FormOpening does at the program's start.</summary>
    Friend Sub Start()
        If Started Then Return
        Started = True
        SetGlobalConditions()
    End Sub

    ''' <summary>
    ''' Runs action while every message box it opens is answered with Answer (OK, Yes, No ...), and
    ''' returns the texts of those boxes in order.
    ''' </summary>
    Friend Function WithMessages(ByVal action As Action, Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        Start()
        Dim Texts As New List(Of String)
        Dim TextField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using Closer As New Timer With {.Interval = 50}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible Then
                                                Texts.Add(CStr(TextField.GetValue(Box)))
                                                Box.DialogResult = Answer
                                            End If
                                        Next
                                    End Sub
            Closer.Start()
            action()
            Closer.Stop()
        End Using
        Return Texts
    End Function

    ''' <summary>Lets the form's pending events (Load, Shown, timers) run.</summary>
    Friend Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module
