Imports System.IO
Imports System.Net.Mail
Imports Xunit

Public Class EmailerTests
    ''' <summary>
    ''' Only the password varies between tests; every emailer sends to the server on localhost at
    ''' StandIn.Port.
    ''' </summary>
    Private Shared Function NewEmailer(password As String) As Emailer
        Return New Emailer With {.FromAddress = "app@example.com", .FromName = "Billing App",
                                 .ToAddress = "oncall@example.com", .ToName = "On Call",
                                 .Host = "localhost", .Port = StandIn.Port, .Password = password}
    End Function

    <Fact>
    Public Sub SendException_MailsTheExceptionFromAndToTheGivenAddresses()
        ' The files already present are recorded first, so the new mail is found by set
        ' difference; Single fails if sending left no new file or more than one.
        Dim before = StandIn.Mails()

        NewEmailer(StandIn.Password).SendException(New InvalidOperationException("Disk quota exceeded"))

        Dim mail = File.ReadAllText(StandIn.Mails().Except(before).Single())
        ' (?m) makes ^ match at the start of each header line, and the optional quotes accept the
        ' display name quoted or bare.
        Assert.Matches("(?m)^From: ""?Billing App""? <app@example\.com>", mail)
        Assert.Matches("(?m)^To: ""?On Call""? <oncall@example\.com>", mail)
        ' The body is ex.ToString(), which starts with the exception's full type name, a colon and
        ' its message.
        Assert.Contains("System.InvalidOperationException: Disk quota exceeded", mail)
    End Sub

    <Fact>
    Public Sub SendException_WithAWrongPassword_ThrowsAndDeliversNothing()
        Dim before = StandIn.Mails().Length

        ' A wrong password makes the login fail and Send throw, so an unchanged file count shows
        ' nothing was stored.
        Assert.Throws(Of SmtpException)(Sub() NewEmailer("not the password").SendException(New Exception("lost")))

        Assert.Equal(before, StandIn.Mails().Length)
    End Sub
End Class
