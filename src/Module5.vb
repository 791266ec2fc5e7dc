Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Verifies a DSA signature over a user name. UserCheck and UserCheck6 wrap the given key text in
''' DSAKeyValue tags and load it as a public key. They turn the hex signature string into bytes with
''' StrToArray and pass them with the UTF-16 bytes of the name to DSAVerifyData. ArrayToStr does the
''' reverse hex conversion.
''' </summary>
Module Module5
    Private Const AscA10 As Integer = &H37
    Private Const Asc0 As Integer = &H30

    ''' <summary>
    ''' Writes each byte as two uppercase hex digits, high nibble first; 0xA5 gives "A5", because 10
    ''' + &amp;H37 = 65, which is "A".
    ''' </summary>
    Private Function ArrayToStr(ByVal myarray As Object) As String
        Dim hh As Integer
        Dim hh2 As Integer
        Dim atoz As Integer
        Dim byou As String
        byou = ""
        With myarray
            For hh = 0 To (.Length() - 1)
                hh2 = Int(myarray(hh) And &HF0)
                hh2 >>= 4
                If hh2 > 9 Then atoz = AscA10 Else atoz = Asc0
                byou = byou & Chr(hh2 + atoz)
                hh2 = Int(myarray(hh) And &HF)
                If hh2 > 9 Then atoz = AscA10 Else atoz = Asc0
                byou = byou & Chr(hh2 + atoz)
            Next
        End With
        ArrayToStr = byou
    End Function

    ''' <summary>
    ''' Parses pairs of uppercase hex digits into bytes; "1F" gives 1 * 16 + 15 = 31.
    ''' </summary>
    Private Function StrToArray(ByVal text1 As String) As System.Array
        Dim ii As Integer
        Dim hans As Integer
        Dim h2 As Byte
        Dim t1 As String
        Dim byou As String
        ' The buffer holds 201 bytes, and any failure while parsing sets byou to "00", so the
        ' result is then the first two buffer entries.
        Dim cocomozk(200) As Byte
        ' With 80 hex characters, hans is 39 and 40 bytes are parsed.
        hans = Len(text1) / 2 - 1
        byou = ""
        Try
            For ii = 0 To hans
                t1 = Mid$(text1, (ii + ii) + 1, 1)
                If t1 > "9" Then
                    h2 = (Asc(t1) - AscA10) * &H10
                Else
                    h2 = (Asc(t1) - Asc0) * &H10
                End If
                t1 = Mid$(text1, (ii + ii) + 2, 1)
                If t1 > "9" Then
                    h2 = h2 + (Asc(t1) - AscA10)
                Else
                    h2 = h2 + (Asc(t1) - Asc0)
                End If
                cocomozk(ii) = h2
                byou = byou & Chr(h2)
            Next
        Catch
            byou = "00"
        End Try
        Dim myarray As System.Array
        ' The array length follows the number of characters collected in byou, one per parsed
        ' byte.
        myarray = Array.CreateInstance(GetType(Byte), Len(byou))
        For ii = 0 To Len(byou) - 1
            myarray.SetValue(cocomozk(ii), ii)
        Next
        StrToArray = myarray
    End Function

    ''' <summary>
    ''' Returns True only when the signature verifies; an empty PassWd or a CryptographicException
    ''' from loading the key ends the function without a Return, which yields False.
    ''' </summary>
    Public Function UserCheck(ByVal UserName2 As String, ByVal PassWd As String, ByVal DSAKey As String) As Boolean
        Dim dsa As New DSACryptoServiceProvider
        Dim publicOnlyKey As String
        Dim cripp() As Byte
        Dim enc As Encoding = Encoding.GetEncoding("unicode")
        Dim Param As DSAParameters
        publicOnlyKey = "<DSAKeyValue>" & DSAKey & "</DSAKeyValue>"
        Dim pass21 As String
        pass21 = UserName2
        If (PassWd.Length > 0) Then
            cripp = StrToArray(PassWd)
            Try
                dsa.FromXmlString(publicOnlyKey)
                ' Passing False exports only the public parameters, which is all that verification
                ' needs.
                Param = dsa.ExportParameters(False)
                If DSAVerifyData(enc.GetBytes(pass21), cripp, Param) Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As CryptographicException
            End Try
        End If
    End Function

    Public Function UserCheck6(ByVal UserName2 As String, ByVal PassWd As String, ByVal DSAKey As String) As Boolean
        Dim dsa As New DSACryptoServiceProvider
        Dim publicOnlyKey As String
        Dim cripp() As Byte
        Dim enc As Encoding = Encoding.GetEncoding("unicode")
        Dim Param As DSAParameters
        ' Behaves as UserCheck, except that it sets its result explicitly on every path and writes
        ' the name bytes to the console.
        UserCheck6 = False
        publicOnlyKey = "<DSAKeyValue>" & DSAKey & "</DSAKeyValue>"
        Dim pass21 As String
        pass21 = UserName2
        If (PassWd.Length > 0) Then
            cripp = StrToArray(PassWd)
            Try
                dsa.FromXmlString(publicOnlyKey)
                Param = dsa.ExportParameters(False)
                Dim mummy As Byte() = enc.GetBytes(pass21)
                Console.WriteLine(mummy)
                If DSAVerifyData(mummy, cripp, Param) Then
                    UserCheck6 = True
                Else
                    UserCheck6 = False
                End If
            Catch ex As CryptographicException
            End Try
        Else
            UserCheck6 = False
        End If
    End Function

    ''' <summary>
    ''' A fresh provider imports the public parameters, and VerifyData hashes Data with SHA-1 before
    ''' checking SignedData; any CryptographicException gives False.
    ''' </summary>
    Private Function DSAVerifyData(ByVal Data As Byte(), ByVal SignedData As Byte(), ByVal DSAKeyInfo As DSAParameters) As Boolean
        Try
            Dim DSA As New DSACryptoServiceProvider()
            DSA.ImportParameters(DSAKeyInfo)
            Return DSA.VerifyData(Data, SignedData)
        Catch e As CryptographicException
            Return False
        End Try
    End Function

End Module
