''' <summary>
''' A message for SMTP.SendMsg and SMTP.SendMsgOnly. Priority is the X-Priority value: "2" high,
''' "3" normal, "4" low. The address collections and Attachments exist from the start.
''' </summary>
Public Class TMailMessage
    Public Property Sender As System.Net.Mail.MailAddress
    Public Property From As System.Net.Mail.MailAddress
    Public Property ReplyTo As System.Net.Mail.MailAddress
    Public Property ReceiptReceiver As System.Net.Mail.MailAddress
    Public ReadOnly Property [To] As New System.Net.Mail.MailAddressCollection()
    Public ReadOnly Property CC As New System.Net.Mail.MailAddressCollection()
    Public ReadOnly Property Bcc As New System.Net.Mail.MailAddressCollection()
    Public Property Subject As String = ""
    Public Property Body As String = ""
    Public Property SendTime As String = ""
    Public Property IsBodyHtml As Boolean
    Public Property Receipt As Boolean
    Public Property Priority As String = "3"
    Public ReadOnly Property Attachments As New List(Of IO.FileInfo)

    ''' <summary>True for a plain address such as ann.lee@mail.example.com: no display name, no spaces.</summary>
    Public Shared Function CheckEmailAddress(address As String) As Boolean
        Return address IsNot Nothing AndAlso Text.RegularExpressions.Regex.IsMatch(address, "^[\w.+'-]+@[\w-]+(\.[\w-]+)+$")
    End Function
End Class
