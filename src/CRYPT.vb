''' <summary>
''' Turns strings into Base64 text by DES-encrypting their UTF-8 bytes, and reverses that, with the
''' key taken from the start of a caller-supplied passphrase. Every method follows one path:
''' passphrase to key bytes, a fixed IV, a CryptoStream writing into a MemoryStream, then Base64 or
''' UTF-8 conversion of the buffered result. Decrypt only recovers text made by Encrypt when given
''' the same passphrase, because both use the same IV and take the same leading characters of the
''' key. The 2-suffixed pair works the same way but takes two characters and a two-byte IV. No state
''' is shared between calls.
''' </summary>
Public Class CODEC
    Public Shared Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            ' The key is the UTF-8 bytes of at most the first 8 characters, and DES needs exactly
            ' 8 key bytes. A shorter passphrase, or one whose characters encode to more than one
            ' byte each, gives a different length and makes CreateEncryptor throw.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))

            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Text.Encoding.UTF8.GetBytes(strText)

            Dim ms As New System.IO.MemoryStream()
            ' The CryptoStream sits in write mode over the MemoryStream, so the ciphertext piles
            ' up in memory as the plaintext is written.
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock pads and writes the last block; without it the last block is left
            ' out of ms. With the default PKCS7 padding, 5 plaintext bytes become 8 ciphertext
            ' bytes (12 Base64 characters), and 8 bytes become 16.
            cs.FlushFinalBlock()

            Encrypt = Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            ' The bare Throw passes the original exception on with its stack trace intact.
            Throw 'If error occures pass it on to the caller
        End Try
    End Function
    Public Shared Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray() As Byte
        ReDim inputByteArray(strText.Length)

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))

            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            ' Text that is not valid Base64 fails here with a FormatException, which goes to the
            ' caller.
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New System.IO.MemoryStream()
            ' The decryptor removes the padding when FlushFinalBlock runs, so a wrong passphrase
            ' or altered text usually fails there rather than returning garbage.
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            ' The bytes are read back as UTF-8 to match how Encrypt turned the text into bytes.
            Decrypt = encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Throw 'If error occures pass it on to the caller
        End Try
    End Function

    ' two key
    Public Shared Function Encrypt2(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34}

        Try
            ' The key here is the UTF-8 bytes of at most the first two characters, paired with the
            ' two-byte IV above.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 2))

            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Text.Encoding.UTF8.GetBytes(strText)

            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()

            Encrypt2 = Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Throw 'If error occures pass it on to the caller
        End Try
    End Function
    Public Shared Function Decrypt2(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34}
        Dim inputByteArray() As Byte
        ReDim inputByteArray(strText.Length)

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 2))

            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            Decrypt2 = encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Throw 'If error occures pass it on to the caller
        End Try
    End Function

End Class

''' <summary>
''' Holds a control's paint colours for three states: normal, focus and pressed. Each state has the
''' same nine colours, and GlowCenter stands on its own.
''' </summary>
Public Class ColorSet
    ' control background - high
    Public BackgroundHigh As System.Drawing.Color
    ' control background - low
    Public BackgroundLow As System.Drawing.Color
    ' gloss - high
    Public ShineHigh As System.Drawing.Color
    ' gloss - low
    Public ShineLow As System.Drawing.Color
    ' highlight border - left
    Public BorderLeft As System.Drawing.Color
    ' highlight border - right
    Public BorderRight As System.Drawing.Color
    ' highlight border - top
    Public BorderTop As System.Drawing.Color
    ' highlight border - bottom
    Public BorderBottom As System.Drawing.Color
    ' default text color
    Public TextColor As System.Drawing.Color
    ''' <summary>
    ''' These nine fields have the same roles as the normal-state fields above, for when the control
    ''' has focus.
    ''' </summary>
    Public BackgroundHighFocus As System.Drawing.Color
    Public BackgroundLowFocus As System.Drawing.Color
    Public ShineHighFocus As System.Drawing.Color
    Public ShineLowFocus As System.Drawing.Color
    Public BorderLeftFocus As System.Drawing.Color
    Public BorderRightFocus As System.Drawing.Color
    Public BorderTopFocus As System.Drawing.Color
    Public BorderBottomFocus As System.Drawing.Color
    Public TextColorFocus As System.Drawing.Color
    ' control background - high
    Public BackgroundHighPressed As System.Drawing.Color
    ' control background - low
    Public BackgroundLowPressed As System.Drawing.Color
    ' gloss - high
    Public ShineHighPressed As System.Drawing.Color
    ' gloss - low
    Public ShineLowPressed As System.Drawing.Color
    ' highlight border - left
    Public BorderLeftPressed As System.Drawing.Color
    ' highlight border - right
    Public BorderRightPressed As System.Drawing.Color
    ' highlight border - top
    Public BorderTopPressed As System.Drawing.Color
    ' highlight border - bottom
    Public BorderBottomPressed As System.Drawing.Color
    ' default text color
    Public TextColorPressed As System.Drawing.Color
    ''' <summary>
    ''' Has no focus or pressed variant, unlike every other colour here.
    ''' </summary>
    Public GlowCenter As System.Drawing.Color
End Class
