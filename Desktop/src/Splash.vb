' On construction it records the startup folder, fills an empty language setting from lang.ini and
' saves it, then loads that language's XML file and keeps its LANG_TEXT element; on load it places
' itself on screen.
Imports System.ComponentModel
Imports TSSFL.Utility

Public Class Splash
    Private Sub Splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors are skipped unless startPath ends in "Debug".
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Places the form 38.2% of the way into the spare space rather than centring it, so 600
        ' spare pixels gives 229.2.
        Left = (Screen.PrimaryScreen.WorkingArea.Width - Width) * 0.382
        Top = (Screen.PrimaryScreen.WorkingArea.Height - Height) * 0.382
    End Sub

    Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ClientSize = pbSplash.Size
    End Sub

    Public Sub New()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Get starting path
        startPath = Application.StartupPath

        ' Set lang
        If My.Settings.lang.Length < 1 Then
            My.Settings.lang = TFile.ReadIni(startPath + "\lang.ini", "Language", "lang")
            My.Settings.Save()
        End If

        xd.Load(startPath + "\langs\" + My.Settings.lang + ".xml")
        xeL = xd("LANG_TEXT")
    End Sub
End Class
