Imports EHF

Public Class Form1
    ''' <summary>
    ''' Held in a form field so the handler object stays referenced, and its event keeps firing, for
    ''' as long as the form lives.
    ''' </summary>
    Private WithEvents eh As New ExceptionHandler

    ''' <summary>
    ''' Register event log source and throw test exception
    ''' </summary>
    ''' <remarks>Handle 'ApplicationException' event to create global exception handler</remarks>
    Private Sub btnThrowEx_Click(sender As Object, e As EventArgs) Handles btnThrowEx.Click
        'ThreadException log source is registerd to avoid exceptions if the code was
        'executed outside of the company domain or by a user that is not an administrator
        'to avoid having ";ThreadException" in our application log folder.
        If Not EventLog.SourceExists("ThreadException") Then
            EventLog.CreateEventSource("ThreadException", "Application")
        End If


        ' Nothing here catches this, so it leaves the click handler unhandled and reaches the
        ' global handler set up in Form1_Load.
        Throw New System.InvalidCastException("This is a simulated application error!")
    End Sub
    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'During form load, initialize exception handler
        eh.Initialize()
        'At this point the application is registered globally
    End Sub
    ''' <summary>
    ''' App 'ApplicationException' event handler
    ''' </summary>
    ''' <param name="ex">Application level exception</param>
    ''' <remarks>This event will only occur after <see cref="ExceptionHandler.Initialize"/> has been called and 
    ''' the ExceptionHandler object is not being garbage collected</remarks>
    Private Sub HandleEx(ex As Exception) Handles eh.ApplicationException
        'Send email with exception
        ' Settings are read when the error is handled; with an empty or non-numeric port no mail
        ' can be sent, so none is tried and the user is still warned.
        Dim port As Integer
        If Integer.TryParse(tbPort.Text, port) Then
            With New Emailer() With {.FromAddress = tbFromAddress.Text,
                                     .FromName = tbFromName.Text,
                                     .ToAddress = tbToAddress.Text,
                                     .ToName = tbToName.Text,
                                     .Host = tbSMTPHost.Text,
                                     .Port = port,
                                     .Password = tbPass.Text}
                        .SendException(ex)
                    End With
        End If

        'Warn user
        MessageBox.Show("An unhandled exception has occured and the application will now close.",
                        "Application error",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)

        ' Runs only after the modal message box is dismissed.
        Application.Exit()
    End Sub
End Class
