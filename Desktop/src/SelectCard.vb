''' <summary>
''' Lets the user pick a greeting card from a page in wbCards and pastes a linked image of it into
''' TempsManager's design browser. Load opens the page for the current language, page completion
''' enables OK, and OK copies the first checked card through the clipboard.
''' </summary>
Public Class SelectCard

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ' Unless startPath ends in Debug, errors are skipped and the next statement runs; every
        ' handler here starts with this guard.
        If Not startPath Like "*Debug" Then On Error Resume Next

        SelfService.OpenRes(My.Settings.u_sel_card)
        ' Cancelling keeps the form from entering its default help mode after the help page opens.
        e.Cancel = True

    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        If Not startPath Like "*Debug" Then On Error Resume Next

        SelfService.OpenRes(My.Settings.u_sel_card)

    End Sub

    Private Sub bOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.Click

        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim elem As HtmlElement

        For Each elem In Me.wbCards.Document.All

            ' Only the first element whose checked attribute reads True is used; with none checked
            ' the loop ends and the form closes.
            If elem.GetAttribute("checked") = "True" Then

                With TempsManager

                    ' The card file name is the element's value attribute, placed under the
                    ' greeting-cards folder of u_home_clean, and the image links back to
                    ' u_home_clean.
                    .wbPreview.DocumentText = "<a href=""" & My.Settings.u_home_clean & """ target=""_blank""><img src=""" & My.Settings.u_home_clean & "greeting-cards/" & elem.GetAttribute("value") & """ alt=""" & SelfService.LangText("amsbe_home") & """ title=""" & SelfService.LangText("amsbe_home") & """ border=""0"" /></a>"
                    ' DoEvents lets the preview browser process each change before the next
                    ' command runs, so SelectAll and Copy act on the new markup.
                    Application.DoEvents()
                    .wbPreview.Document.ExecCommand("SelectAll", False, vbNull)
                    Application.DoEvents()
                    .wbPreview.Document.ExecCommand("Copy", False, vbNull)
                    Application.DoEvents()
                    .wbDesign.Select()
                    ' Ctrl+V goes to whatever control has focus, which is why wbDesign is selected
                    ' first.
                    SendKeys.Send("^v")

                End With

                Exit Sub

            End If

        Next

        Me.Close()

    End Sub

    Private Sub wbCards_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbCards.DocumentCompleted

        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.bOK.Enabled = True

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.wbCards.Navigate(My.Settings.u_sel_card_lang & My.Settings.lang & ".htm")

        Me.Text = SelfService.LangText(Me.AccessibleDescription)
        Me.bOK.Text = SelfService.LangText(Me.bOK.AccessibleDescription)
        Me.bCancel.Text = SelfService.LangText(Me.bCancel.AccessibleDescription)

    End Sub

End Class
