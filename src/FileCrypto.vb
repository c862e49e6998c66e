Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Module FileCrypto

    Public Sub EncryptFile()
    End Sub

    Public Sub EncryptFile(ByVal inputFile As String, ByVal outputFile As String, ByVal key As String)

        Dim encryptedInput As Byte()

        Dim encryptionStream As CryptoStream

        Dim encryptingDesObject As DESCryptoServiceProvider
        'byte array to store all the data of encrypted input
        'At first:read a file to encrypt

        Dim fileStream As New FileStream(inputFile, FileMode.Open, FileAccess.Read)
        'At second: open file to store the encrypted stream

        Dim fileStreamEncryption As FileStream = Nothing
        Try
        fileStreamEncryption = New FileStream(outputFile, FileMode.Create, FileAccess.Write)
        encryptingDesObject = New DESCryptoServiceProvider()
        'you should set the greatest secrecy of cryptography---KEY 
        encryptingDesObject.Key = ASCIIEncoding.ASCII.GetBytes(key)

        'like Key ,this is another secrecy of cryptography---- IV 
        encryptingDesObject.IV = ASCIIEncoding.ASCII.GetBytes(key)

        Dim encryptor As ICryptoTransform
        'fourth , create the encryptor object which will use for encryption and encapsulate all key of cryptography
        encryptor = encryptingDesObject.CreateEncryptor()

        'fifth, create encryptionStream, at this moment we will encrypt the input stream

        encryptionStream = New CryptoStream(fileStreamEncryption, encryptor, CryptoStreamMode.Write)

        'Six , create a byte array which has the same size of the inputfileStream
        encryptedInput = New Byte((fileStream.Length) - 1) {}
        'read the content of the input
        fileStream.Read(encryptedInput, 0, encryptedInput.Length)
        'write content to the encryption stream
        encryptionStream.Write(encryptedInput, 0, encryptedInput.Length)
        'close the encryption stream
        encryptionStream.Close()
        encryptionStream.Dispose()
        fileStream.Dispose()
        fileStreamEncryption.Dispose()
        Finally
            If fileStreamEncryption IsNot Nothing Then fileStreamEncryption.Dispose()
            fileStream.Dispose()
        End Try

    End Sub

    Public Sub DecryptFile(ByVal inputFile As String, ByVal outputFile As String, ByVal key As String)

        Dim e As New DESCryptoServiceProvider
        'remember how you encrypt the file?, you do need same key and IV code to decrypt
        e.Key = ASCIIEncoding.ASCII.GetBytes(key)

        e.IV = ASCIIEncoding.ASCII.GetBytes(key)

        Dim de As System.Security.Cryptography.ICryptoTransform
        Dim cs As CryptoStream
        Dim sr As StreamWriter = Nothing

        'open the encrypted file
        Dim fl As New FileStream(inputFile, FileMode.Open, FileAccess.Read)
        Try

        'create the decryption object use Key and IV as same as you encrypt file
        de = e.CreateDecryptor

        'decrypt the stream
        cs = New CryptoStream(fl, de, CryptoStreamMode.Read)

        'in order to read data from cryptostream, we must use streamreader
        'create new streamwriter object
        sr = New StreamWriter(outputFile)
        sr.Write(New StreamReader(cs).ReadToEnd)
        sr.Flush()
        sr.Close()
        'close 
        cs.Dispose()
        sr.Dispose()
        fl.Dispose()
        Catch
            If sr IsNot Nothing Then
                sr.Dispose()
                File.Delete(outputFile)
            End If
            Throw
        Finally
            fl.Dispose()
        End Try
    End Sub

End Module
