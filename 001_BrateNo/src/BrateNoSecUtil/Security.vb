Imports System.Collections.Concurrent
Imports System.Security.Cryptography
Imports System.Text

Namespace BrateNoSecUtil
    ''' <summary>
    ''' Encrypts and decrypts stored secrets (passwords, SSNs, option values) with a key the caller
    ''' names, and hashes values for comparison. Text is encrypted with AES-256 in CBC mode under a
    ''' key derived from the given key; the result carries its IV and an HMAC-SHA256 of IV and
    ''' cipher text, and is returned as Base64. The IV is taken from the value and the key (the
    ''' first bytes of an HMAC of the value under the derived key), so one value encrypted with one
    ''' key always gives the same text, which callers compare in SQL (the eRequest SSN search); text
    ''' stored with another IV still decrypts, as the IV travels with it. Decrypting text that is not Base64 throws
    ''' FormatException; decrypting with another key, or text that was changed, throws
    ''' CryptographicException, so callers can try their next key.
    ''' </summary>
    Public Class Security

        Private Const IV_LENGTH As Integer = 16
        Private Const MAC_LENGTH As Integer = 32
        Private Const KEY_ITERATIONS As Integer = 1000
        Private Shared ReadOnly _salt As Byte() = Encoding.UTF8.GetBytes("BrateNoSecUtil.Security")
        Private Shared ReadOnly _derivedKeys As New ConcurrentDictionary(Of String, Byte())

        Public Function Encrypt(plainText As String, key As String) As String
            Dim keys = _DeriveKeys(key)
            Using aes As Aes = Aes.Create()
                aes.Key = _Part(keys, 0, 32)
                Dim plainBytes = Encoding.UTF8.GetBytes(If(plainText, String.Empty))
                Using ivMac As New HMACSHA256(keys)
                    aes.IV = _Part(ivMac.ComputeHash(plainBytes), 0, IV_LENGTH)
                End Using
                Dim cipherBytes As Byte()
                Using encryptor = aes.CreateEncryptor()
                    cipherBytes = encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length)
                End Using
                Dim body = aes.IV.Concat(cipherBytes).ToArray()
                Using hmac As New HMACSHA256(_Part(keys, 32, 32))
                    Return Convert.ToBase64String(body.Concat(hmac.ComputeHash(body)).ToArray())
                End Using
            End Using
        End Function

        Public Function Decrypt(cipherText As String, key As String) As String
            Dim data = Convert.FromBase64String(If(cipherText, String.Empty))
            If data.Length < IV_LENGTH + 16 + MAC_LENGTH Then
                Throw New CryptographicException("The value is not encrypted text.")
            End If
            Dim keys = _DeriveKeys(key)
            Dim body = _Part(data, 0, data.Length - MAC_LENGTH)
            Dim mac = _Part(data, data.Length - MAC_LENGTH, MAC_LENGTH)
            Using hmac As New HMACSHA256(_Part(keys, 32, 32))
                If Not _SameBytes(hmac.ComputeHash(body), mac) Then
                    Throw New CryptographicException("The value was not encrypted with this key.")
                End If
            End Using
            Using aes As Aes = Aes.Create()
                aes.Key = _Part(keys, 0, 32)
                aes.IV = _Part(body, 0, IV_LENGTH)
                Using decryptor = aes.CreateDecryptor()
                    Dim plainBytes = decryptor.TransformFinalBlock(body, IV_LENGTH, body.Length - IV_LENGTH)
                    Return Encoding.UTF8.GetString(plainBytes)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' SHA-256 of the text's UTF-8 bytes, as upper-case hex.
        ''' </summary>
        Public Function GetHash(value As String) As String
            Using sha As SHA256 = SHA256.Create()
                Dim hash = sha.ComputeHash(Encoding.UTF8.GetBytes(If(value, String.Empty)))
                Return BitConverter.ToString(hash).Replace("-", String.Empty)
            End Using
        End Function

        Private Shared Function _DeriveKeys(key As String) As Byte()
            Return _derivedKeys.GetOrAdd(If(key, String.Empty),
                Function(k)
                    Using derive As New Rfc2898DeriveBytes(Encoding.UTF8.GetBytes(k), _salt, KEY_ITERATIONS)
                        Return derive.GetBytes(64)
                    End Using
                End Function)
        End Function

        Private Shared Function _Part(source As Byte(), start As Integer, length As Integer) As Byte()
            Dim result(length - 1) As Byte
            Buffer.BlockCopy(source, start, result, 0, length)
            Return result
        End Function

        Private Shared Function _SameBytes(a As Byte(), b As Byte()) As Boolean
            If a.Length <> b.Length Then Return False
            Dim diff = 0
            For i = 0 To a.Length - 1
                diff = diff Or (CInt(a(i)) Xor CInt(b(i)))
            Next
            Return diff = 0
        End Function

    End Class
End Namespace
