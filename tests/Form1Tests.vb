Imports System.IO
Imports Xunit

''' <summary>
''' Runs the built program under Mono as a user would, on the X display that the README's test command starts.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Fails the test if xdotool has not exited within 30 seconds, rather than letting a stuck
    ''' window search hang it.
    ''' </summary>
    Private Shared Sub Xdotool(arguments As String)
        Using xdo = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            Assert.True(xdo.WaitForExit(30000), "xdotool " & arguments)
        End Using
    End Sub

    <Fact>
    Public Sub ThrowEx_MailsTheError_LogsIt_WarnsAndCloses()
        ' A fresh random log folder keeps entries from earlier runs out of the final check.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Dim before = StandIn.Mails()
        Dim start As New ProcessStartInfo("mono", "ExceptionHandlerTest.exe") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}

        Using program = Process.Start(start)
            ' search --sync waits until a window titled exactly EHF Test exists, then focuses it
            ' before any keys are sent.
            Xdotool("search --sync --name ""^EHF Test$"" windowfocus --sync")
            For Each value In {"ada@example.net", "Ada Lovelace", "ops@example.net", "Ops Desk", "localhost", CStr(StandIn.Port), StandIn.Password}
                ' Tab moves to the next field and ctrl+a selects its current text so typing
                ' replaces it; the values must follow the form's tab order.
                Xdotool($"key Tab key ctrl+a type ""{value}""")
            Next
            ' One more Tab reaches the button, and space presses it, which is expected to raise
            ' the error.
            Xdotool("key Tab key space")
            ' The program must show the Application error dialog; Return dismisses it, after which
            ' it should exit with code 0.
            Xdotool("search --sync --name ""^Application error$"" windowfocus --sync key Return")
            Assert.True(program.WaitForExit(30000), "the program did not close")
            Assert.Equal(0, program.ExitCode)
        End Using

        Dim mail = File.ReadAllText(StandIn.Mails().Except(before).Single())
        ' The sender and recipient must be the ones typed into the form, not fixed values.
        Assert.Matches("(?m)^From: ""?Ada Lovelace""? <ada@example\.net>", mail)
        Assert.Matches("(?m)^To: ""?Ops Desk""? <ops@example\.net>", mail)
        Assert.Contains("This is a simulated application error!", mail)
        Assert.Contains(New EventLog("Application").Entries.Cast(Of EventLogEntry)(), Function(entry) entry.Source = "ThreadException")
    End Sub
End Class
