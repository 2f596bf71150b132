' A background service that, once started, finds a settings file, loads its user-interface text
' for the configured language, waits for an internet connection, opens a local database and then
' starts a searcher thread and an emailer thread. The threads share fields such as startPath,
' dataPath, cfgPath, xd, xeL, ss and ov, and these must be filled in that order before the workers
' start. OnStop aborts both workers and then disconnects the database.
Imports TSSFL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class Service

    Inherits System.ServiceProcess.ServiceBase

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' OnStart only launches StartThread, so it returns at once and the minute-long waits below
    ''' never hold up service start.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        On Error Resume Next
        Dim th As New Threading.Thread(AddressOf StartThread)
        th.Start()
    End Sub

    Private Sub StartThread()
        On Error Resume Next
        ' mono-service gives the base folder without its closing separator.
        startPath = System.AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
        dataPath = TSSFL.Utility.TFile.ReadIni(startPath & "path.ini", "Path", "data")
        If Not FileIO.FileSystem.FileExists(dataPath & "\service.log") Then SelfService.WriteLog("")
        ' The search is repeated every minute until a file is found. cfgPath is read from path.ini
        ' again on each pass because the folder suffix is appended to it each time.
        Do
            cfgPath = TSSFL.Utility.TFile.ReadIni(startPath & "path.ini", "Path", "settings")
            cfgPath &= "\ZaldaNor_Software\"
            If FileIO.FileSystem.DirectoryExists(cfgPath) Then
                Dim di As New IO.DirectoryInfo(cfgPath)
                For Each appDir As IO.DirectoryInfo In di.GetDirectories()
                    If appDir.Name.ToLower Like "auto_mail_sender_birthday*" Then
                        For Each verDir As IO.DirectoryInfo In appDir.GetDirectories()
                            If verDir.Name = "14.0.52.0" Then
                                For Each cfgFile As IO.FileInfo In verDir.GetFiles()
                                    cfgPath = cfgFile.FullName
                                    Exit Do
                                Next
                            End If
                        Next
                    End If
                Next
            End If
            Threading.Thread.Sleep(60000)
        Loop
        ' xd is reused for two files. The settings XML supplies the value of the setting named
        ' lang, and then langs\<lang>.xml supplies the LANG_TEXT element. Under On Error Resume
        ' Next, a failed load or a missing node leaves xeL as Nothing.
        xd.Load(cfgPath)
        Dim lang = xd.SelectSingleNode("/configuration/userSettings/My.MySettings/*[@name=""lang""]")("value").InnerText
        xd.Load(startPath & "langs\" & lang & ".xml")
        xeL = xd("LANG_TEXT")
        ' Without the settings or the language text the worker threads cannot run either.
        If xeL Is Nothing Then
            ' Read before NewNow, whose own error handling clears Err.
            Dim errDesc As String = Err.Description
            WriteLog(Format(NewNow(), "D") & " " & Format(NewNow(), "T") & " " & errDesc & vbCrLf & cfgPath)
            Exit Sub
        End If
        ' The connection is checked up to five times, one minute apart. If all five checks fail,
        ' internet_err is logged, but execution still goes on to the database step.
        For i As Integer = 1 To 5
            If CheckConnection() Then GoTo Connected
            Threading.Thread.Sleep(60000)
        Next
        WriteLog(Format(NewNow(), "D") & " " & Format(NewNow(), "T") & " " & LangText("internet_err"))
Connected:
        With ss
            .DbFile = dataPath & "\" & "amsbev2.db"
            ' Without the database, or when it cannot be opened, the thread ends here and the worker threads never start.
            If Not FileIO.FileSystem.FileExists(.DbFile) Then
                WriteLog(Format(NewNow(), "D") & " " & Format(NewNow(), "T") & " " & LangText("database_lost") & vbCrLf & .DbFile & vbCrLf & LangText("stop_execution"))
                Exit Sub
            End If
            .DbPwd = "<DB_PASSWORD>"
            ' Err is cleared so that the test below reflects only the result of Connect.
            Err.Clear()
            .Connect()
            If Err.Number <> 0 Then
                Dim errDesc As String = Err.Description
                WriteLog(Format(NewNow(), "D") & " " & Format(NewNow(), "T") & " " & errDesc & vbCrLf & .DbFile & vbCrLf & LangText("stop_execution"))
                Exit Sub
            End If
        End With
        ov = New Utility.OV(ss, Nothing, "")
        searcherThread = New Threading.Thread(AddressOf Searcher.Start)
        searcherThread.Start()
        emailerThread = New Threading.Thread(AddressOf Emailer.Start)
        emailerThread.Start()
    End Sub

    ''' <summary>
    ''' The workers are aborted before the disconnect, so neither one still holds the connection
    ''' when it closes. If StartThread ended early, the threads are Nothing, and On Error Resume
    ''' Next skips those calls.
    ''' </summary>
    Protected Overrides Sub OnStop()
        On Error Resume Next
        searcherThread.Abort()
        emailerThread.Abort()
        ss.Disconnect()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <MTAThread()>
    <System.Diagnostics.DebuggerNonUserCode()>
    Shared Sub Main()
        System.ServiceProcess.ServiceBase.Run(New System.ServiceProcess.ServiceBase() {New Service})
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ServiceName = "AMSBE Service"
    End Sub

End Class
