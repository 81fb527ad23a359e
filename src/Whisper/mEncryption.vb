Namespace Whisper
Module mEncryption


    Private lbtVector() As Byte = New Byte() {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}

    Public Function Decrypt(ByVal sQueryString As String) As String

        ' convert this back from a url to a real string
        sQueryString = System.Web.HttpUtility.UrlDecode(sQueryString)
        ' create a byte array to store the encrypted data in
        Dim lbtBuffer() As Byte
        ' create a new triple des service provider
        Dim tdes As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
        ' create a new md5 crypto service provider
        Dim lobjCryptoMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()

        Try
            ' convert the encrypted string to a byte array
            lbtBuffer = System.Convert.FromBase64String(sQueryString)
            ' set the secret key for the tripleDES algorithm
            tdes.Key = lobjCryptoMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(String.Empty))
            ' set the initialization vector for the tripleDES algorithm
            tdes.IV = lbtVector
            ' return the encrypted data into unencrypted form
            Return System.Text.ASCIIEncoding.ASCII.GetString(tdes.CreateDecryptor().TransformFinalBlock(lbtBuffer, 0, lbtBuffer.Length))

        Catch ex As Exception
            ' SOMETHING went wrong
            Return sQueryString

        Finally
            ' dispose of everything
            tdes.Clear()
            lobjCryptoMD5.Clear()

            tdes = Nothing
            lobjCryptoMD5 = Nothing

        End Try
    End Function


    Public Function Encrypt(ByVal sInputVal As String) As String

        ' this creates a byte array to store the encrypted data in
        Dim lbtBuffer() As Byte
        ' create a new triple des service provider
        Dim lobjTripleDES As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
        ' create a new md5 crypto service provider
        Dim lobjCryptoMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()

        Try
            ' coonvert the inputted data into a byte array
            lbtBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes(sInputVal)
            ' set the secret key for the tripleDES algorithm
            lobjTripleDES.Key = lobjCryptoMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(String.Empty))
            ' set the initialization vector for the tripleDES algorithm
            lobjTripleDES.IV = lbtVector
            ' encrypt the inputted data and base64 encode it
            sInputVal = Convert.ToBase64String(lobjTripleDES.CreateEncryptor().TransformFinalBlock(lbtBuffer, 0, lbtBuffer.Length))
            ' url encode it, so that it can be passed as a query string
            Return System.Web.HttpUtility.UrlEncode(sInputVal)

        Catch exC As System.Security.Cryptography.CryptographicException
            Throw exC

        Catch exFormat As System.FormatException
            Throw exFormat

        Catch ex As Exception
            Throw ex

        Finally
            ' dispose of everything
            lobjTripleDES.Clear()
            lobjCryptoMD5.Clear()

            lobjTripleDES = Nothing
            lobjCryptoMD5 = Nothing

        End Try

    End Function

End Module
End Namespace
