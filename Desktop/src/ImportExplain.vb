' Shows how an import file should be laid out, with wording and example folder chosen by whether
' the employees or the contacts manager is visible. Loading fills in language texts, caps text box
' heights, restacks the controls below them and fits the window. The help button and F1 open the
' same help resource. Each handler ignores runtime errors unless startPath ends with "Debug".
Imports System.ComponentModel

Public Class ImportExplain

    Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        SelfService.OpenRes(My.Settings.u_imp_explain)
        ' Cancelling stops the form from entering its click-for-help cursor mode after the
        ' resource opens.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        SelfService.OpenRes(My.Settings.u_imp_explain)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        ' Employees is tested first, so it wins if both managers are visible; if neither is, the
        ' texts keep their LoadLangText values.
        If EmpsManager.Visible Then
            Text = LangText("eie")
            tbOF.Text = LangText("ofee")
            tbOR.Text = LangText("nofee")
            tbSU.Text = LangText("suge")
        ElseIf ContactsManager.Visible Then
            Text = LangText("eic")
            tbOF.Text = LangText("ofec")
            tbOR.Text = LangText("nofec")
            tbSU.Text = LangText("sugc")
        End If
    End Sub

    Private Sub bExample_Click(sender As Object, e As EventArgs) Handles bExample.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        If EmpsManager.Visible Then
            ' If neither manager is visible, no example opens.
            SelfService.OpenRes(startPath & "\examples\" + My.Settings.lang + "\employees")
        ElseIf ContactsManager.Visible Then
            SelfService.OpenRes(startPath & "\examples\" + My.Settings.lang + "\contacts")
        End If
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' A non-empty AccessibleDescription is the language key for that control's text; tbOR and tbSU
        ' have none and are filled in Me_Load.
        For Each c As Control In Controls
            If Not c.AccessibleDescription Is Nothing AndAlso c.AccessibleDescription.Length > 0 Then
                c.Text = LangText(c.AccessibleDescription)
            End If
        Next
        ' Heights above 360 are cut back to 360, so the window cannot grow without bound.
        If tbRF.Height > 360 Then tbRF.Height = 360
        If tbOF.Height > 360 Then tbOF.Height = 360
        If tbOR.Height > 360 Then tbOR.Height = 360
        If tbSU.Height > 360 Then tbSU.Height = 360
        ' Controls stack with 9-pixel gaps; tbRF at Top 20, Height 360 puts lOR at 389.
        lOR.Top = tbRF.Top + tbRF.Height + 9
        lSU.Top = lOR.Top
        tbOR.Top = lOR.Top + lOR.Height + 9
        tbSU.Top = tbOR.Top
        bExample.Top = tbSU.Top + tbSU.Height + 9
        bContinue.Top = bExample.Top
        bCancel.Top = bExample.Top
        ClientSize = New Size(ClientSize.Width, bExample.Top + bExample.Height + 9)
    End Sub

End Class
