Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

''' <summary>
''' Holds the shared account state and the Rijndael helpers that Form3 uses to decode server replies
''' with the module's fixed key and IV. Encryption and decryption use matching settings: 256-bit key
''' and block, CBC mode, zero padding, ASCII text and Base64 on the wire.
''' </summary>
Module Module1

    ''' <summary>
    ''' accountType is compared against "FREE" and "Business"; any other value gets the third
    ''' labelling rule in changeCombo.
    ''' </summary>
    Public accountType As String
    Public serversInfo As String

    Friend Const m_key As String = "YOUR_32_CHAR_DECRYPTION_KEY_HERE"
    Friend Const m_iv As String = "YOUR_32_CHAR_INITIAL_VECTOR_HERE"

    Function decryptText(ByVal text As String)

        On Error Resume Next

        Return DecryptRJ256(m_key, m_iv, text)

    End Function

    Public Function DecryptRJ256(ByVal prm_key As String, ByVal prm_iv As String, ByVal prm_text_to_decrypt As String)

        On Error Resume Next

        ' Key and IV must each be 32 ASCII characters to give the 32 bytes that the 256-bit key
        ' and block sizes require.
        Dim Key As Byte() = Encoding.ASCII.GetBytes(prm_key)
        Dim IV As Byte() = Encoding.ASCII.GetBytes(prm_iv)

        Dim toDecrypt As String = prm_text_to_decrypt

        Dim rijndael As New RijndaelManaged
        rijndael.Padding = PaddingMode.Zeros
        rijndael.Mode = CipherMode.CBC
        rijndael.KeySize = 256
        rijndael.BlockSize = 256

        Dim decryptor As ICryptoTransform = rijndael.CreateDecryptor(Key, IV)

        Dim encrypted As Byte() = Convert.FromBase64String(toDecrypt)
        ' The buffer has encrypted.Length + 1 bytes, and unfilled bytes stay zero, so the returned
        ' string ends in NUL characters; Form3 only tests prefixes and separators, which these do
        ' not affect.
        Dim decryptdata(encrypted.Length) As Byte

        Dim msDecrypt As New MemoryStream(encrypted)
        Dim csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)

        csDecrypt.Read(decryptdata, 0, decryptdata.Length)
        Return Encoding.ASCII.GetString(decryptdata)

    End Function

    Public Function EncryptRJ256(ByVal prm_key As String, ByVal prm_iv As String, ByVal prm_text_to_encrypt As String)

        On Error Resume Next

        Dim Key As Byte() = Encoding.ASCII.GetBytes(prm_key)
        Dim IV As Byte() = Encoding.ASCII.GetBytes(prm_iv)

        Dim toEncrypt As String = prm_text_to_encrypt

        Dim rijndael As New RijndaelManaged
        rijndael.Padding = PaddingMode.Zeros
        rijndael.Mode = CipherMode.CBC
        rijndael.KeySize = 256
        rijndael.BlockSize = 256

        Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor(Key, IV)

        Dim msEncrypt As New MemoryStream
        Dim csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)

        Dim toEncryptArray As Byte() = Encoding.ASCII.GetBytes(toEncrypt)

        csEncrypt.Write(toEncryptArray, 0, toEncryptArray.Length)
        ' FlushFinalBlock pads the last block with zeros before ToArray is read. For example, 5
        ' characters become 32 bytes, which is 44 Base64 characters.
        csEncrypt.FlushFinalBlock()

        Dim encrypted As Byte() = msEncrypt.ToArray
        Return Convert.ToBase64String(encrypted)

    End Function

End Module
