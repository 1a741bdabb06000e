Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up for the tests: the program's global conditions, loaded once as FormOpening does, and
''' a catcher that answers the program's message boxes and keeps their texts.
''' </summary>
Friend Module TestSupport
    ''' <summary>The opening window, shown once by Start as the program shows it first.</summary>
    Friend Opening As FormOpening

    ''' <summary>Shows the opening window once, whose Load runs SetGlobalConditions as at the program's start.</summary>
    Friend Sub Start()
        If Opening IsNot Nothing Then Return
        Opening = New FormOpening
        Opening.Show()
        Application.DoEvents()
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

    ''' <summary>Runs Act while the common dialog it opens (Mono's DialogForm) is answered by Answer.</summary>
    Friend Sub Answering(ByVal Act As Action, ByVal Answer As Action(Of Form))
        Using Answerer As New Timer With {.Interval = 100}
            AddHandler Answerer.Tick, Sub()
                                          Dim Dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible And f.GetType().Name = "DialogForm")
                                          If Dialog Is Nothing Then Return
                                          Answerer.Stop()
                                          Answer(Dialog)
                                      End Sub
            Answerer.Start()
            Act()
        End Using
    End Sub

    ''' <summary>Names the file in an open Mono file dialog and presses its Save (or Open) button.</summary>
    Friend Sub SaveAs(ByVal Dialog As FileDialog, ByVal Name As String)
        Dim Fields = GetType(FileDialog)
        CType(Fields.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog), ComboBox).Text = Name
        CType(Fields.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog), Button).PerformClick()
    End Sub

    ''' <summary>Lets the form's pending events (Load, Shown, timers) run.</summary>
    Friend Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Shows a main window as the splash's Continue does, opening Last.xml as shipped (a run rewrites
    ''' it); the start's own messages are the start test's.
    ''' </summary>
    Friend Function OpenMain() As FormMain
        Start()
        File.WriteAllText(Path.Combine(UserApplicationFolder, "Last.xml"), Global.CYCLE_D_HX.My.Resources.Resources.Last)
        Dim Main As New FormMain
        WithMessages(Sub()
                         Main.Show()
                         Pump()
                     End Sub)
        Return Main
    End Function

    ''' <summary>Opens a case file as File > Open does once its dialog is confirmed.</summary>
    Friend Sub OpenCase(ByVal Main As FormMain, ByVal FileName As String)
        Main.OpenFileDialog1.FileName = FileName
        WithMessages(Sub() GetType(FormMain).GetMethod("OpenFileDialog1_FileOk", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Main.OpenFileDialog1, New ComponentModel.CancelEventArgs}))
        Pump()
    End Sub

    ''' <summary>
    ''' Clicks Run and pumps until the worker has finished; returns the message texts. With Quit, Quit is
    ''' clicked once the worker's CallDllFortran hands the case to the engine (it makes the user folder the
    ''' current one just before), so that it comes while the engine runs.
    ''' </summary>
    Friend Function RunAndWait(ByVal Main As FormMain, Optional ByVal Answer As DialogResult = DialogResult.OK, Optional ByVal Quit As Boolean = False) As List(Of String)
        If Quit Then Directory.SetCurrentDirectory(Path.GetTempPath())
        Return WithMessages(Sub()
                                Main.Run_But.PerformClick()
                                Dim Until As Date = Now.AddSeconds(60)
                                Do While Quit AndAlso Path.GetFullPath(Directory.GetCurrentDirectory()) <> Path.GetFullPath(UserApplicationFolder) And Now < Until
                                    Application.DoEvents()
                                    Threading.Thread.Sleep(1)
                                Loop
                                If Quit Then
                                    Threading.Thread.Sleep(10)
                                    Application.OpenForms.OfType(Of FrmWait).First().QuitBut.PerformClick()
                                End If
                                Do
                                    Application.DoEvents()
                                    Threading.Thread.Sleep(20)
                                Loop Until (Main.Run_But.Enabled And Not Main.BackgroundWorker1.IsBusy) Or Now > Until
                                Pump()
                            End Sub, Answer)
    End Function
End Module
