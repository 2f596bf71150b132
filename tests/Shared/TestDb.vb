''' <summary>
''' Lays the program's start for a test: the language file, a fresh database made from the
''' shipped schema, the settings object and ReadSettings, as the program's own start does.
''' </summary>
Public Module TestDb
    Public ReadOnly Base As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Fresh()
        startPath = Base.TrimEnd(IO.Path.DirectorySeparatorChar)
        xd = New Xml.XmlDocument
        xd.Load(IO.Path.Combine(Base, "langs", "en.xml"))
        xeL = xd("LANG_TEXT")
        ss.Disconnect()
        Dim dbFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "amsbe-test-" & Guid.NewGuid.ToString("N") & ".db")
        ss.DbFile = dbFile
        ss.Connect()
        ss.Modify(IO.File.ReadAllText(IO.Path.Combine(Base, "amsbev2.sql")))
        ov = New TSSFL.Utility.OV(ss, Nothing, "")
        SelfService.ReadSettings()
    End Sub
End Module
