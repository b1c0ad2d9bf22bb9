Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class ExceptionHandlerTests
    <Fact>
    Public Sub ThreadException_IsLoggedAndRaised_OnlyByAnInitializedHandler()
        ' A fresh random folder gives Mono an empty event log, so Single below sees only this
        ' test's entry.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Dim initialized As New ExceptionHandler, idle As New ExceptionHandler
        Dim raised As Exception = Nothing, idleRaised = False
        AddHandler initialized.ApplicationException, Sub(ex) raised = ex
        AddHandler idle.ApplicationException, Sub(ex) idleRaised = True
        initialized.Initialize()
        Dim thrown As New InvalidCastException("Simulated failure")

        ' This raises Application.ThreadException directly, reaching only handlers that Initialize
        ' registered; idle never registered, so its event must stay silent.
        Application.OnThreadException(thrown)

        ' Same checks that the very instance thrown is passed through, not a copy or wrapper.
        Assert.Same(thrown, raised)
        Assert.False(idleRaised)
        Dim entry = New EventLog("Application").Entries.Cast(Of EventLogEntry)().Single()
        Assert.Equal("ThreadException", entry.Source)
        Assert.Equal(EventLogEntryType.Error, entry.EntryType)
        Assert.Contains("System.InvalidCastException: Simulated failure", entry.Message)
    End Sub
End Class
