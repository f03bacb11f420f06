Imports System.IO
Imports System.Xml
Imports SelvaLia.Encryption

''' <summary>
''' Wraps the Symmetric Rijndael class to encrypt and decrypt strings, streams and files. Text files
''' hold a base64 IV, a comma, then base64 ciphertext, and LoadString and LoadByte read them back.
''' Binary files hold the raw IV bytes followed by the ciphertext bytes, and LoadBinary reads them
''' back. When a key or IV argument is Nothing, GetKey and GetIV supply the module's built-in
''' values.
''' </summary>
Public Module XMLUtil
    ''' <summary>
    ''' Uses the default key and the default IV, so equal inputs always give equal output; Load
    ''' reverses it.
    ''' </summary>
    Function Save(ByVal text As String) As String
        Return Encrypt(text)

    End Function
    ''' <summary>
    ''' The Symmetric instance here only draws a fresh IV. The file is written under the default key
    ''' with that IV in front. Base64 never contains a comma, so LoadString can split safely at the
    ''' first comma.
    ''' </summary>
    Public Sub SaveXML(ByVal doc As XmlDocument, ByVal filename As String)
        Dim clear As String = doc.OuterXml

        Dim writer As New StreamWriter(filename)
        Dim CypherText As String
        Dim aes As New Symmetric(Symmetric.Provider.Rijndael, True)
        aes.KeySizeBytes = 16
        Dim ivDataBytes As Data = aes.RandomInitializationVector
        CypherText = Encrypt(clear, Nothing, ivDataBytes.Base64)
        writer.Write(ivDataBytes.Base64)
        writer.Write(",")
        writer.Write(CypherText)
        writer.Close()
    End Sub
    ''' <summary>
    ''' Writes the same IV-comma-ciphertext layout as SaveXML, but for an arbitrary string, so
    ''' LoadString reads it back.
    ''' </summary>
    Public Sub SaveString(ByVal filetext As String, ByVal filename As String)


        Dim writer As New StreamWriter(filename)

        Dim aes As New Symmetric(Symmetric.Provider.Rijndael, True)
        aes.KeySizeBytes = 16
        Dim ivDataBytes As Data = aes.RandomInitializationVector
        filetext = Encrypt(filetext, Nothing, ivDataBytes.Base64)
        writer.Write(ivDataBytes.Base64)
        writer.Write(",")
        writer.Write(filetext)
        writer.Close()
    End Sub
    ''' <summary>
    ''' An empty path returns before any output file is created. Otherwise the file's contents are
    ''' encrypted with the default key in the text layout.
    ''' </summary>
    Public Sub SaveFile(ByVal clearFile As String, ByVal cypherfile As String)
        If clearFile = "" Then Exit Sub
        Dim fInfo As New FileInfo(clearFile)
        Dim fstream As FileStream = fInfo.OpenRead()
        Dim writer As New StreamWriter(cypherfile)
        Dim CypherText As String
        Dim aes As New Symmetric(Symmetric.Provider.Rijndael, True)
        aes.KeySizeBytes = 16
        Dim ivDataBytes As Data = aes.RandomInitializationVector
        CypherText = Encrypt(fstream, Nothing, ivDataBytes.Base64)
        writer.Write(ivDataBytes.Base64)
        writer.Write(",")
        writer.Write(CypherText)
        writer.Close()
        fstream.Close()

    End Sub
    ''' <summary>
    ''' Works like SaveFile but with a random key. The file stores only the IV, so the returned
    ''' base64 key is the sole way to decrypt, for example with LoadByte.
    ''' </summary>
    Public Function SaveNew(ByVal clearFile As String, ByVal cypherfile As String) As String
        If clearFile = "" Then Return ""
        Dim fInfo As New FileInfo(clearFile)
        Dim fstream As FileStream = fInfo.OpenRead()

        Dim writer As New StreamWriter(cypherfile)
        Dim CypherText As String
        Dim aes As New Symmetric(Symmetric.Provider.Rijndael, True)
        aes.KeySizeBytes = 16
        Dim ivDataBytes As Data = aes.RandomInitializationVector
        Dim key As Data = aes.RandomKey
        CypherText = Encrypt(fstream, key.Base64, ivDataBytes.Base64)
        writer.Write(ivDataBytes.Base64)
        writer.Write(",")
        writer.Write(CypherText)
        writer.Close()
        fstream.Close()
        Return key.Base64
    End Function
    ''' <summary>
    ''' Writes the IV and the ciphertext back to back with no separator. LoadBinary takes exactly
    ''' the first 16 bytes as the IV, so the IV length must stay 16. Returns the random key in
    ''' base64.
    ''' </summary>
    Public Function SaveBinary(ByVal clearFile As String, ByVal cypherfile As String) As String
        If clearFile = "" Then Return ""
        Dim fInfo As New FileInfo(clearFile)
        Dim fstream As FileStream = fInfo.OpenRead()

        Dim writer As New FileInfo(cypherfile)
        Dim outstream As FileStream = writer.Create()
        Dim CypherText As Data
        Dim aes As New Symmetric(Symmetric.Provider.Rijndael, True)
        aes.KeySizeBytes = 16
        Dim ivDataBytes As Data = aes.RandomInitializationVector
        Dim key As Data = aes.RandomKey
        CypherText = EncryptData(fstream, key.Base64, ivDataBytes.Base64)
        outstream.Write(ivDataBytes.Bytes, 0, ivDataBytes.Bytes.Length)
        outstream.Write(CypherText.Bytes, 0, CypherText.Bytes.Length)

        outstream.Close()
        fstream.Close()
        Return key.Base64
    End Function


    Public Function Load(ByVal text As String) As String
        Return Decrypt(text)
    End Function
    ''' <summary>
    ''' Content starting with "&lt;" is treated as plain XML and returned unchanged. A comma at
    ''' index 0, or no comma at all, falls back to the default IV. For example, "AAA=,BBB" decrypts
    ''' "BBB" with IV "AAA=".
    ''' </summary>
    Public Function LoadString(ByVal filename As String) As String
        Dim info As New FileInfo(filename)
        Dim reader As StreamReader = info.OpenText
        Dim cypherText As String = reader.ReadToEnd
        reader.Close()
        If cypherText.StartsWith("<") Then
            Return cypherText
        End If
        If cypherText.IndexOf(",") > 0 Then
            Dim index As Integer = cypherText.IndexOf(",")
            Return Decrypt(cypherText.Substring(index + 1), , cypherText.Substring(0, index))
        Else
            Return Decrypt(cypherText)
        End If
    End Function
    ''' <summary>
    ''' Same parsing as LoadString, but it uses the caller's key and returns raw bytes. Plain XML
    ''' content yields Nothing instead of text.
    ''' </summary>
    Public Function LoadByte(ByVal filename As String, ByVal key As String) As Byte()
        Dim info As New FileInfo(filename)
        Dim reader As StreamReader = info.OpenText
        Dim cypherText As String = reader.ReadToEnd
        reader.Close()
        If cypherText.StartsWith("<") Then
            Return Nothing
        End If
        If cypherText.IndexOf(",") > 0 Then
            Dim index As Integer = cypherText.IndexOf(",")
            Return DecryptByte(cypherText.Substring(index + 1), key, cypherText.Substring(0, index))
        Else
            Return DecryptByte(cypherText, key)
        End If
    End Function
    ''' <summary>
    ''' Reading the IV first leaves the stream positioned at the ciphertext for the stream overload
    ''' of DecryptByte. Finally closes the file even when decryption throws.
    ''' </summary>
    Public Function LoadBinary(ByVal filename As String, ByVal key As String) As Byte()
        Dim info As New FileInfo(filename)
        Dim stream As FileStream = info.OpenRead
        Dim ivbuffer As Byte() = New Byte(15) {}
        stream.Read(ivbuffer, 0, ivbuffer.Length)
        Dim ivData As New Data(ivbuffer)
        Try
            Return DecryptByte(stream, key, ivData.Base64)
        Finally
            stream.Close()
        End Try
    End Function
    ''' <summary>
    ''' Accepts both SaveXML output and unencrypted XML, thanks to the "&lt;" check in LoadString.
    ''' LoadXml throws if the decrypted text is not well-formed XML.
    ''' </summary>
    Public Function LoadXML(ByVal filename As String) As XmlDocument
        Dim xml As New XmlDocument
        Dim text As String = LoadString(filename)
        xml.LoadXml(text)
        Return xml

    End Function
    ''' <summary>
    ''' Returns a fresh instance's key and IV as "key,iv" in base64, the same comma layout the
    ''' loaders split on.
    ''' </summary>
    Public Function GenerateKey() As String
        Dim aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Dim encryptedData As Data = aes.Encrypt(New Data("Test"))
        Return aes.Key.ToBase64 + "," + aes.IntializationVector.ToBase64
    End Function

