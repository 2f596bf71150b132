Namespace Global.TSSFL.Utility
    ''' <summary>Reads and writes the program's settings in the appsettings table.</summary>
    Public Class OV
        Private ReadOnly _db As TSSFL.Db.TSQLite

        Public Sub New(db As TSSFL.Db.TSQLite, owner As Object, section As String)
            _db = db
        End Sub

        ''' <summary>The setting's value; "" when it is not set.</summary>
        Public Function GetAppSetting(name As String) As String
            Return _db.Retrieve1V("SELECT value FROM appsettings WHERE property = ?", name)
        End Function

        Public Sub SetAppSetting(name As String, value As String)
            _db.Modify("INSERT OR REPLACE INTO appsettings(property, value) VALUES(?, ?)", name, value)
        End Sub
    End Class

    Public Class TFile
        Public Enum IconSize
            Small
        End Enum

        ''' <summary>A key's value in a section of an .ini file; "" when the file, section or key is missing.</summary>
        Public Shared Function ReadIni(file As String, section As String, key As String) As String
            file = file.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(file) Then Return ""
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(file)
                line = line.Trim
                If line.StartsWith("[") Then
                    inSection = String.Equals(line.Trim("["c, "]"c).Trim, section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso line.Contains("=") AndAlso String.Equals(line.Split("="c)(0).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                    Return line.Substring(line.IndexOf("="c) + 1).Trim
                End If
            Next
            Return ""
        End Function

        ''' <summary>Opens a file or folder with the system's program, as explorer does.</summary>
        Public Shared Sub ExecFileFolder(path As String, Optional style As AppWinStyle = AppWinStyle.NormalFocus)
            Process.Start("explorer", """" & path & """")
        End Sub

        Public Shared Function GetFileIcon(path As String, size As IconSize, overlay As Boolean) As Icon
            Dim ico As Icon
            Try
                ico = Icon.ExtractAssociatedIcon(path)
            Catch
                ico = SystemIcons.WinLogo
            End Try
            If size = IconSize.Small Then Return New Icon(ico, 16, 16) Else Return ico
        End Function
    End Class

    Public Module General
        ''' <summary>True when the value equals one of the items.</summary>
        <Extension>
        Public Function InStrings(value As String, ParamArray items() As String) As Boolean
            Return Array.IndexOf(items, value) >= 0
        End Function
    End Module
End Namespace
