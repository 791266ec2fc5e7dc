''' <summary>
''' Decides at startup whether the program runs registered, in trial, or with an expired trial,
''' using two string values under a per-user registry key. FirstStart first calls RegiIni, which on
''' a first run writes a marker and an encoded start date and copies default settings. Otherwise
''' TryWho reads both values and either checks the trial date or verifies a registration signature
''' through UserCheck. The FirstOpen flag set here is read later by FirstOpenSub.
''' </summary>
Module Module4
    Public GoodUser As Boolean
    Public Const EmptyStr As String = "empty"
    Public Const pSection As String = "DATA629"
    Public Const pKey1 As String = "DOC949"
    Public Const pKey2 As String = "DOC948"
    Dim FirstOpen As Boolean
    Public Sub FirstStart()
        GoodUser = False
        Dim UserOko, sally As Boolean
        Dim pcode As String
        ' Flags 2–5 are cleared on every start, so only the outcome below decides flag 4, which
        ' ends True for every unregistered outcome.
        Set_MuxF(2, False)
        Set_MuxF(3, False)
        Set_MuxF(4, False)
        Set_MuxF(5, False)
        FirstOpen = True
        ' RegiIni returns True only when a value was missing and has just been written, so a first
        ' run counts as unregistered and leaves FirstOpen False.
        If RegiIni() Then
            sally = Get_MuxF(4)
            If Not sally Then Set_MuxF(4, True)
            UserOko = False
            FirstOpen = False
        Else
            pcode = TryWho()
            If pcode = "tryover" Then
                sally = Get_MuxF(4)
                If Not sally Then Set_MuxF(4, True)
                UserOko = False
                FirstOpen = False
            ElseIf pcode = "tryuser" Then
                UserOko = False
                FirstOpen = False
            ElseIf pcode = "ErrorUser" Then
                UserOko = False
                FirstOpen = False
            Else
                UserOko = True
                GoodUser = True
                FirstOpen = True
            End If
        End If
        If Not UserOko Then
            sally = Get_MuxF(4)
            If Not sally Then Set_MuxF(4, True)
        End If
    End Sub

    Private Function TryWho() As String
        Dim pcode As String
        Dim pcode2 As String
        Dim iform As New Form9
        Dim pcode1 As String = EmptyStr
        ' If a read does not succeed, the value keeps EmptyStr, and that value does not match the
        ' trial marker.
        Dim pcode0 As String = EmptyStr
        Try
            Dim sobj As Object = CreateObject("WScript.Shell")
            pcode1 = sobj.RegRead("HKCU\Software\LANLARO\GlassClock\" & pSection & "\" & pKey1)
            pcode0 = sobj.RegRead("HKCU\Software\LANLARO\GlassClock\" & pSection & "\" & pKey2)
        Catch ex As ApplicationException
        End Try
        Dim Kigen, Save As Date
        ' With the trial marker set, expiry is the stored start date plus 14 days; a value that
        ' cannot be decoded gives the 1900/01/01 sentinel and becomes "ErrorUser".
        If pcode1 = "PXDW&ES" Then
            Date.TryParse("1900/01/01", Save)
            Kigen = DecodeABCDateObjAdd(pcode0, 14)
            If Kigen = Save Then
                TryWho = "ErrorUser"
            ElseIf Kigen < Now.Date Then
                TryWho = "tryover"
            Else
                TryWho = "tryuser"
            End If
        Else
            ' Otherwise pcode1 is taken as a user name, and its length chooses which text box of
            ' the unshown-to-user Form9 instance supplies the key text: 11 characters use
            ' TextBox4, any other length uses TextBox5.
            If pcode1.Length = 11 Then pcode2 = iform.TextBox4.Text Else pcode2 = iform.TextBox5.Text
            ' MidD rearranges the stored second value into the hex signature; an empty result
            ' means the value was too short and gives "ErrorUser".
            pcode = MidD(pcode0)
            If pcode.Length > 0 Then
                If UserCheck(pcode1, pcode, pcode2) Then
                    TryWho = pcode1
                Else
                    TryWho = "ErrorUser"
                End If
            Else
                TryWho = "ErrorUser"
            End If
        End If
    End Function

    Private Function RegiIni() As Boolean
        Dim str1, str2 As String
        str1 = EmptyStr
        str2 = EmptyStr
        Dim sobj As Object = CreateObject("WScript.Shell")
        Try
            ' Writing a value at each level of the path creates the keys if they are absent,
            ' before the two values are read.
            sobj.RegWrite("HKCU\Software\LANLARO\", 1, "REG_BINARY")
            sobj.RegWrite("HKCU\Software\LANLARO\GlassClock\", 1, "REG_BINARY")
            sobj.RegWrite("HKCU\Software\LANLARO\GlassClock\" & pSection & "\", 1, "REG_BINARY")
            ' A failed read leaves EmptyStr, which the check below treats as a first run.
            str1 = sobj.RegRead("HKCU\Software\LANLARO\GlassClock\" & pSection & "\" & pKey1)
            str2 = sobj.RegRead("HKCU\Software\LANLARO\GlassClock\" & pSection & "\" & pKey2)
        Catch ex As Exception
        End Try
        ' If either value is missing, the marker and an encoded start date are written, then the
        ' defaults are copied and saved; True is returned even if a write fails, because the inner
        ' Catch ends the block.
        If (str1 = EmptyStr) Or (str2 = EmptyStr) Then
            Try
                sobj.RegWrite("HKCU\Software\LANLARO\GlassClock\" & pSection & "\" & pKey1, "PXDW&ES", "REG_SZ")
                sobj.RegWrite("HKCU\Software\LANLARO\GlassClock\" & pSection & "\" & pKey2, EncodeDateABCQ(Now.Date), "REG_SZ")
                ' Each ValCopyXToU copy runs after its Ini call and before the SetRegi call that
                ' follows it.
                Ini_val2a()
                ValCopyXToU2()
                SetRegiFName()
                Ini_val3()
                ValCopyXToU3()
                SetRegiFNameA()
                setting3()
                ValCopyXToU4()
                SetRegiFName3NumM()
            Catch ex As Exception
            End Try
            Return True
        End If
        Return False
    End Function

#Region "DateYyyy Get"
    ''' <summary>
    ''' Copies the x-prefixed default display settings into the live fields; only X of CenterPos
    ''' entries 1–4 is copied.
    ''' </summary>
    Private Sub ValCopyXToU2()
        BackImageName = xBackImageName
        Hari1Name = xHari1Name
        Hari2Name = xHari2Name
        Hari3Name = xHari3Name
        GlassName = xGlassName
        GlassName2 = xGlassName2
        CenterPos(1).X = xCenterPos(1).X
        CenterPos(2).X = xCenterPos(2).X
        CenterPos(3).X = xCenterPos(3).X
        CenterPos(4).X = xCenterPos(4).X
        OpacityGlass = xOpacityGlass
        OpacityGlass2 = xOpacityGlass2
        OpacityBase = xOpacityBase
        AlarmBmpName = xAlarmBmpName
        TopMostEn = xTopMostEn
    End Sub

    ''' <summary>
    ''' Copies the five alarm slots 0–4 and the alarm sound file name.
    ''' </summary>
    Private Sub ValCopyXToU3()
        Dim aaa As Integer
        For aaa = 0 To 4
            AlarmHour(aaa) = xAlarmHour(aaa)
            AlarmMin(aaa) = xAlarmMin(aaa)
            AlarmEn(aaa) = xAlarmEn(aaa)
        Next
        AlarmWavFileName = xAlarmWavFileName
    End Sub

    ''' <summary>
    ''' Copies X and Y for ImageH entries 2, 3, 4 and 6 only.
    ''' </summary>
    Private Sub ValCopyXToU4()
        ImageH(2).X = xImageH(2).X
        ImageH(2).Y = xImageH(2).Y
        ImageH(3).X = xImageH(3).X
        ImageH(3).Y = xImageH(3).Y
        ImageH(4).X = xImageH(4).X
        ImageH(4).Y = xImageH(4).Y
        ImageH(6).X = xImageH(6).X
        ImageH(6).Y = xImageH(6).Y
    End Sub
#End Region

    ''' <summary>
    ''' Shows Form4 modally once, and only when FirstStart left FirstOpen False; setting it True
    ''' makes later calls do nothing.
    ''' </summary>
    Public Sub FirstOpenSub()
        If Not FirstOpen Then
            Dim it As New Form4
            it.ShowDialog()
            FirstOpen = True
        End If
    End Sub

    ''' <summary>
    ''' Encodes the digits of a date's yyyy/MM/dd text; digit d becomes Chr(89 - 2 * d), so 0 gives
    ''' "Y" and 9 gives "G". Random capitals A–W replace the separators at positions 5 and 8, and
    ''' DecodeABCDate skips those two positions.
    ''' </summary>
    Private Function EncodeDateABCQ(ByVal indata As String) As String
        Dim aaa(10) As Int32
        Dim str1, str2 As String
        Dim str5(10) As String
        For aaai = 1 To 4
            str5(aaai) = Mid(indata, aaai, 1)
        Next
        str5(5) = Mid(indata, 6, 1)
        str5(6) = Mid(indata, 7, 1)

        str5(7) = Mid(indata, 9, 1)
        str5(8) = Mid(indata, 10, 1)

        str1 = Chr(65 + Int(Rnd() * 23))
        str2 = Chr(65 + Int(Rnd() * 23))
        For aaai = 1 To 8
            aaa(aaai) = 89 - (Asc(str5(aaai)) - 48) * 2
        Next

        EncodeDateABCQ = Chr(aaa(1)) & Chr(aaa(2)) & Chr(aaa(3)) & Chr(aaa(4)) & str1 & Chr(aaa(5)) & Chr(aaa(6)) & str2 & Chr(aaa(7)) & Chr(aaa(8))

    End Function

End Module
