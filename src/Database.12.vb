Imports System
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Security
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports System.Windows
Imports System.ComponentModel.DataAnnotations
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Reflection
Partial Module Database

    ''' <summary>
    ''' Plain data for one e-mail entry; no logic in this module reads or writes these fields.
    ''' </summary>
    Public Structure EmailDetails
        Dim Name As String
        Dim EmailAddress As String
        Dim Code As String
        Dim sender As Boolean
    End Structure
    ''' <summary>
    ''' Groups a message with its recipient list and attachment lists; this module only declares
    ''' these fields and does not use them.
    ''' </summary>
    Public Structure EmailComposition
        Dim EmailList As List(Of EmailDetails)
        Dim Subject As String
        Dim Message As String
        Dim From As String
        Dim Attachments As List(Of String)
        Dim SpecialAttachments As List(Of Integer)
        Dim BulkSize As Integer
        Dim Type As String
        Dim ReturnList As Boolean
    End Structure
    ''' <summary>
    ''' Pairs a text result with a flag. Decrypt puts either plaintext or an error text in Message,
    ''' so callers must check Success before using Message.
    ''' </summary>
    Public Structure EncryptionResults
        Dim Message As String
        Dim Success As Boolean
    End Structure
    Public Structure StudentEntry
        Dim Name As String
        Dim Studcode As String
    End Structure
    Public Structure ErrorReturnMessage
        Dim Success As Boolean
        Dim Message As String
    End Structure
    Public Structure LabelledPoint
        Dim x As Single
        Dim y As Single
        Dim label As String
    End Structure
    Public Structure TimetableCell
        Dim Descriptor As String
        Dim backcolour As Color
        Dim fontcolour As Color
        Dim Pattern As Integer
    End Structure
    ''' <summary>
    ''' Maps a grade descriptor to its numeric KAGradeValue by querying the KAgrade table through
    ''' LookUpInfo. The descriptor is passed through ToSqLTextOLE before it goes into the SQL text.
    ''' </summary>
    Public Function ConvertKA(a As String) As Integer
        Dim f As Integer
        f = LookUpInfo("Select KAGradeValue from KAgrade where KAGradeDescriptor = " & ToSqLTextOLE(a, "String"), 0, 0, dcSchool)
        If IsDBNull(f) Then
            ConvertKA = 0
        Else
            ConvertKA = f
        End If
    End Function
    ''' <summary>
    ''' Averages the numeric values of the non-blank descriptors and turns the mean back into a
    ''' descriptor with ConvertBackKA using y. For example, {"A", "", "B"} with values 3 and 1 gives
    ''' Total 4, n 2, so 2 is passed on.
    ''' </summary>
    Public Function CreateKAAverage(l As List(Of String), y As Integer) As String
        ' An empty list returns an empty string without any lookups.
        If l.Count = 0 Then Return ""
        Dim Total As Single, n As Integer
        For Each a As String In l
            ' Appending "" turns Nothing into an empty string, so null entries are skipped and not
            ' counted in n.
            If Trim(a & "") > "" Then
                Total += ConvertKA(a)
                n += 1
            End If
        Next
        If n > 0 Then
            Total = Total / n
        End If
        ' A zero mean, from all-blank input or from descriptors that map to 0, returns "" instead
        ' of calling ConvertBackKA.
        If Total > 0 Then
            Return ConvertBackKA(Total, y)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Success is set to True unconditionally. Any exception thrown by Encrypt reaches the caller
    ''' instead of being reported through the result.
    ''' </summary>
    Public Function EncodeLicence(t As String) As EncryptionResults
        Dim s As New EncryptionResults
        With s
            .Message = Encrypt(t)
            .Success = True
        End With

        Return s
    End Function
    ''' <summary>
    ''' Decrypt catches its own errors, so failure shows up as Success = False rather than as an
    ''' exception.
    ''' </summary>
    Public Function DecodeLicence(t As String) As EncryptionResults
        Return Decrypt(t)
    End Function
    ''' <summary>
    ''' The key is stffcode joined to a fixed suffix, so text encoded under one stffcode value
    ''' decodes only under that same value. With no As clause, the return type is Object.
    ''' </summary>
    Public Function EncodeEmail(t As String)
        Dim enc As New Aes256Base64Encrypter
        Return enc.Encrypt(t, stffcode & "EMAIL_KEY_PLACEHOLDER")

    End Function
    Public Function DecodeEmail(t As String)
        Dim enc As New Aes256Base64Encrypter
        Dim s As String
        s = enc.Decrypt(t, stffcode & "EMAIL_KEY_PLACEHOLDER")
        ' Appending "" turns a Nothing result into an empty string.
        Return s & ""
    End Function
    ' AESE: AES Encryption
    ' input: plaintext is the text to be encrypted
    ' input: key is the encryption key
    ' output: ciphertext in Base64 format, with the Base64-encoded IV prepended
    Private Function AESE(ByVal plaintext As String, ByVal key As String) As String
        ' The key text is hashed with SHA-256, so a key of any length becomes a 32-byte AES-256
        ' key. A new random IV is made on every call.
        Dim aesAlg As New RijndaelManaged()
        Dim SHA256 As New SHA256Cng
        Dim ciphertext As String
        Dim encrypted As String = ""
        Try
            aesAlg.GenerateIV()
            aesAlg.Key = SHA256.ComputeHash(ASCIIEncoding.ASCII.GetBytes(key))
            aesAlg.Mode = CipherMode.CBC
            Dim DESEncrypter As ICryptoTransform = aesAlg.CreateEncryptor
            ' ASCII encoding turns non-ASCII characters into "?", so those characters do not come
            ' back from AESD.
            Dim Buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(plaintext)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            ' A 16-byte IV always encodes to 24 Base64 characters, padding included. AESD depends
            ' on that fixed width to split the IV off the front.
            ciphertext = Convert.ToBase64String(aesAlg.IV) +
                Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
        Catch e As Exception ' Probably an encoding exception
            ' On failure the exception text is returned in place of ciphertext.
            ciphertext = e.Message
        End Try
        Return ciphertext
    End Function

    ''' <summary>
    ''' Reverses AESE. It must hash the key the same way and read the same 24-character IV prefix,
    ''' or the padding check fails.
    ''' </summary>
    Private Function AESD(ByVal ciphertext As String, ByVal key As String) As String
        Dim aesAlg As New RijndaelManaged
        Dim SHA256 As New SHA256Cng
        Dim plaintext As String
        Dim result As String = ""
        Dim IV As String = ""
        Try
            IV = ciphertext.Substring(0, 24) ' the Base64-encoded 16-byte IV, padding included
            ciphertext = ciphertext.Substring(24)

            aesAlg.Key = SHA256.ComputeHash(ASCIIEncoding.ASCII.GetBytes(key))
            aesAlg.IV = Convert.FromBase64String(IV)
            aesAlg.Mode = CipherMode.CBC
            Dim DESDecrypter As ICryptoTransform = aesAlg.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(ciphertext)
            result = Encoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length()))
            plaintext = result
        Catch e As Exception ' Probably Base64 or Encoding errors or not containing "=" in the ciphertext
            ' Any failure, such as a short input, bad Base64 or a wrong key, yields the same fixed
            ' text.
            plaintext = "Invalid text"
        End Try
        Return plaintext
    End Function

    ''' <summary>
    ''' Derives both the key and the IV from a fixed password with Rfc2898DeriveBytes. The text is
    ''' encrypted as UTF-16 bytes and the result returned as Base64. The same input always gives the
    ''' same output, because nothing varies between calls.
    ''' </summary>
    Private Function Encrypt(ByVal clearText As String) As String
        Dim EncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim clearBytes As Byte() = Encoding.Unicode.GetBytes(clearText)
        Using Enc As Aes = Aes.Create()
            Dim pdb As New Rfc2898DeriveBytes(EncryptionKey, New Byte() {&H0, &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
             &H0})
            ' The key takes the first 32 derived bytes and the IV the next 16. Decrypt must call
            ' GetBytes in the same order to get matching values.
            Enc.Key = pdb.GetBytes(32)
            Enc.IV = pdb.GetBytes(16)
            Using ms As New MemoryStream()
                Using cs As New CryptoStream(ms, Enc.CreateEncryptor(), _
                 CryptoStreamMode.Write)
                    cs.Write(clearBytes, 0, clearBytes.Length)
                    ' Closing the CryptoStream writes the final padded block into ms. Without
                    ' this, ToArray would miss the last block.
                    cs.Close()
                End Using
                clearText = Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
        Return clearText
    End Function

    ''' <summary>
    ''' Mirrors Encrypt with the same key and IV derivation. Bad Base64, wrong padding and other
    ''' errors are caught, giving Success = False and a Message starting with "Invalid Text".
    ''' </summary>
    Private Function Decrypt(ByVal cipherText As String) As EncryptionResults

        Dim EncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim cipherBytes As Byte()
        Try
            cipherBytes = Convert.FromBase64String(cipherText)
            Using Enc As Aes = Aes.Create()
                Dim pdb As New Rfc2898DeriveBytes(EncryptionKey, New Byte() {&H0, &H0, &H0, &H0, &H0, _
                 &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
                 &H0})
                Enc.Key = pdb.GetBytes(32)
                Enc.IV = pdb.GetBytes(16)
                Using ms As New MemoryStream()
                    Using cs As New CryptoStream(ms, Enc.CreateDecryptor(), _
                     CryptoStreamMode.Write)
                        cs.Write(cipherBytes, 0, cipherBytes.Length)
                        cs.Close()
                    End Using
                    cipherText = Encoding.Unicode.GetString(ms.ToArray())
                End Using
            End Using
            Decrypt.Message = cipherText
            Decrypt.Success = True
        Catch ex As Exception
            Decrypt.Success = False
            Decrypt.Message = "Invalid Text " & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Holds one RSA key pair as XML strings in fields. CreateKeys must run first; until then
    ''' privateKey is Nothing and FromXmlString in Encrypt or Decrypt fails.
    ''' </summary>
    Public Class Enc2048
        Dim cspParam As New Cryptography.CspParameters

        Dim publicKey As String
        Dim privateKey As String

        Public Sub CreateKeys()
            ' Keeps the key container in the machine store instead of the user profile.
            cspParam.Flags = CspProviderFlags.UseMachineKeyStore
            Dim rsaProvider As New Cryptography.RSACryptoServiceProvider(cspParam)

            publicKey = rsaProvider.ToXmlString(False)

            privateKey = rsaProvider.ToXmlString(True)
        End Sub

        ''' <summary>
        ''' Loads the full key-pair XML, which includes the public parameters, and encrypts the
        ''' UTF-16 bytes with PKCS#1 v1.5 padding (False means no OAEP). Input longer than the key
        ''' allows throws.
        ''' </summary>
        Public Function Encrypt(ByVal message As String)

            Dim data As Byte() = System.Text.Encoding.Unicode.GetBytes(message)


            Dim rsaProvider As New Cryptography.RSACryptoServiceProvider(cspParam)

            rsaProvider.FromXmlString(privateKey)

            Dim encryptedData As Byte() = rsaProvider.Encrypt(data, False)

            Return Convert.ToBase64String(encryptedData)
        End Function

        ''' <summary>
        ''' Needs the private parameters, which the same XML string supplies. Input must be the
        ''' Base64 text that Encrypt produced with the same key pair.
        ''' </summary>
        Public Function Decrypt(ByVal message As String)

            Dim rsaProvider As New Cryptography.RSACryptoServiceProvider(cspParam)

            rsaProvider.FromXmlString(privateKey)

            Dim decryptedData As Byte() = rsaProvider.Decrypt(Convert.FromBase64String(message), False)

            Return System.Text.Encoding.Unicode.GetString(decryptedData)

        End Function
    End Class

    Public Class Aes256Base64Encrypter

        ' ----------------------------------------------------------------------
        ' -- Return a new encrypted string
        ' -- pains Exceptions. In real life you will add exception handling
        ' ----------------------------------------------------------------------
        Function Encrypt(ByVal plainText As String, _
                        ByVal secretKey As String) As String
            Encrypt = Nothing
            Using ms As New System.IO.MemoryStream()

                ' Encrypt and Decrypt pass the same salt suffix, so both derive an identical key
                ' and IV from secretKey.
                Dim alg As System.Security.Cryptography.RijndaelManaged = getAlgorithm(secretKey, "abcdef")
                Using cs As New System.Security.Cryptography.CryptoStream(ms, _
                                                                          alg.CreateEncryptor(), _
                                                                          System.Security.Cryptography.CryptoStreamMode.Write)
                    Dim data() As Byte = System.Text.Encoding.Unicode.GetBytes(plainText)
                    cs.Write(data, 0, data.Length)
                    ' Writes the PKCS7-padded last block before ms is read. It must come before
                    ' ToArray, inside the Using block.
                    cs.FlushFinalBlock()
                    Encrypt = Convert.ToBase64String(ms.ToArray())
                End Using
            End Using
        End Function

        Function Decrypt(ByVal encryptedBytes As String, _
                    ByVal secretKey As String) As String
            Decrypt = Nothing
            Using ms As New System.IO.MemoryStream(Convert.FromBase64String(encryptedBytes))

                Dim alg As System.Security.Cryptography.RijndaelManaged = getAlgorithm(secretKey, "abcdef")

                Using cs = New System.Security.Cryptography.CryptoStream(ms, _
                                                                     alg.CreateDecryptor(), _
                                                                     System.Security.Cryptography.CryptoStreamMode.Read)
                    ' PKCS7 adds 1 to 16 bytes, so the ciphertext length is always enough to hold
                    ' the plaintext.
                    Dim data(CType(ms.Length - 1, Integer)) As Byte
                    Dim bytesRead As Integer = cs.Read(data, 0, ms.Length)
                    ' bytesRead leaves the padding out. For example, 5 characters become 10 UTF-16
                    ' bytes and 16 bytes of ciphertext; the buffer is 16 bytes, 10 are read, and 5
                    ' characters come back.
                    Decrypt = System.Text.Encoding.Unicode.GetString(data, 0, bytesRead)
                End Using
            End Using
        End Function

        ' ----------------------------------------------------------------------
        ' -- Create the algorithm (and prevent copy/paste errors)
        ' ----------------------------------------------------------------------
        Private Function getAlgorithm(secretKey As String, s As String) As System.Security.Cryptography.RijndaelManaged
            Dim salt As String = "SALT_PLACEHOLDER+" & s
            Dim pdb As New System.Security.Cryptography.Rfc2898DeriveBytes(secretKey, System.Text.Encoding.Unicode.GetBytes(salt))

            ' -- Create an encryption key
            getAlgorithm = New System.Security.Cryptography.RijndaelManaged
            With getAlgorithm
                .KeySize = 256     ' -- AES-256
                ' -- Note: .BlockSize has a fixed value of 128 bits (and that
                '         is probably the AES block size)
                .IV = pdb.GetBytes(.BlockSize / 8)

                .Key = pdb.GetBytes(.KeySize / 8)
                .Padding = System.Security.Cryptography.PaddingMode.PKCS7
            End With
        End Function

    End Class

End Module
