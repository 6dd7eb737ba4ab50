' Stand-in for the outside "Encryption" helper library (Data, Symmetric, Hash) that the
' Registration form uses to keep component descriptions encrypted as hex text. The work is done
' by System.Security.Cryptography: Rijndael (AES block size) with a key hashed from the key text.

Imports System.Security.Cryptography
Imports System.Text

Namespace Encryption

    ''' <summary>
    ''' A run of bytes, made from text (UTF-8) or from hex, and read back as either.
    ''' </summary>
    Public Class Data

        Private m_Bytes As Byte()

        Public Sub New()
            m_Bytes = New Byte() {}
        End Sub

        Public Sub New(ByVal text As String)
            m_Bytes = Encoding.UTF8.GetBytes(If(text, ""))
        End Sub

        Friend Sub New(ByVal bytes As Byte())
            m_Bytes = bytes
        End Sub

        Friend ReadOnly Property Bytes() As Byte()
            Get
                Return m_Bytes
            End Get
        End Property

        ''' <summary>
        ''' The bytes as hex text, two digits a byte. Setting text that is not hex throws.
        ''' </summary>
        Public Property Hex() As String
            Get
                Return ToHex()
            End Get
            Set(ByVal value As String)
                value = If(value, "")
                If value.Length Mod 2 <> 0 Then
                    Throw New FormatException("Hex text must have two digits a byte.")
                End If
                Dim buf(value.Length \ 2 - 1) As Byte
                For i As Integer = 0 To buf.Length - 1
                    buf(i) = Convert.ToByte(value.Substring(i * 2, 2), 16)
                Next
                m_Bytes = buf
            End Set
        End Property

        Public Function ToHex() As String
            Dim sb As New StringBuilder(m_Bytes.Length * 2)
            For Each b As Byte In m_Bytes
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' The bytes read as UTF-8 text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Encoding.UTF8.GetString(m_Bytes)
        End Function

    End Class

    ''' <summary>
    ''' Symmetric encryption of Data with a key given as Data. Key and initialisation vector both
    ''' come from a SHA-384 hash of the key, so the same text and key always give the same hex (the
    ''' callers create it with useDefaultInitializationVector True and store no vector).
    ''' </summary>
    Public Class Symmetric

        Public Enum Provider
            Rijndael
        End Enum

        Private m_Provider As Provider
        Private m_bUseDefaultIV As Boolean

        Public Sub New(ByVal provider As Provider, ByVal useDefaultInitializationVector As Boolean)
            m_Provider = provider
            m_bUseDefaultIV = useDefaultInitializationVector
        End Sub

        Public Function Encrypt(ByVal d As Data, ByVal key As Data) As Data
            Using alg As SymmetricAlgorithm = CreateAlgorithm(key), enc As ICryptoTransform = alg.CreateEncryptor()
                Return New Data(enc.TransformFinalBlock(d.Bytes, 0, d.Bytes.Length))
            End Using
        End Function

        ''' <summary>
        ''' Gives the original Data back. A wrong key or damaged data throws CryptographicException.
        ''' </summary>
        Public Function Decrypt(ByVal encryptedData As Data, ByVal key As Data) As Data
            Using alg As SymmetricAlgorithm = CreateAlgorithm(key), dec As ICryptoTransform = alg.CreateDecryptor()
                Return New Data(dec.TransformFinalBlock(encryptedData.Bytes, 0, encryptedData.Bytes.Length))
            End Using
        End Function

        Private Shared Function CreateAlgorithm(ByVal key As Data) As SymmetricAlgorithm
            Dim hashed As Byte()
            Using sha As New SHA384Managed()
                hashed = sha.ComputeHash(key.Bytes)
            End Using
            Dim alg As New RijndaelManaged()
            alg.BlockSize = 128
            alg.Mode = CipherMode.CBC
            alg.Padding = PaddingMode.PKCS7
            Dim k(31) As Byte
            Dim iv(15) As Byte
            Buffer.BlockCopy(hashed, 0, k, 0, 32)
            Buffer.BlockCopy(hashed, 32, iv, 0, 16)
            alg.Key = k
            alg.IV = iv
            Return alg
        End Function

    End Class

    ''' <summary>
    ''' A hash algorithm choice. The callers create one and use it no further.
    ''' </summary>
    Public Class Hash

        Public Enum Provider
            SHA512
        End Enum

        Private m_Provider As Provider

        Public Sub New(ByVal provider As Provider)
            m_Provider = provider
        End Sub

    End Class

End Namespace
