Imports System.Net
Imports System.Net.Mail

''' <summary>
''' Mails an exception over SMTP with STARTTLS, logging in with the sender's address and password.
''' </summary>
Public Class Emailer
    Public Property FromAddress As String
    Public Property FromName As String
    Public Property ToAddress As String
    Public Property ToName As String
    Public Property Host As String
    Public Property Port As Integer
    Public Property Password As String

    ''' <summary>
    ''' Sends one mail whose subject is the exception's message and whose body is its full text.
    ''' </summary>
    Public Sub SendException(ex As Exception)
        Using message As New MailMessage(New MailAddress(FromAddress, FromName), New MailAddress(ToAddress, ToName)) With {
                  .Subject = ex.Message,
                  .Body = ex.ToString()},
              client As New SmtpClient(Host, Port) With {
                  .EnableSsl = True,
                  .Credentials = New NetworkCredential(FromAddress, Password)}
            client.Send(message)
        End Using
    End Sub
End Class
