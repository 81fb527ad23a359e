Imports System
Imports System.IO
Imports System.Web
Namespace Whisper
Module mLogFile
    ''' <summary>
    ''' Appends a tab-separated line of time, user, machine and entry to
    ''' logs\&lt;month&gt;-&lt;year&gt;.txt. The entry is URL-encoded, so its tabs and newlines
    ''' cannot split the line.
    ''' </summary>
    Public Sub Log(ByVal LogEntry As String)
        LogEntry = HttpUtility.UrlEncode(LogEntry)
        Dim LogFile As New StreamWriter(Application.StartupPath & "\" & "logs\" & Now.Month.ToString & "-" & Now.Year.ToString & ".txt", True)
        With LogFile
            .WriteLine(Now & vbTab & My.User.Name & vbTab & My.Computer.Name & vbTab & LogEntry.ToString())
        End With
        LogFile.Close()
    End Sub
End Module
End Namespace
