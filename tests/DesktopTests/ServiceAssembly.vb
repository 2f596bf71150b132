''' <summary>
''' The service (002) is an assembly of its own, with its own copy of the globals. This loads it from
''' its build output, hands it this test's start path, language, database and settings object, as its
''' start does, and runs its ReadSettings.
''' </summary>
Public Module ServiceAssembly
    Public Function Joined() As Reflection.Assembly
        Dim svc = Reflection.Assembly.LoadFrom(IO.Path.Combine(TestDb.Base.Replace(IO.Path.Combine("tests", "DesktopTests"), IO.Path.Combine("Service", "src")), "amsbe_service.exe"))
        Dim dcl = svc.GetType("Declarer", True)
        dcl.GetField("startPath").SetValue(Nothing, startPath)
        dcl.GetField("xeL").SetValue(Nothing, xeL)
        dcl.GetField("ss").SetValue(Nothing, ss)
        dcl.GetField("ov").SetValue(Nothing, ov)
        svc.GetType("SelfService", True).GetMethod("ReadSettings").Invoke(Nothing, Nothing)
        Return svc
    End Function
End Module
