''' <summary>
''' Converts between a coded ten-character string and a date, and rearranges characters in a string.
''' DecodeABCDate reads the eight characters at positions 1–4, 6–7 and 9–10, maps each back to a
''' digit and joins them as yyyy/MM/dd. DecodeABCDateObjAdd parses that text and adds a day count.
''' MidD swaps two characters and drops the string's tail.
''' </summary>
Module Module2
    Public Function DecodeABCDateObjAdd(ByVal indata As String, ByVal AddDate As Double) As Date
        Dim DDt As Date
        ' Input shorter than 10 characters yields the 1900/01/01 sentinel that TryWho compares
        ' against to report a bad stored value.
        If indata.Length < 10 Then Date.TryParse("1900/01/01", DDt) : Return DDt
        Date.TryParse(DecodeABCDate(indata), DDt)
        Date.TryParse(DateAdd(DateInterval.Day, AddDate, DDt), DDt)
        Return DDt
    End Function

    Public Function DecodeABCDate(ByVal indata As String) As String
        Dim aaa(10) As Int32
        Dim str5(10) As String
        If indata.Length < 10 Then Return ""
        For aaai = 1 To 4
            str5(aaai) = Mid(indata, aaai, 1)
        Next
        str5(5) = Mid(indata, 6, 1)
        str5(6) = Mid(indata, 7, 1)

        str5(7) = Mid(indata, 9, 1)
        str5(8) = Mid(indata, 10, 1)

        For aaai = 1 To 8
            ' Each character c becomes the digit (89 - Asc(c)) / 2 + 48, the inverse of
            ' EncodeDateABCQ; "Y" (89) gives 48, which is "0", and "G" (71) gives 57, which is
            ' "9".
            aaa(aaai) = (89 - Asc(str5(aaai))) / 2 + 48
        Next

        DecodeABCDate = Chr(aaa(1)) & Chr(aaa(2)) & Chr(aaa(3)) & Chr(aaa(4)) & "/" & Chr(aaa(5)) & Chr(aaa(6)) & "/" & Chr(aaa(7)) & Chr(aaa(8))
    End Function

    Public Function MidD(ByRef str5 As String) As String
        Dim i1 As Integer
        Dim str1, str2 As String
        Dim str3 As String
        ' Swaps the characters at positions 5 and 24 and drops the last five characters; strings
        ' of 29 characters or fewer give "".
        i1 = Len(str5) - 5
        If i1 > 24 Then
            str1 = Mid(str5, 5, 1)
            str2 = Mid(str5, 24, 1)
            str3 = Mid(str5, 1, 4) & str2 & Mid(str5, 6, 18) & str1 & Mid(str5, 25, i1 - 24)
        Else
            str3 = ""
        End If
        Return str3
    End Function

End Module
