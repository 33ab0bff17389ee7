''' <summary>
''' Saves a key, clears doneJobs and runs OnStartup again as a restart would. Once the background
''' jobs end, the key is still stored but is not accepted: the license type reads F and the user,
''' company, email and expiry fields are empty.
''' </summary>
Public Class StartupKeyTests
    <Fact>
    Public Sub AKeySavedBeforeStartUpIsRefusedAndTheProgramRunsAsTheFreeVersion()
        Program.Start()
        Program.WaitForBackJobs()
        ' The user saves a key and starts the program again.
        UI.Run(Sub()
                   My.Settings.key = "AMSSE-2F6D-91C4-7E08" : My.Settings.Save()
                   Declarer.doneJobs = False
                   UI.Invoke(New My.MyApplication(), "OnStartup", New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {})))
               End Sub)
        Program.WaitForBackJobs()
        Assert.Equal("AMSSE-2F6D-91C4-7E08", My.Settings.key)
        Assert.Equal("F||||", String.Join("|", Declarer.licType, Declarer.licUser, Declarer.licCompany, Declarer.licEmail, Declarer.licExpire))
    End Sub
End Class
