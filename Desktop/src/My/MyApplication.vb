Imports System.Reflection
Imports TSSFL.Db
Imports TSSFL.Utility

Namespace My
Class MyApplication

    Private Sub Me_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
        ' Errors are suppressed only outside Debug builds, so failures still stop in the debugger.
        If Not startPath Like "*Debug" Then On Error Resume Next
        CheckMicroFiles()
        ss.Disconnect()
        ss = Nothing
    End Sub


    Private Sub Me_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
        If Not startPath Like "*Debug" Then On Error Resume Next
        CheckMicroFiles()

        '>>-----> Triggered BEFORE the application starts <-----<<

        meName = [GetType].Assembly.GetName.Name
        meTitle = [GetType].Assembly.GetCustomAttributes(GetType(AssemblyTitleAttribute), False)(0).Title
        meVer = [GetType].Assembly.GetName.Version.ToString

        '1> UPGRADE SETTINGS - Copy settings from previous version to the current
        SelfService.UpgradeSettings() : BeginSplash()

        '2> COPY THE DATABASE TO ALL USERS FOLDER - From the old version
        Dim oldDbFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\TALMELIX\Auto Mail Sender Birthday Edition\amsbev2.db"
        Dim newDbFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ZALVINIA\AMSBE\amsbev2.db"
        If FileIO.FileSystem.FileExists(oldDbFile) Then
            If Not My.Settings.copied_v41 Then
                ' The flag is saved at once so the old database is copied only once and never
                ' overwrites later data. It is set only when the copy succeeded, so a copy that
                ' fails (the folder not there yet, for example) is tried again on the next start.
                Err.Clear()
                FileSystem.FileCopy(oldDbFile, newDbFile) : If Err.Number = 0 Then My.Settings.copied_v41 = True : My.Settings.Save()
            End If
        End If

        '3> CONNECT TO THE DATA BASE
        With ss : .DbFile = newDbFile : If Not FileIO.FileSystem.FileExists(.DbFile) Then
                ' End stops the process at once, because every later step needs this database.
                MsgBox(SelfService.LangText("database_lost") & vbCrLf & .DbFile & vbCrLf & SelfService.LangText("stop_execution"), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                End
            End If
            ' A database that will not open stops the start as a missing one does.
            Err.Clear()
            .DbPwd = "YOUR_DB_PASSWORD" : .Connect()
            If Err.Number <> 0 Then MsgBox(Err.Description & vbCrLf & .DbFile & vbCrLf & SelfService.LangText("stop_execution"), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground) : End
        End With

        '4> UPGRADE DATABASE FROM PREVIOUS VERSIONS TO CURRENT
        SelfService.UpgradeDb()

        '5> INITIALIZE THE OPTION AND VARIABLE OBJECT - Loaded into Option Form in admin mode
        ov = New OV(ss, Nothing, "")

        '6> READ SETTINGS - From current database to local variables
        SelfService.ReadSettings()


        '7> GET THE LATEST VERSION INFO - From the developer server via web
        Dim checkThread As New System.Threading.Thread(AddressOf CheckConnVer)
        ' A background thread, so closing the main form ends the program at once instead of
        ' waiting for the retries, which would then use the database after shutdown.
        checkThread.IsBackground = True
        checkThread.Start()
    End Sub

    Private Sub CheckConnVer()
        If Not startPath Like "*Debug" Then On Error Resume Next
        For i = 1 To 5
            ' Waits 60 seconds after each failed check; five failures take about five minutes
            ' before the message.
            If Not SelfService.CheckConnection Then Threading.Thread.Sleep(60000) Else GoTo MainJob
            ' At exit Mono stops this background thread with an error in its wait. The thread ends
            ' here, as the next check would never return and the program would not end.
            If Err.Number <> 0 Then Exit Sub
            If i = 5 Then checkedInternet = True : MsgBox(SelfService.LangText("internet_err"), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground) : GoTo MainJob
        Next
MainJob:
        ' Reached on success and after the fifth failure, so the version check always runs.
        checkedInternet = True : SelfService.CheckLatestVer(True)
    End Sub

    ''' <summary>
    ''' Shows the splash screen while the start goes on. It is shown once; a later call does nothing.
    ''' </summary>
    Private Sub BeginSplash()
        ShowSplashScreen()
    End Sub

    ''' <summary>
    ''' Lays lang.ini beside the program again when it is gone, with the language in use.
    ''' </summary>
    Private Sub CheckMicroFiles()
        Dim iniFile As String = IO.Path.Combine(Windows.Forms.Application.StartupPath, "lang.ini")
        If Not IO.File.Exists(iniFile) Then IO.File.WriteAllText(iniFile, "[Language]" & vbCrLf & "lang=" & If(My.Settings.lang.Length > 0, My.Settings.lang, "en") & vbCrLf)
    End Sub

End Class
End Namespace
