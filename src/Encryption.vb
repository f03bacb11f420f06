Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Encryption

    ''' <summary>
    ''' Bytes that can be read and written as Base64 or UTF-8 text.
    ''' </summary>
    Public Class Data
        ''' <summary>
        ''' Starts as an empty array rather than Nothing, so Base64 and Text of a new Data give
        ''' empty strings instead of throwing.
        ''' </summary>
        Public Property Bytes As Byte() = New Byte() {}

        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String)
            ' Goes through the Text setter, so Bytes holds the UTF-8 encoding; "é" becomes two
            ' bytes.
            Me.Text = text
        End Sub
        Public Sub New(ByVal b As Byte())
            Bytes = b
        End Sub

        Public Property Base64 As String
            Get
                Return Convert.ToBase64String(Bytes)
            End Get
            Set(value As String)
                ' Text that is not valid Base64 throws FormatException, and Bytes keeps its old
                ' value.
                Bytes = Convert.FromBase64String(value)
            End Set
        End Property
        Public Function ToBase64() As String
            Return Base64
        End Function
        Public Property Text As String
            Get
                ' Byte runs that are not valid UTF-8 come back as replacement characters, so
                ' cipher output should travel as Base64, not Text.
                Return Encoding.UTF8.GetString(Bytes)
            End Get
            Set(value As String)
                Bytes = Encoding.UTF8.GetBytes(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Symmetric encryption with the framework's Rijndael (AES). A key or initialization vector of
    ''' another length than the cipher needs is padded with zeros or cut, so an empty key works.
    ''' </summary>
    Public Class Symmetric
        Public Enum Provider
            Rijndael
        End Enum

        Private _key As Data
        Private _iv As Data
        ''' <summary>
        ''' Cipher sets KeySize to this value times eight, so Rijndael accepts only 16, 24 or 32;
        ''' any other value throws when a cipher is made.
        ''' </summary>
        Public Property KeySizeBytes As Integer = 16

        Public Sub New(ByVal p As Provider, ByVal useDefaultInitializationVector As Boolean)
            ' Without the flag, _iv stays Nothing until the first read of IntializationVector
            ' draws a random one.
            If useDefaultInitializationVector Then _iv = New Data(New Byte(15) {})
        End Sub

        Public Property Key As Data
            Get
                ' Reading Key before one is set makes and keeps a random key. Encrypt(d) then uses
                ' a key the caller must read back from Key to decrypt.
                If _key Is Nothing Then RandomKey()
                Return _key
            End Get
            Set(value As Data)
                _key = value
            End Set
        End Property
        Public Property IntializationVector As Data
            Get
                If _iv Is Nothing Then RandomInitializationVector()
                Return _iv
            End Get
            Set(value As Data)
                _iv = value
            End Set
        End Property

        Public Function RandomKey() As Data
            _key = New Data(RandomBytes(KeySizeBytes))
            Return _key
        End Function
        Public Function RandomInitializationVector() As Data
            ' 16 bytes matches the cipher's default 128-bit block, the IV length that Cipher fits
            ' to.
            _iv = New Data(RandomBytes(16))
            Return _iv
        End Function
        Private Shared Function RandomBytes(ByVal count As Integer) As Byte()
            ' The upper bound count - 1 gives exactly count bytes; a count of zero gives an empty
            ' array.
            Dim b(count - 1) As Byte
            Using rng As New RNGCryptoServiceProvider
                rng.GetBytes(b)
            End Using
            Return b
        End Function
        Private Shared Function Fit(ByVal b As Byte(), ByVal size As Integer) As Byte()
            Dim r(size - 1) As Byte
            ' A 20-byte key fitted to 16 keeps its first 16 bytes. A 5-byte key gets 11 zero bytes
            ' after it.
            If b IsNot Nothing Then Array.Copy(b, r, Math.Min(b.Length, size))
            Return r
        End Function
        Private Function Cipher() As SymmetricAlgorithm
            Dim c As SymmetricAlgorithm = New RijndaelManaged
            c.KeySize = KeySizeBytes * 8
            c.Key = Fit(Key.Bytes, KeySizeBytes)
            c.IV = Fit(IntializationVector.Bytes, 16)
            Return c
        End Function
        Private Function Transform(ByVal input As Stream, ByVal t As ICryptoTransform) As Data
            Using output As New MemoryStream
                ' Disposing the CryptoStream writes the final padded block into output, so ToArray
                ' must come after this Using block ends.
                Using cs As New CryptoStream(output, t, CryptoStreamMode.Write)
                    ' Copying starts at the stream's current position, not necessarily its
                    ' beginning.
                    input.CopyTo(cs)
                End Using
                Return New Data(output.ToArray)
            End Using
        End Function

        Public Function Encrypt(ByVal d As Data) As Data
            Return Encrypt(d, Key)
        End Function
        Public Function Encrypt(ByVal d As Data, ByVal k As Data) As Data
            Return Encrypt(New MemoryStream(d.Bytes), k)
        End Function
        Public Function Encrypt(ByVal s As Stream, ByVal k As Data) As Data
            ' Stores k as the instance key, so later calls to Encrypt(d) and reads of Key use it
            ' too.
            Key = k
            Using c = Cipher()
                Return Transform(s, c.CreateEncryptor)
            End Using
        End Function
        Public Function Decrypt(ByVal d As Data, ByVal k As Data) As Data
            Return Decrypt(New MemoryStream(d.Bytes), k)
        End Function
        Public Function Decrypt(ByVal s As Stream, ByVal k As Data) As Data
            ' With a wrong key or damaged data, the padding check typically fails and throws a
            ' CryptographicException when Transform closes the CryptoStream.
            Key = k
            Using c = Cipher()
                Return Transform(s, c.CreateDecryptor)
            End Using
        End Function
    End Class

End Namespace
