Namespace Whisper
Module mFunctions
    ''' <summary>
    ''' Builds a password from a random dictionary line, one mark and one digit 0–9. Example:
    ''' "apple" + "#" + "7" gives "apple#7". It returns Nothing after a warning when dictionary.txt
    ''' is absent from the startup folder.
    ''' </summary>
    Public Function RandomPassword() As String
        Dim DictionaryPath As String = Application.StartupPath & "\" & "dictionary.txt"
        If System.IO.File.Exists(DictionaryPath) Then

            Dim words, marks, numbers As String
            Dim wordsarray(), marksarray() As String
            Using reader As New IO.StreamReader(Application.StartupPath & "\dictionary.txt")
                wordsarray = reader.ReadToEnd.Split(vbNewLine)
            End Using
            ' The list has seven entries and "&" appears twice, so "&" is drawn two times in
            ' seven.
            marksarray = "&,!,#,$,&,*,@".Split(",")
            words = wordsarray(SecureRandomIndex(UBound(wordsarray) + 1)).Replace(vbLf, "")
            marks = marksarray(SecureRandomIndex(UBound(marksarray) + 1))
            numbers = SecureRandomIndex(10)
            Return words & marks & numbers
        Else
            MessageBox.Show("Cannot find " & Application.StartupPath & "\" & "dictionary.txt" & ", cannot generate password.", "Dictionary not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Four random bytes are read as a UInt32, and the modulus maps it into 0..count-1. count must
    ''' be positive, since 0 would divide by zero.
    ''' </summary>
    Private Function SecureRandomIndex(ByVal count As Integer) As Integer
        Dim bytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Return CInt(BitConverter.ToUInt32(bytes, 0) Mod CUInt(count))
    End Function
    Public Function ProgramVersion() As String
        Return My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
    End Function
End Module
End Namespace
