Imports System.IO
Imports Xunit

' The tests share the stand-in's mail folder and the process's MONO_EVENTLOG_TYPE, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The SMTP stand-in (stubs/smtp_server.py) that the README's test command starts, and the mails it keeps.
''' </summary>
Friend Module StandIn
    Friend ReadOnly Port As Integer = CInt(Environment.GetEnvironmentVariable("SMTP_PORT"))
    Friend ReadOnly Password As String = Environment.GetEnvironmentVariable("SMTP_PASSWORD")

    Friend Function Mails() As String()
        Return Directory.GetFiles(Environment.GetEnvironmentVariable("SMTP_MAILDIR"), "*.eml")
    End Function
End Module
