''' <summary>
''' Encrypts and decrypts short texts (passwords, dates, licence files) with AES, keyed by the MD5 of a pass phrase.
''' </summary>
Public Class melnedorCrypt
    ''' <summary>
    ''' Hashes pass with MD5 into a 32-byte AES key, encrypts the ASCII bytes of input and returns
    ''' them as Base64. Any exception returns Nothing instead.
    ''' </summary>
    Public Shared Function Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp() As Byte = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            ' The second copy starts at index 15, so it overwrites byte 15 and fills bytes 15 to
            ' 30, and byte 31 is never written. Decrypt repeats these steps, so any change must be
            ' made in both methods.
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            ' ASCII encoding turns non-ASCII characters into '?', so they do not survive a round
            ' trip.
            Dim Buffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function Decrypt(ByVal input As String, ByVal pass As String) As String
        ' VB compares Nothing as equal to "", so null or empty input returns "" without
        ' decrypting.
        If input = "" Then Return ""
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp() As Byte = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            ' Bad Base64, or padding that fails to check out under a wrong pass phrase, ends in
            ' the Catch and returns Nothing.
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
