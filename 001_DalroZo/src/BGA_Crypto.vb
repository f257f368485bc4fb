Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

' Encryption of the program's data lines (Pelrerio.lic, User.lic, statistics): AES with a key derived
' from the BGA_CryptoKEY setting; each value becomes one Base64 text line (the random IV leads it).
Namespace Global.BGA_cry

    Public NotInheritable Class BGA_Crypto

        ''' <summary>
        ''' Each call draws a fresh random IV, so the same text gives a different line every time,
        ''' and stored lines can only be compared after Decrypt. A Nothing text is encrypted as an
        ''' empty string.
        ''' </summary>
        Public Shared Function Encrypt(ByVal plainText As String, ByVal key As String) As String
            Using aes As Aes = Aes.Create()
                aes.Key = Chiave(key)
                aes.GenerateIV()
                Using ms As New MemoryStream()
                    ' The IV goes in front of the ciphertext unencrypted, as the first 16 bytes
                    ' that Decrypt reads back.
                    ms.Write(aes.IV, 0, aes.IV.Length)
                    Using cs As New CryptoStream(ms, aes.CreateEncryptor(), CryptoStreamMode.Write)
                        Dim dati() As Byte = Encoding.UTF8.GetBytes(If(plainText, ""))
                        cs.Write(dati, 0, dati.Length)
                    End Using
                    ' This runs after the CryptoStream's Using has ended, because disposing it
                    ' writes the final padded block into ms; calling ToArray inside that block
                    ' would lose the end of the text.
                    Return Convert.ToBase64String(ms.ToArray())
                End Using
            End Using
        End Function

        ''' <summary>
        ''' The key must be the same setting Encrypt used; another key fails on the padding or
        ''' returns garbled text.
        ''' </summary>
        Public Shared Function Decrypt(ByVal cipherText As String, ByVal key As String) As String
            Dim dati() As Byte = Convert.FromBase64String(cipherText.Trim())
            Using aes As Aes = Aes.Create()
                aes.Key = Chiave(key)
                ' An upper bound of 15 gives 16 bytes, the AES block and IV size.
                Dim iv(15) As Byte
                Array.Copy(dati, iv, 16)
                aes.IV = iv
                ' The ciphertext is the rest of the buffer after the IV.
                Using ms As New MemoryStream(dati, 16, dati.Length - 16)
                    Using cs As New CryptoStream(ms, aes.CreateDecryptor(), CryptoStreamMode.Read)
                        Using sr As New StreamReader(cs, Encoding.UTF8)
                            Return sr.ReadToEnd()
                        End Using
                    End Using
                End Using
            End Using
        End Function

        ''' <summary>
        ''' SHA-256 turns a key of any length into 32 bytes, an AES-256 key. The same setting always
        ''' yields the same key, and Nothing is hashed as an empty string.
        ''' </summary>
        Private Shared Function Chiave(ByVal key As String) As Byte()
            Using sha As SHA256 = SHA256.Create()
                Return sha.ComputeHash(Encoding.UTF8.GetBytes(If(key, "")))
            End Using
        End Function

    End Class

End Namespace
