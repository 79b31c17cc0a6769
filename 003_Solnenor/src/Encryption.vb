Imports System.IO
Imports System.Security.Cryptography


Public Class Encryption

    Private Shared DES As New TripleDESCryptoServiceProvider
    Private Shared MD5 As New MD5CryptoServiceProvider

    ' DES requires an initialization vector
    Private Vector As Byte() = {18, 68, 22, 238, 136, 21, 221, 65}

    Public Sub New()
    End Sub


    Public Function EncryptBad(ByVal inName As String) As String
        Try
            ' Use input key to create the symmetric key
            Dim Key As Byte() = CreateKey("hjdgsgfz")
            ' byte array where the characters of the input bytes will be entered
            Dim buffer As Byte()

            ' byte array of chars for input file, block by block
            Dim src(4096) As Byte
            Dim totBytesRead As Long = 0

            ' Convert the string to an array of bytes
            ReDim buffer(inName.Length - 1)
            Dim ascnet As New System.Text.ASCIIEncoding
            Dim readcount As Integer = 0
            ascnet.GetBytes(inName, readcount, inName.Length, buffer, readcount)
            Dim MemStreamIn As MemoryStream = New MemoryStream(buffer)

            ' Setup a stream for the output file
            Dim MemStreamOut As MemoryStream = New MemoryStream
            MemStreamOut.SetLength(0)

            Dim FileLength As Long = MemStreamIn.Length

            ' Create the encryption program
            Dim DESprovider As New DESCryptoServiceProvider
            Dim StrmEncoder As New CryptoStream(MemStreamOut, DESprovider.CreateEncryptor(Key, Me.Vector), CryptoStreamMode.Write)
            ' Process blocksize bytes at a time
            ' Continue until no more bytes can be read from the file
            While (totBytesRead < FileLength)
                Dim bytesRead As Integer = MemStreamIn.Read(src, 0, 4096)
                StrmEncoder.Write(src, 0, bytesRead)
                totBytesRead = Convert.ToInt32(totBytesRead + ((bytesRead / DESprovider.BlockSize) * DESprovider.BlockSize))
            End While

            ' Fill the final block and finish the encryption
            StrmEncoder.Close()

            Return ByteArrayToHexString(MemStreamOut.ToArray)
        Catch e As Exception
            MsgBox(e.Message)
        End Try
        Return Nothing
    End Function
    Public Function DecryptBas(ByVal inName As String) As String
        Try
            ' Use input key to create the symmetric key
            Dim Key As Byte() = CreateKey("hjdgsgfz")
            ' byte array where the characters of the input bytes will be entered
            Dim buffer As Byte()

            ' byte array of chars for input file, block by block
            Dim src(4096) As Byte
            Dim totBytesRead As Long = 0


            ' Convert the string to an array of bytes
            ReDim buffer(inName.Length - 1)
            Dim ascnet As New System.Text.ASCIIEncoding
            Dim readcount As Integer = 0
            ascnet.GetBytes(inName, readcount, inName.Length, buffer, readcount)

            buffer = StringToByteArray(inName)
            buffer = HexStringToByteArray(inName)


            ' Setup a stream for reading the input
            Dim MemStreamIn As MemoryStream = New MemoryStream(buffer)

            ' Setup a stream for the output file
            Dim MemStreamOut As MemoryStream = New MemoryStream
            MemStreamOut.SetLength(0)

            Dim FileLength As Long = MemStreamIn.Length

            ' Create the DEScryption program
            Dim DESprovider As New DESCryptoServiceProvider
            Dim StrmDEScoder As New CryptoStream(MemStreamOut, DESprovider.CreateDecryptor(Key, Me.Vector), CryptoStreamMode.Write)
            ' Process blocksize bytes at a time
            ' Continue until no more bytes can be read from the file
            While (totBytesRead < FileLength)
                Dim bytesRead As Integer = MemStreamIn.Read(src, 0, 4096)
                StrmDEScoder.Write(src, 0, bytesRead)
                totBytesRead = Convert.ToInt32(totBytesRead + ((bytesRead / DESprovider.BlockSize) * DESprovider.BlockSize))
                Console.WriteLine("Processed {0} bytes, {1} bytes total", bytesRead, totBytesRead)
            End While
            StrmDEScoder.Close()

            Return ByteArrayToString(MemStreamOut.ToArray)
        Catch e As Exception
            MsgBox(e.Message + "Please ensure that you are using the correct password")
        End Try
        Return Nothing
    End Function
    Private Shared Function CreateKey(ByVal strKey As String) As Byte()

        Dim AsciiBytes(strKey.Length) As Byte
        Dim FinalBytes() As Byte
        Dim AsciiEncoding As New System.Text.ASCIIEncoding
        Dim readcount As Integer = 0
        AsciiEncoding.GetBytes(strKey, readcount, strKey.Length, AsciiBytes, readcount)
        ' Now we have the key in bytes, hash it
        Dim SHA1 As New SHA1CryptoServiceProvider
        FinalBytes = SHA1.ComputeHash(AsciiBytes)

        ' Take as many bytes of the hash as the key has characters
        Dim PaddedAsciiHash(strKey.Length - 1) As Byte
        Dim i As Integer
        For i = 0 To strKey.Length - 1
            PaddedAsciiHash(i) = FinalBytes(i)
        Next
        Return PaddedAsciiHash
    End Function

    Public Shared Sub EncryptString(ByVal aString As String, ByVal aKey As String)
        ' Use input key to create the symmetric key
        Dim Key As Byte() = CreateKey(aKey)

    End Sub
    Private Shared Function ByteArrayToString(ByVal aByteArray As Byte()) As String
        Dim sOutBuff As String = Nothing
        For Each lByte As Byte In aByteArray
            sOutBuff = sOutBuff & ChrW(lByte)
        Next
        Return sOutBuff
    End Function
    Private Shared Function ByteArrayToHexString(ByVal aByteArray As Byte()) As String
        Dim sOutBuff As String = Nothing
        For Each lByte As Byte In aByteArray
            sOutBuff = sOutBuff & Hex(lByte).PadLeft(2, "0"c)
        Next
        Return sOutBuff
    End Function
    Private Shared Function HexStringToByteArray(ByVal Hex As String) As Byte()
        If Hex.Length Mod 2 <> 0 Then
            Throw New Exception("Invalid hax string: odd nr of characters")
        End If

        Dim sOutBuffSize As Integer = CInt(Math.Truncate(Hex.Length / 2))
        Dim sOutBuff As Byte()
        ReDim sOutBuff(sOutBuffSize - 1)
        Dim [cByte] As Byte
        Dim i As Integer
        Dim cByteBuff As String

        Dim h As Integer = 0

        For i = 0 To Hex.Length - 1 Step 2
            cByteBuff = Hex.ToLower.Substring(i, 2)
            [cByte] = CByte(Val("&h" & cByteBuff))
            sOutBuff(h) = [cByte]
            h += 1
        Next

        Return sOutBuff
    End Function

    Private Shared Function StringToByteArray(ByVal aString As String) As Byte()
        Dim sOutBuff As Byte()
        ReDim sOutBuff(aString.Length - 1)
        For i As Integer = 0 To aString.Length - 1
            sOutBuff(i) = CByte(Val(aString(i)))
        Next
        Return sOutBuff
    End Function

    Public Shared Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(value))
    End Function

    Public Shared Function Encrypt(ByVal stringToEncrypt As String, ByVal key As String) As String
        If stringToEncrypt Is Nothing Or stringToEncrypt = "" Then
            Return ""
        End If

        DES.Key = MD5Hash(key)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(stringToEncrypt)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    Public Shared Function Decrypt(ByVal encryptedString As String, ByVal key As String) As String
        If encryptedString Is Nothing Or encryptedString = "" Then
            Return ""
        End If

        DES.Key = MD5Hash(key)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(encryptedString)
        Return System.Text.Encoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

End Class
