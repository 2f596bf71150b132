''' <summary>
''' The program's globals, shared by the desktop program and the service.
''' </summary>
Public Module Declarer
    ' Paths, database, settings object and language
    Public startPath As String = String.Empty
    Public dataPath As String = String.Empty
    Public cfgPath As String = String.Empty
    Public ss As New TSSFL.Db.TSQLite
    Public ov As TSSFL.Utility.OV
    Public xd As New Xml.XmlDocument
    Public xeL As Xml.XmlElement

    ' Settings that ReadSettings fills from the appsettings table
    Public defSMTP, defProxy, defDF, defSign, mr, miss, defFont, festSM, startPos, defMailType As String
    Public defSize As Single
    Public defBT, defFT, ccEmail, sendTime As String
    Public sendFest, useProxy, addSign, ccMe, weekend2Friday As Boolean
    Public recQty, oboInterval, aheadDays, tryTimes, tryInterval As Integer

    ' Licence and version
    Public licenseType As String = String.Empty
    Public licensedUser As String = String.Empty
    Public licensedCompany As String = String.Empty
    Public canUpgrade As Boolean
    Public maxVer As String = String.Empty
    Public copyright As String = "2008-" & Now.Year
    Public meName, meTitle, meVer As String
    Public checkedInternet As Boolean

    ' The colour that marks the default SMTP account and proxy
    Public defaultColor As Color = Color.Blue

    ' The service: its threads, and whether the Searcher's pass is done
    Public searcherThread, emailerThread As Threading.Thread
    Public doneJobs As Boolean
End Module
