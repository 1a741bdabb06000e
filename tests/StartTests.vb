''' <summary>Job 1: the program's start, from the opening window to the main window.</summary>
Public Class StartTests

    <Fact>
    Public Sub ContinueOpensMainWindowWithUserFilesAndLastAnalysis()
        Dim Main As FormMain = Nothing
        Dim Texts = WithMessages(Sub()
                                     Dim Opening As New FormOpening
                                     Opening.Show()
                                     Pump()
                                     Main = New FormMain
                                     Main.Show()
                                     Pump()
                                 End Sub)
        Assert.Empty(Texts)
        For Each UserFile In {"Comp\CompressorsDataBase.xml", "Last.xml", "StartupPreferences.xml", "DPD.dat", "DUA.dat", "CompCoeff.dat"}
            Assert.True(File.Exists(Path.Combine(UserApplicationFolder, UserFile)), UserFile)
        Next
        Assert.True(Directory.Exists(CycleD_HX_In_UserDocumentsFolder))
        Assert.Single(Main.MdiChildren.OfType(Of frmInput))
        Main.Close()
    End Sub

End Class
