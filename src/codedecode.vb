Option Strict Off

Imports System.IO
Imports System.Security.Cryptography

Module codedecode
#Region "Verschlüsselung/Entschlüsselung "

    ''' <summary>
    ''' Only the first eight characters of the key are used, as DES takes an eight-byte key; the
    ''' init vector must likewise encode to eight bytes.
    ''' </summary>
    Private Const privKey As String = "<ENCRYPTION_KEY_PLACEHOLDER>"
    Private Const privInitVector As String = "<INIT_VECTOR_PLACEHOLDER>"

    ''' <summary>Verschlüsseln, das Eingabedatum ist 'suppliedDate'.</summary>
    Friend Function lifeencode(inpstr As String, Optional ByVal suppliedDate As Object = Nothing) As String
        Dim strOutput As String
        Dim ldate As Date = Now()
        ' A missing or non-date argument falls back to the current time.
        If IsDate(suppliedDate) Then
            ldate = CDate(suppliedDate)
        End If

        ' The token is the encrypted seconds since midnight followed by the encrypted text; e.g.
        ' 14:30:05 gives 52205, at most five digits, which pads to one eight-byte block and so
        ' always to 12 Base64 characters.
        strOutput = Encrypt(
                            CLng(ldate.Hour * 60 * 60 +
                                 ldate.Minute * 60 + ldate.Second).ToString
                            ) & Encrypt(inpstr)
        Return strOutput
    End Function

    '''<summary>Entschlüsseln, Zeitdifferenz max. dauer (in Minuten)</summary>
    Friend Function lifedecode(inpstr As String, dauer As Integer) As String
        Dim wert, differenz As Long
        Dim schl As String
        Dim snow As Date
        Dim stmin As String
        ' The first 12 characters hold the time block written by lifeencode; everything after them
        ' is the encrypted payload.
        schl = Decrypt(Left(inpstr, 12))
        snow = Now()
        wert = CLng(schl)
        differenz = snow.Hour * 60 * 60 + snow.Minute * 60 + snow.Second
        ' Rejected when the stamp lies after the current time, as across midnight, or is more than
        ' dauer minutes old; e.g. stamp 52205, now 52500, dauer 5 gives 295 seconds, within 300,
        ' so the payload is decrypted.
        If (differenz < wert) Or ((differenz - wert) > (60 * dauer)) Then
            'Zeit abgelaufen
            stmin = ""
        Else
            stmin = Decrypt(Mid(inpstr, 13))
        End If
        ' An expired token yields an empty string, while input that is not valid Base64 or whose
        ' time block is not a number throws instead.
        Return stmin
    End Function
    ''' <summary>
    ''' Encrypts the UTF-8 bytes with DES under the module key and vector and returns Base64;
    ''' DESCryptoServiceProvider defaults to CBC with PKCS7 padding, so the ciphertext is always a
    ''' whole number of eight-byte blocks.
    ''' </summary>
    Friend Function Encrypt(strText As String) As String
        Dim byKey() As Byte = System.Text.Encoding.UTF8.GetBytes(Left(privKey, 8))
        Dim InitVectorBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(privInitVector)
        Dim inputByteArray() As Byte
        Dim strOutput As String
        Dim baos As New System.IO.MemoryStream
        Dim des As New System.Security.Cryptography.DESCryptoServiceProvider
        inputByteArray = Text.Encoding.UTF8.GetBytes(strText)
        Dim cs As New CryptoStream(baos, des.CreateEncryptor(byKey, InitVectorBytes), CryptoStreamMode.Write)
        cs.Write(inputByteArray, 0, inputByteArray.Length)
        ' FlushFinalBlock writes the padded last block; without it the output would lack its final
        ' bytes.
        cs.FlushFinalBlock()

        strOutput = Convert.ToBase64String(baos.ToArray())
        Return strOutput
    End Function

    ''' <summary>
    ''' Reverses Encrypt with the same key and vector; a wrong key or damaged input usually fails at
    ''' FlushFinalBlock with a CryptographicException over invalid padding.
    ''' </summary>
    Friend Function Decrypt(strText As String) As String
        Dim byKey() As Byte = System.Text.Encoding.UTF8.GetBytes(Left(privKey, 8))
        Dim InitVectorBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(privInitVector)
        Dim inputByteArray() As Byte
        Dim strOutput As String
        Dim baos As New System.IO.MemoryStream
        Dim des As New System.Security.Cryptography.DESCryptoServiceProvider
        ReDim inputByteArray(strText.Length())
        Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
        inputByteArray = Convert.FromBase64String(strText)
        Dim cs As New CryptoStream(baos, des.CreateDecryptor(byKey, InitVectorBytes), CryptoStreamMode.Write)
        cs.Write(inputByteArray, 0, inputByteArray.Length)
        cs.FlushFinalBlock()

        strOutput = enc.GetString(baos.ToArray())
        Return strOutput
    End Function
#End Region

End Module
