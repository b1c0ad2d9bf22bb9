Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Global handler for the exceptions that the application's Windows Forms threads leave unhandled.
''' </summary>
Public Class ExceptionHandler
    ''' <summary>
    ''' Raised with each unhandled exception, once <see cref="Initialize"/> has been called.
    ''' </summary>
    Public Event ApplicationException(ex As Exception)

    ''' <summary>
    ''' Registers this handler for the application's unhandled Windows Forms exceptions.
    ''' </summary>
    Public Sub Initialize()
        AddHandler Application.ThreadException, AddressOf OnThreadException
    End Sub

    ''' <summary>
    ''' Logs the exception under the event-log source "ThreadException", then raises
    ''' <see cref="ApplicationException"/> with it.
    ''' </summary>
    Private Sub OnThreadException(sender As Object, e As ThreadExceptionEventArgs)
        EventLog.WriteEntry("ThreadException", e.Exception.ToString(), EventLogEntryType.Error)
        RaiseEvent ApplicationException(e.Exception)
    End Sub
End Class
