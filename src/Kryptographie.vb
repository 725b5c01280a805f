Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Hashes of texts and files, and the line encryption of the saved text lists.
''' </summary>
Module Kryptographie

    ''' <summary>
    ''' HashType: 0 MD5, 1 SHA1, 2 SHA256, 3 SHA384, 4 SHA512.
    ''' </summary>
    Private Function CreateHash(HashType As Integer) As HashAlgorithm
        Select Case HashType
            Case 0 : Return MD5.Create()
            Case 1 : Return SHA1.Create()
            Case 2 : Return SHA256.Create()
            Case 3 : Return SHA384.Create()
            Case Else : Return SHA512.Create()
        End Select
    End Function

    Private Function ToHex(Hash As Byte()) As String
        Return BitConverter.ToString(Hash).Replace("-", "").ToLower()
    End Function

    ''' <summary>
    ''' Lowercase hex of the hash of the UTF-8 text; Nothing counts as an empty text.
    ''' </summary>
    Public Function ComputeHashofText(Text As String, HashType As Integer) As String
        Using Algo As HashAlgorithm = CreateHash(HashType)
            Return ToHex(Algo.ComputeHash(Encoding.UTF8.GetBytes(Text & "")))
        End Using
    End Function

    Public Function ComputeHashofFile(FilePath As String, HashType As Integer) As String
        Using Algo As HashAlgorithm = CreateHash(HashType), Data As IO.FileStream = IO.File.OpenRead(FilePath)
            Return ToHex(Algo.ComputeHash(Data))
        End Using
    End Function

    ''' <summary>
    ''' AES with key and IV derived from the key text.
    ''' </summary>
    Private Function CreateAes(Key As String) As Aes
        Dim Algo As Aes = Aes.Create()
        Algo.Key = CreateHash(2).ComputeHash(Encoding.UTF8.GetBytes(Key))
        Algo.IV = CreateHash(0).ComputeHash(Encoding.UTF8.GetBytes(Key))
        Return Algo
    End Function

    ''' <summary>
    ''' The text is encrypted behind its MD5, so that DecrypString can tell a wrong key; Base64 keeps
    ''' the result on one line.
    ''' </summary>
    Public Function EncrypString(Key As String, Text As String) As String
        Dim Data As Byte() = Encoding.UTF8.GetBytes(ComputeHashofText(Text, 0) & Text)
        Using Algo As Aes = CreateAes(Key), Enc As ICryptoTransform = Algo.CreateEncryptor()
            Return Convert.ToBase64String(Enc.TransformFinalBlock(Data, 0, Data.Length))
        End Using
    End Function

    ''' <summary>
    ''' Returns "-1" for a wrong key or a damaged line.
    ''' </summary>
    Public Function DecrypString(Key As String, Text As String) As String
        Try
            Dim Data As Byte() = Convert.FromBase64String(Text)
            Using Algo As Aes = CreateAes(Key), Dec As ICryptoTransform = Algo.CreateDecryptor()
                Dim Plain As String = Encoding.UTF8.GetString(Dec.TransformFinalBlock(Data, 0, Data.Length))
                If Plain.Length < 32 OrElse Not ComputeHashofText(Plain.Substring(32), 0) = Plain.Substring(0, 32) Then Return "-1"
                Return Plain.Substring(32)
            End Using
        Catch ex As Exception
            Return "-1"
        End Try
    End Function

End Module
