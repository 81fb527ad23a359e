' Stand-in for the VBScript RegExp COM library (VBScript_RegExp_55), handing on to
' System.Text.RegularExpressions.
Imports System.Collections
Imports System.Text.RegularExpressions

Namespace VBScript_RegExp_55

    Public Class RegExp
        Public Property IgnoreCase As Boolean
        Public Property [Global] As Boolean
        Public Property Pattern As String = String.Empty

        Public Function Execute(ByVal sourceString As String) As MatchCollection
            Dim expression As New Regex(Pattern, If(IgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None))
            Dim found As New List(Of Match)
            Dim current As System.Text.RegularExpressions.Match = expression.Match(sourceString)
            Do While current.Success
                found.Add(New Match(current.Value))
                If Not [Global] Then Exit Do
                current = current.NextMatch()
            Loop
            Return New MatchCollection(found)
        End Function
    End Class

    ''' <summary>
    ''' Only enumerable; VBScript's MatchCollection also has Count and Item.
    ''' </summary>
    Public Class MatchCollection
        Implements IEnumerable
        Private ReadOnly _matches As List(Of Match)

        Friend Sub New(ByVal matches As List(Of Match))
            _matches = matches
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _matches.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Only Value; VBScript's Match also has FirstIndex, Length and SubMatches.
    ''' </summary>
    Public Class Match
        Public ReadOnly Property Value As String

        Friend Sub New(ByVal value As String)
            Me.Value = value
        End Sub
    End Class

End Namespace