#Region "String Encryption"
    ''' <summary>
    ''' Nothing for Key64 or IV64 selects the module defaults. The result is base64 ciphertext.
    ''' </summary>
    Public Function Encrypt(ByVal PlainText As String, Optional ByVal Key64 As String = Nothing, Optional ByVal IV64 As String = Nothing) As String
        Dim Aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Aes.IntializationVector = GetIV(IV64)
        Dim encryptedData As Data = Aes.Encrypt(New Data(PlainText), GetKey(Key64))
        Return encryptedData.ToBase64
    End Function
    ''' <summary>
    ''' Same as the string overload, but the plaintext comes from a stream.
    ''' </summary>
    Public Function Encrypt(ByVal PlainText As IO.Stream, Optional ByVal Key64 As String = Nothing, Optional ByVal IV64 As String = Nothing) As String
        Dim Aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Aes.IntializationVector = GetIV(IV64)
        Dim encryptedData As Data = Aes.Encrypt(PlainText, GetKey(Key64))
        Return encryptedData.ToBase64
    End Function
    ''' <summary>
    ''' Returns Data rather than base64 so SaveBinary can write the raw ciphertext bytes.
    ''' </summary>
    Public Function EncryptData(ByVal PlainText As IO.Stream, Optional ByVal Key64 As String = Nothing, Optional ByVal IV64 As String = Nothing) As Data
        Dim Aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Aes.IntializationVector = GetIV(IV64)
        Return Aes.Encrypt(PlainText, GetKey(Key64))
    End Function

    ''' <summary>
    ''' The key and IV must match the ones used to encrypt, or decryption fails or yields garbage.
    ''' </summary>
    Public Function Decrypt(ByVal CypherText As String, Optional ByVal Key64 As String = Nothing, Optional ByVal IV64 As String = Nothing) As String
        Dim Aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Aes.IntializationVector = GetIV(IV64)
        Dim encryptedData As New Data
        ' Turns spaces back into "+", so base64 whose "+" signs were changed to spaces, as URL or
        ' form decoding does, still parses.
        encryptedData.Base64 = CypherText.Replace(" ", "+")
        Dim DecryptedData As Data = Aes.Decrypt(encryptedData, GetKey(Key64))
        Return DecryptedData.Text
    End Function
    ''' <summary>
    ''' Same as Decrypt but returns the plaintext bytes, for content that is not text.
    ''' </summary>
    Public Function DecryptByte(ByVal CypherText As String, Optional ByVal Key64 As String = Nothing, Optional ByVal IV64 As String = Nothing) As Byte()
        Dim Aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Aes.IntializationVector = GetIV(IV64)
        Dim encryptedData As New Data
        encryptedData.Base64 = CypherText.Replace(" ", "+")
        Dim DecryptedData As Data = Aes.Decrypt(encryptedData, GetKey(Key64))
        Return DecryptedData.Bytes
    End Function
    ''' <summary>
    ''' Decrypts whatever remains in the stream from its current position onward.
    ''' </summary>
    Public Function DecryptByte(ByVal CypherText As IO.Stream, Optional ByVal Key64 As String = Nothing, Optional ByVal IV64 As String = Nothing) As Byte()
        Dim Aes As Symmetric = New Symmetric(Symmetric.Provider.Rijndael, True)
        Aes.IntializationVector = GetIV(IV64)
        Dim DecryptedData As Data = Aes.Decrypt(CypherText, GetKey(Key64))
        Return DecryptedData.Bytes
    End Function


    ''' <summary>
    ''' Only Nothing selects the built-in key. Any other string is used as given.
    ''' </summary>
    Private Function GetKey(ByVal Key64 As String) As Data
        Dim keydata As New Data
        If Key64 Is Nothing Then
            keydata.Base64 = "sJPONZR5I8oXPGP5Z+1LcA=="
        Else
            keydata.Base64 = Key64
        End If
        Return keydata

    End Function
    ''' <summary>
    ''' Every caller passing Nothing shares this fixed IV, so their ciphertexts for equal plaintext
    ''' match.
    ''' </summary>
    Private Function GetIV(ByVal IV64 As String) As Data
        Dim IVdata As New Data
        If IV64 Is Nothing Then
            IVdata.Base64 = "D8eRWLJDi9vyv0obzLk2vg=="
        Else
            IVdata.Base64 = IV64
        End If

        Return IVdata
    End Function

#End Region

End Module
