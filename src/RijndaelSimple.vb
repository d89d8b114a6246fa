''' <summary>
''' Encrypts and decrypts the account file's values with Rijndael (AES) in CBC mode. The key is
''' derived from the pass phrase and salt; the result is Base64 text.
''' </summary>
Public Class RijndaelSimple

    Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        ' create_cipher builds a fresh cipher on every call. Encrypt and Decrypt must get the same
        ' six values, or decryption returns wrong bytes or throws on the padding.
        Using rijndael As Security.Cryptography.RijndaelManaged = create_cipher(passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
            Dim plainBytes As Byte() = Text.Encoding.UTF8.GetBytes(plainText)
            Using encryptor As Security.Cryptography.ICryptoTransform = rijndael.CreateEncryptor()
                ' TransformFinalBlock encrypts the whole input in one call and adds the default
                ' PKCS7 padding. The output therefore rounds the UTF-8 length up to a whole
                ' 16-byte block: 5 bytes give 16, and 16 bytes give 32.
                Return Convert.ToBase64String(encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length))
            End Using
        End Using
    End Function

    Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        Using rijndael As Security.Cryptography.RijndaelManaged = create_cipher(passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
            ' Text that is not valid Base64 throws FormatException here, before any decryption.
            Dim cipherBytes As Byte() = Convert.FromBase64String(cipherText)
            Using decryptor As Security.Cryptography.ICryptoTransform = rijndael.CreateDecryptor()
                Return Text.Encoding.UTF8.GetString(decryptor.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length))
            End Using
        End Using
    End Function

    Private Shared Function create_cipher(ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As Security.Cryptography.RijndaelManaged
        ' The salt is taken as ASCII, so any non-ASCII character in it becomes "?" before the key
        ' is derived.
        Dim password As New Security.Cryptography.PasswordDeriveBytes(passPhrase, Text.Encoding.ASCII.GetBytes(saltValue), hashAlgorithm, passwordIterations)
        Dim rijndael As New Security.Cryptography.RijndaelManaged()
        rijndael.Mode = Security.Cryptography.CipherMode.CBC
        ' keySize is in bits; with 256, the integer division asks for 32 bytes, which makes the
        ' key AES-256.
        rijndael.Key = password.GetBytes(keySize \ 8)
        ' The IV is the ASCII bytes of initVector. It must come to exactly 16 bytes, the block
        ' size, or setting it throws.
        rijndael.IV = Text.Encoding.ASCII.GetBytes(initVector)
        Return rijndael
    End Function
End Class
