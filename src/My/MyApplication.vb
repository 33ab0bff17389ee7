Namespace My
  Partial Friend Class MyApplication
    Private Sub Me_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
      startPath = IO.Path.GetDirectoryName(GetType(Declarer).Assembly.Location)
      If NOT startPath Like "*Debug" Then On Error Resume Next
      xdL.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
      xeL = xdL("LANG_TEXT")

      Dim fldr As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

      dataFile = fldr & "\ZALVINIA\AMSSE\amsse.xml"      'now read the data file
      If IO.File.Exists(dataFile) Then
        Err.Clear()
        xd.Load(dataFile)
        ' A data file that does not load stops the program as a missing one does.
        If Err.Number <> 0 Then MsgBox(Nosa("check_data") & dataFile & vbNewLine & Nosa("stop_execution"), MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical) : End
      Else
        MsgBox(Nosa("database_lost") & vbNewLine & dataFile & vbNewLine & Nosa("stop_execution"), MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical)
        End
      End If

      promptFile = fldr & "\ZALVINIA\AMSSE\prompts.txt"
      queueFile = fldr & "\ZALVINIA\AMSSE\queue.txt"
      resendFile = fldr & "\ZALVINIA\AMSSE\resend.txt"

      tPath = fldr & "\ZALVINIA\AMSSE\templates\"
      If Not IO.Directory.Exists(tPath) Then IO.Directory.CreateDirectory(tPath)
      logPath = fldr & "\ZALVINIA\AMSSE\logs\"
      If Not IO.Directory.Exists(logPath) Then IO.Directory.CreateDirectory(logPath)
      zipPathAuto = fldr & "\ZALVINIA\AMSSE\autoZIP\"
      If Not IO.Directory.Exists(zipPathAuto) Then IO.Directory.CreateDirectory(zipPathAuto)
      zipPathManual = fldr & "\ZALVINIA\AMSSE\manualZIP\"
      If Not IO.Directory.Exists(zipPathManual) Then IO.Directory.CreateDirectory(zipPathManual)

      If My.Settings.defMailType.Length < 1 Then SelfService.InitSettings()
      If NOT My.Settings.importedV6 Then
        DataService.ImportV6()
        My.Settings.importedV6 = True : My.Settings.Save()
      End If

      SelfService.UpgradeSettings()       'upgrades settings if needed

      DataService.DelOldResendRecords()
      DataService.UpgradeDb()

      ' A background thread, so that closing the main window ends the program while the checks still wait.
      Dim n As New Threading.Thread(AddressOf BackJobs) With {.IsBackground = True}
      n.Start()         'starts back jobs 
    End Sub

    Private Sub BackJobs()
      If NOT startPath Like "*Debug" Then On Error Resume Next

      'this block checks connectivity 
      Dim connected As Boolean = False
      For i As Integer = 1 To 30           'check for connectivity 30 times
        ' At exit Mono stops a background thread with an abort that On Error Resume Next skips, so the loop ends itself.
        If Environment.HasShutdownStarted Then Exit Sub
        If SelfService.CheckConnection() Then connected = True : Exit For    'has connectivity - no need for prompt       
        Threading.Thread.Sleep(10000)                     'delay for 10 secs
        My.Application.DoEvents()                         'just to let some events go through
      Next
      If Not connected Then MsgBox(SelfService.Nosa("internet_err"), MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
      'if we get here without a connection more than 5 minutes have elapsed. AMS will continue running anyway, but some 
      'networking tasks will fail 

      Dim sv As String = String.Empty
      TSSFL.Utility.General.VerifyKey(My.Settings.key, "AMSSE", licCompany, licUser, licEmail, licType, licExpire, sv)   'just verify the key (client side)

      'next section checks for the server date
      Dim wc As New Net.WebClient()
      serverDate = wc.DownloadString("http://www.updates.example/getdate.php")
      'the server date is used instead of the system date, so moving back 
      'the system date does not affect the monthly count

      If licType = "F" Then          'verifies savedSpent for free version 
        Dim fff As New IO.FileInfo(dataFile) : Dim sr As New IO.StreamReader(fff.DirectoryName & "\data.db", System.Text.Encoding.UTF8)
        sv = sr.ReadToEnd : sr.Close()
      End If

      If sv.Length > 0 Then          'data.db does exist and we will not lose track of spent emails this month 
        If sv.Split("|"c)(0) = Format(CDate(serverDate), "yyyyMM") Then          'data file is from current month
          savedSpent = CInt(sv.Split("|"c)(1))
        Else
          savedSpent = 0
        End If
      Else
        savedSpent = 0
      End If

      doneJobs = True
      SelfService.CheckLatestVer(True)
    End Sub
  End Class
End Namespace
