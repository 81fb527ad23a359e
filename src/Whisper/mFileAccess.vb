Imports System
Imports System.IO
Imports System.Text
Namespace Whisper
Module mFileAccess

    ''' <summary>
    ''' Holds the path used by ReadINI and WriteINI, shared state for the whole module. OpenFile
    ''' sets it and CloseFile clears it. An empty value means no file is open.
    ''' </summary>
    Private INIFile As String = String.Empty

    ''' <summary>
    ''' When the file is missing, an empty file is created so the profile API has a target. Nothing
    ''' is read here.
    ''' </summary>
    Public Sub OpenFile(ByVal filename As String)
        If File.Exists(filename) Then
            INIFile = filename
        Else
            Dim f As New StreamWriter(filename)
            f.Close()
            INIFile = filename
        End If

    End Sub

    Public Sub CloseFile()
        INIFile = String.Empty
    End Sub

    ''' <summary>
    ''' Uses a 500-character buffer, so GetPrivateProfileString truncates longer values. Every
    ''' result, including the default, passes through Decrypt. With no file open it returns ""
    ''' instead of throwing, unlike WriteINI.
    ''' </summary>
    Public Function ReadINI(ByVal section As String, ByVal field As String, Optional ByVal defaultvalue As String = "") As String

        Dim s As StringBuilder

        If Not INIFile = String.Empty Then

            Try
                s = New StringBuilder(500)
                GetPrivateProfileString(section, field, defaultvalue, s, s.Capacity, INIFile)
                Return Decrypt(s.ToString)
            Catch ex As Exception
                Throw New Exception("ReadINI: Cannot read ini")
            End Try

        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Value is written exactly as given, while ReadINI runs what it reads through Decrypt. Any
    ''' failure, including having no file open, surfaces as an exception.
    ''' </summary>
    Public Sub WriteINI(ByVal AppName As String, ByVal KeyName As String, ByVal Value As String)

        If Not INIFile = String.Empty Then

            Try
                WritePrivateProfileString(AppName, KeyName, Value, INIFile)
            Catch ex As Exception
                Throw New Exception("WriteINI: Error writing to file")
            End Try
        Else
            Throw New Exception("WriteINI: File not open")
        End If

    End Sub

    'DLLs for INI/strings
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" ( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As StringBuilder, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) _
        As Integer

    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" ( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) _
        As Boolean

End Module
End Namespace
