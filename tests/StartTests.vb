''' <summary>Job 1: the program's start, from the opening window to the main window.</summary>
Public Class StartTests

    <Fact>
    Public Sub ContinueOpensMainWindowWithUserFilesAndLastAnalysis()
        ' Analyses stays at -1 unless the timer saw a visible main window, so the count check
        ' below also fails when the main window never appeared.
        Dim Analyses As Integer = -1
        Dim Texts = WithMessages(Sub()
                                     Dim Closer As New Timer With {.Interval = 200}
                                     ' The 200 ms timer waits for a visible main window, then
                                     ' counts its analysis children and closes it, which ends the
                                     ' modal showing so that Ok_BUT.PerformClick can return.
                                     AddHandler Closer.Tick, Sub()
                                                                 Dim Main = Application.OpenForms.OfType(Of FormMain).FirstOrDefault()
                                                                 If Main Is Nothing OrElse Not Main.Visible Then Return
                                                                 Closer.Stop()
                                                                 Analyses = Main.MdiChildren.OfType(Of frmInput).Count
                                                                 Main.Close()
                                                             End Sub
                                     Closer.Start()
                                     ' Continue hides the opening window and shows the main window modally.
                                     Opening.Ok_BUT.PerformClick()
                                 End Sub)
        ' Starting must open no message box at all.
        Assert.Empty(Texts)
        Assert.Equal(1, Analyses)
        For Each UserFile In {"Comp\CompressorsDataBase.xml", "Last.xml", "StartupPreferences.xml", "DPD.dat", "DUA.dat", "CompCoeff.dat"}
            Assert.True(File.Exists(Path.Combine(UserApplicationFolder, UserFile)), UserFile)
        Next
        Assert.True(Directory.Exists(ExamplesFolder))
    End Sub

End Class
