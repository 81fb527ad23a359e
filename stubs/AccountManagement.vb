' Stand-in for the Windows logon service behind System.DirectoryServices.AccountManagement, which
' Mono does not have. It checks a name and password against "accounts.txt" beside the program,
' one "name<TAB>password" a line. There is no built-in account.
Imports System.IO

Namespace System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Machine = 0
        Domain = 1
        ApplicationDirectory = 2
    End Enum

    Public Class PrincipalContext
        Implements IDisposable

        Public Sub New(ByVal contextType As ContextType)
        End Sub

        Public Function ValidateCredentials(ByVal userName As String, ByVal password As String) As Boolean
            Dim accounts As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt")
            If Not File.Exists(accounts) Then Return False
            For Each line As String In File.ReadAllLines(accounts)
                Dim account() As String = line.Split(Microsoft.VisualBasic.ControlChars.Tab)
                If account.Length = 2 AndAlso account(0).Equals(userName, StringComparison.OrdinalIgnoreCase) AndAlso account(1) = password Then
                    Return True
                End If
            Next
            Return False
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
