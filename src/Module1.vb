' Keeps the clock face's image names, opacities, offsets, alarms and hand pivot points in
' module-level globals, and moves them to and from the current user's registry. Most settings
' exist twice: the unprefixed fields hold the live values, and the x-prefixed fields are a staging
' copy that the preset routines and the numbered-slot readers and writers work on. Appearance is
' stored in the project key and in SET<n> subkeys, alarms in SETA<n> (slot 0 holds the live alarm
' set), and pivot points in SETP<n>. Ini_val0 is the start-up path: it applies defaults, loads the
' project key or seeds it, then loads the live alarms. Readers report problems as a False result
' instead of throwing, and leave fields at their earlier or sentinel values when a key is absent.
Imports Microsoft.Win32


Module Module1
    Public Const ProjectName As String = "GlassClock"
    ''' <summary>
    ''' Root of all settings. The SET, SETA and SETP constants below extend it, and callers append a
    ''' slot number to each, so slot 3 of the appearance data is "...\SET3".
    ''' </summary>
    Private Const ProjectRegStr As String = "Software\LANLARO\GlassClock"
    Private Const FileRegStr As String = "Software\LANLARO\GlassClock\SET"
    Private Const AlarmRegStr As String = "Software\LANLARO\GlassClock\SETA"
    Private Const PosRegStr As String = "Software\LANLARO\GlassClock\SETP"
    ''' <summary>
    ''' Written as a string value by RewriteTryUser.
    ''' </summary>
    Public Const TryUserStr As String = "PXDW&ES"

    ''' <summary>
    ''' Uses the "HKCU\" prefix form that WScript.Shell RegWrite expects, unlike the RegistryKey
    ''' paths above. The trailing backslash makes RegWrite treat the path as a key rather than a
    ''' value.
    ''' </summary>
    Public Const RegiCompanyName As String = "HKCU\Software\LANLARO\"
    ''' <summary>
    ''' Live appearance settings, filled by Ini_val2, GetRegiFNameX or the caller, and saved by
    ''' SetRegiFName.
    ''' </summary>
    Public BackImageName, Hari1Name, Hari2Name, Hari3Name, GlassName, AlarmBmpName As String
    Public GlassName2 As String = ""
    ''' <summary>
    ''' Staging copies, filled by the Ini_val2a to Ini_val2d presets or by GetRegiFNameNum, and
    ''' saved by SetRegiFNameNum.
    ''' </summary>
    Public xBackImageName, xHari1Name, xHari2Name, xHari3Name, xGlassName, xGlassName2, xAlarmBmpName As String
    Public OpacityGlass, OpacityGlass2, OpacityBase, xOpacityGlass, xOpacityGlass2, xOpacityBase As Double
    Public Bitmap1, Bitmap2, Bitmap3, Bitmap4, Bitmap6, Bitmap11, Bitmap17 As Bitmap
    Public BBackColor, XBackColor, PBackColor, PBackColor7 As Color
    ''' <summary>
    ''' Only indices 1 to 4 are read or written here. Element 0 stays unused.
    ''' </summary>
    Public CenterPos(4), xCenterPos(4) As Drawing.Point
    ''' <summary>
    ''' Pivot points of the images. Only indices 2, 3, 4 and 6 are set. A value of -1 means not yet
    ''' computed, and a (0,0) at index 2 is treated as unset by GetRegiFName3NumM and
    ''' SetRegiFName3NumM.
    ''' </summary>
    Public ImageH(6), xImageH(6) As SNGPOINT

    Public AlarmWavFileName, xAlarmWavFileName As String
    ''' <summary>
    ''' Declared with upper bound 5, but every loop here uses indices 0 to 4, so five alarms are
    ''' stored per slot.
    ''' </summary>
    Public AlarmHour(5), AlarmMin(5), xAlarmHour(5), xAlarmMin(5) As Integer
    Public AlarmEn(5), xAlarmEn(5) As Boolean

    Public NewSetFlg As Boolean
    ''' <summary>
    ''' These forms are created when the module is first accessed, and the same instances are shared
    ''' by every user of the module.
    ''' </summary>
    Public FormT As New Form3
    Public FormQ As New Form7
    Public CurrDir As String
    Public startp As Boolean = True

    Public form3ena, form7ena As Integer
    Public TopMostEn, xTopMostEn As Boolean

    ''' <summary>
    ''' Start-up initialisation. The order matters: the defaults go in first, so anything
    ''' GetRegiFNameX cannot read keeps a sane value.
    ''' </summary>
    Public Sub Ini_val0()

        Ini_val2()
        ' These X offsets overwrite the values of 10 that Ini_val2 just set. They survive only if
        ' the project key cannot be read.
        CenterPos(1).X = 170
        CenterPos(2).X = 150
        CenterPos(3).X = 130
        CenterPos(4).X = 110
        CenterPos(1).Y = -1
        CenterPos(2).Y = -1
        CenterPos(3).Y = -1
        CenterPos(4).Y = -1

        ' Marks the pivots as not computed, until Ini_val4 or setting3 derives them from Bitmap1
        ' or GetRegiFName3NumM loads them.
        ImageH(2).X = -1
        ImageH(2).Y = -1
        ImageH(3).X = -1
        ImageH(3).Y = -1
        ImageH(4).X = -1
        ImageH(4).Y = -1

        ' On a first run the project key does not exist, so the read fails. The current defaults
        ' are then written, and that key exists on the next start.
        If GetRegiFNameX() = False Then
            Call SetRegiFName()
        End If

        ' The live alarms load only when alarm slot 0 already holds its sound file value.
        ' Otherwise the arrays keep their zero defaults.
        If CheckRegiFName2Num(0) = True Then
            Call GetRegiFNameAM()
        End If


    End Sub

    ''' <summary>
    ''' Loads the live appearance from the project key. OpenSubKey returns Nothing for a missing
    ''' key, so the first GetValue raises and the function returns False. Any values assigned before
    ''' the failure stay assigned.
    ''' </summary>
    Public Function GetRegiFNameX() As Boolean  'get Data
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.OpenSubKey(ProjectRegStr)
        Catch ex As Exception
            Return False
        End Try
        Try
            ' A value missing from an existing key comes back as Nothing, which converts to 0,
            ' False or an empty string rather than throwing. Only an unconvertible stored value
            ' reaches the Catch.
            BackImageName = CStr(regi.GetValue("BackImageName"))
            Hari1Name = CStr(regi.GetValue("Hari1Name"))
            Hari2Name = CStr(regi.GetValue("Hari2Name"))
            Hari3Name = CStr(regi.GetValue("Hari3Name"))
            GlassName = CStr(regi.GetValue("GlassName"))
            CenterPos(1).X = CInt(regi.GetValue("CenterPos1X"))
            CenterPos(2).X = CInt(regi.GetValue("CenterPos2X"))
            CenterPos(3).X = CInt(regi.GetValue("CenterPos3X"))
            CenterPos(4).X = CInt(regi.GetValue("CenterPos4X"))
            OpacityGlass = CDbl(regi.GetValue("transparencyglass"))
            OpacityBase = CDbl(regi.GetValue("opacitybase"))
            TopMostEn = CBool(regi.GetValue("TopMostEn"))
        Catch ex As Exception
            Return False
        End Try


        ' These three values get their own Try blocks, so their absence or bad format cannot fail
        ' the whole load. The fallbacks apply only when conversion throws.
        Try
            GlassName2 = CStr(regi.GetValue("GlassName2"))
        Catch ex As Exception
            GlassName2 = "glass_ref.png"
        End Try

        Try
            OpacityGlass2 = CDbl(regi.GetValue("transparencyglass2"))
        Catch ex As Exception
            OpacityGlass2 = 0.5
        End Try

        Try
            ' On failure AlarmBmpName keeps whatever Ini_val2 or an earlier load set.
            AlarmBmpName = CStr(regi.GetValue("AlarmBmpName"))
        Catch ex As Exception
        End Try

        '-----close -------------------

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        ' True only if everything read and the key closed without error.
        Return reflg
    End Function

    ''' <summary>
    ''' Live defaults used before the registry load. OpacityGlass2 here is 0.5, while the presets
    ''' below use 0.7.
    ''' </summary>
    Private Sub Ini_val2()
        BackImageName = "clock_back.png"
        Hari1Name = "secondhand.png"
        Hari2Name = "minutehand.png"
        Hari3Name = "hourhand.png"
        GlassName = "glass.png"
        GlassName2 = "glass_ref.png"
        CenterPos(1).X = 10
        CenterPos(2).X = 10
        CenterPos(3).X = 10
        CenterPos(4).X = 10
        OpacityGlass = 0.3
        OpacityGlass2 = 0.5
        OpacityBase = 0.9
        AlarmBmpName = "alarm.png"
    End Sub

    ''' <summary>
    ''' Preset for the staging fields. It leaves the x alarm fields and xTopMostEn untouched, so a
    ''' caller that saves with SetRegiFNameNum writes whatever xTopMostEn already holds.
    ''' </summary>
    Public Sub Ini_val2a()
        xBackImageName = "clock_back.png"
        xHari1Name = "secondhand.png"
        xHari2Name = "minutehand.png"
        xHari3Name = "hourhand.png"
        xGlassName = "glass.png"
        xGlassName2 = "glass_ref.png"
        xCenterPos(1).X = 10
        xCenterPos(2).X = 10
        xCenterPos(3).X = 10
        xCenterPos(4).X = 10
        xOpacityGlass = 0.3
        xOpacityGlass2 = 0.7
        xOpacityBase = 0.9
        xAlarmBmpName = "alarm.png"
    End Sub

    ''' <summary>
    ''' Preset with a different image set and a negative offset. It follows the same rules as
    ''' Ini_val2a.
    ''' </summary>
    Public Sub Ini_val2b()
        xBackImageName = "clock_back_girl.png"
        xHari1Name = "second_hand_girl.png"
        xHari2Name = "minute_hand_girl.png"
        xHari3Name = "hour_hand_girl.png"
        xGlassName = "glass_girl.png"
        xGlassName2 = "glass_ref_girl.png"
        xCenterPos(1).X = -10
        xCenterPos(2).X = -10
        xCenterPos(3).X = -10
        xCenterPos(4).X = -10
        xOpacityGlass = 0.3
        xOpacityGlass2 = 0.7
        xOpacityBase = 0.9
        xAlarmBmpName = "alarm_girl.png"
    End Sub


    Public Sub Ini_val2c()
        xBackImageName = "clock_back_art.png"
        xHari1Name = "second_hand_art.png"
        xHari2Name = "minute_hand_art.png"
        xHari3Name = "hour_hand_art.png"
        ' The glass layer uses the same image as the background in this preset.
        xGlassName = "clock_back_art.png"
        xGlassName2 = "glass_ref_art.png"
        xCenterPos(1).X = -5
        xCenterPos(2).X = -5
        xCenterPos(3).X = -5
        xCenterPos(4).X = -5
        xOpacityGlass = 0.3
        xOpacityGlass2 = 0.7
        xOpacityBase = 0.9
        xAlarmBmpName = "alarm_art.png"
    End Sub

    ''' <summary>
    ''' Preset with opacity 0 on both glass layers and 1 on the base, so only the base and hand
    ''' images show.
    ''' </summary>
    Public Sub Ini_val2d()
        xBackImageName = "moon1b.png"
        xHari1Name = "second_hand_art.png"
        xHari2Name = "minute_hand_art.png"
        xHari3Name = "hour_hand_art.png"
        xGlassName = "moon1_ref.png"
        xGlassName2 = "moon1_ref.png"
        xCenterPos(1).X = -5
        xCenterPos(2).X = -5
        xCenterPos(3).X = -5
        xCenterPos(4).X = -5
        xOpacityGlass = 0
        xOpacityGlass2 = 0
        xOpacityBase = 1
        xAlarmBmpName = "alarm_art.png"
    End Sub

    ''' <summary>
    ''' Resets the staged alarms to 00:00, all disabled, with a default sound file name.
    ''' </summary>
    Public Sub Ini_val3()
        Dim num As Integer
        'key etc

        For num = 0 To 4 Step 1
            xAlarmHour(num) = 0
            xAlarmMin(num) = 0
            xAlarmEn(num) = False
        Next num
        xAlarmWavFileName = "ding.wav"
    End Sub

    ''' <summary>
    ''' Puts every pivot at the centre of Bitmap1, so Bitmap1 must already be loaded. Otherwise the
    ''' Width access throws. For a 301x200 image the pivot becomes (150.5, 100), because the 0.5F
    ''' factor keeps the fraction. setting3 does the same with guards.
    ''' </summary>
    Public Sub Ini_val4()
        Dim spt As Point

        spt.X = Bitmap1.Width
        spt.Y = Bitmap1.Height

        ImageH(2).X = spt.X * 0.5F
        ImageH(2).Y = spt.Y * 0.5F
        ImageH(3).X = ImageH(2).X
        ImageH(3).Y = ImageH(2).Y
        ImageH(4).X = ImageH(2).X
        ImageH(4).Y = ImageH(2).Y
        ImageH(6).X = ImageH(2).X
        ImageH(6).Y = ImageH(2).Y
    End Sub

    ''' <summary>
    ''' Returns the saved window position, or Nothing (a Point of 0,0) when either coordinate is
    ''' missing. A stored position of exactly 0,0 therefore looks the same as no position.
    ''' </summary>
    Public Function GetRegiPoint() As Point
        Dim regi As RegistryKey
        Dim inpos As Point
        Dim str1 As String = ""
        Dim str2 As String = ""

        regi = Registry.CurrentUser
        ' This is outside any Try. A missing key gives Nothing here, which makes the GetValue and
        ' Close calls below throw into their empty Catch blocks, leaving both strings empty.
        regi = regi.OpenSubKey(ProjectRegStr)

        Try
            str1 = CStr(regi.GetValue("posx"))
            str2 = CStr(regi.GetValue("posy"))
        Catch ex As Exception
        End Try

        '-------- close----------
        Try
            regi.Close()
        Catch ex As Exception
        End Try

        If str1 <> "" AndAlso str2 <> "" Then
            ' Val reads the leading number of the stored text, so "120" gives 120 and "-35" gives
            ' -35.
            inpos = New Point(CInt(Val(str1)), CInt(Val(str2)))
        Else
            inpos = Nothing
        End If

        Return inpos
    End Function

    ''' <summary>
    ''' Saves the coordinates as strings, matching the CStr and Val parsing in GetRegiPoint.
    ''' CreateSubKey opens the key for writing, or creates it.
    ''' </summary>
    Public Function SetRegiPoint(ByRef xy As Point) As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.CreateSubKey(ProjectRegStr)
            regi.SetValue("posx", CStr(xy.X))
            regi.SetValue("posy", CStr(xy.Y))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try
        Return reflg
    End Function

    ''' <summary>
    ''' Loads alarm slot num into the staging alarm fields. It returns False if the slot key is
    ''' missing or any value fails to convert.
    ''' </summary>
    Public Function GetRegiFNameANum(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean = True
        Dim i As Integer

        regi = Registry.CurrentUser

        Try
            regi = regi.OpenSubKey(AlarmRegStr & CStr(num))
        Catch ex As Exception
            reflg = False
        End Try

        'key etc
        For i = 0 To 4 Step 1
            ' The -1 values stay in place only when the key is missing. A present key with absent
            ' values yields 0 instead, because CInt(Nothing) is 0.
            xAlarmHour(i) = -1
            xAlarmMin(i) = -1
            xAlarmEn(i) = False
        Next i
        xAlarmWavFileName = ""

        For i = 0 To 4 Step 1
            Try
                xAlarmHour(i) = CInt(regi.GetValue("AlarmHour" & CStr(i)))
                xAlarmMin(i) = CInt(regi.GetValue("AlarmMin" & CStr(i)))
                xAlarmEn(i) = CBool(regi.GetValue("AlarmEn" & CStr(i)))
            Catch ex As Exception
                reflg = False
            End Try
        Next i

        '-------- close----------
        Try
            ' Numbered slots use the plain value name, while slot 0's live set uses
            ' "AlarmWavFileName5" (see GetRegiFNameAM).
            xAlarmWavFileName = CStr(regi.GetValue("AlarmWavFileName"))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg 'If no Setting then False
    End Function

    ''' <summary>
    ''' The live counterpart of GetRegiFNameANum. It always reads slot 0, resets to 0 instead of -1,
    ''' and takes the sound file from "AlarmWavFileName5".
    ''' </summary>
    Public Function GetRegiFNameAM() As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean = True
        Dim i As Integer

        regi = Registry.CurrentUser

        Try
            regi = regi.OpenSubKey(AlarmRegStr & "0")
        Catch ex As Exception
            reflg = False
        End Try

        'key etc
        For i = 0 To 4 Step 1
            AlarmHour(i) = 0
            AlarmMin(i) = 0
            AlarmEn(i) = False
        Next

        AlarmWavFileName = ""

        For i = 0 To 4 Step 1
            Try
                AlarmHour(i) = CInt(regi.GetValue("AlarmHour" & CStr(i)))
                AlarmMin(i) = CInt(regi.GetValue("AlarmMin" & CStr(i)))
                AlarmEn(i) = CBool(regi.GetValue("AlarmEn" & CStr(i)))
            Catch ex As Exception
                reflg = False
            End Try
        Next

        '-------- close----------
        Try
            AlarmWavFileName = CStr(regi.GetValue("AlarmWavFileName5"))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg 'If no Setting then False
    End Function

    ''' <summary>
    ''' Loads appearance slot num into the staging fields. The same missing-value and fallback rules
    ''' as GetRegiFNameX apply.
    ''' </summary>
    Public Function GetRegiFNameNum(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean

        regi = Registry.CurrentUser

        Try
            regi = regi.OpenSubKey(FileRegStr & CStr(num))
        Catch ex As Exception
            reflg = False
        End Try
        ' Setting True here discards the Catch result above. Because OpenSubKey returns Nothing
        ' for a missing key rather than throwing, the read block below is what detects that case.
        reflg = True

        'key etc
        Try
            xBackImageName = CStr(regi.GetValue("BackImageName"))
            xHari1Name = CStr(regi.GetValue("Hari1Name"))
            xHari2Name = CStr(regi.GetValue("Hari2Name"))
            xHari3Name = CStr(regi.GetValue("Hari3Name"))
            xGlassName = CStr(regi.GetValue("GlassName"))
            xCenterPos(1).X = CInt(regi.GetValue("CenterPos1X"))
            xCenterPos(2).X = CInt(regi.GetValue("CenterPos2X"))
            xCenterPos(3).X = CInt(regi.GetValue("CenterPos3X"))
            xCenterPos(4).X = CInt(regi.GetValue("CenterPos4X"))
            xOpacityGlass = CDbl(regi.GetValue("transparencyglass"))
            xOpacityBase = CDbl(regi.GetValue("opacitybase"))
            xTopMostEn = CBool(regi.GetValue("TopMostEn"))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            xGlassName2 = CStr(regi.GetValue("GlassName2"))
        Catch ex As Exception
            xGlassName2 = "glass_ref.png"
        End Try

        Try
            xOpacityGlass2 = CDbl(regi.GetValue("transparencyglass2"))
        Catch ex As Exception
            xOpacityGlass2 = 0.5
        End Try

        Try
            xAlarmBmpName = CStr(regi.GetValue("AlarmBmpName"))
        Catch ex As Exception
        End Try

        '-----close -------------------

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function
    ''' <summary>
    ''' Loads pivot slot num into xImageH. A missing key makes the first read throw, so xImageH
    ''' keeps its previous contents and the result is False.
    ''' </summary>
    Public Function GetRegiFName3Num(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean

        regi = Registry.CurrentUser

        Try
            regi = regi.OpenSubKey(PosRegStr & CStr(num))
        Catch ex As Exception
            reflg = False
        End Try
        reflg = True

        Try
            xImageH(2).X = CSng(regi.GetValue("ImageH2X"))
            xImageH(2).Y = CSng(regi.GetValue("ImageH2Y"))
            xImageH(3).X = CSng(regi.GetValue("ImageH3X"))
            xImageH(3).Y = CSng(regi.GetValue("ImageH3Y"))
            xImageH(4).X = CSng(regi.GetValue("ImageH4X"))
            xImageH(4).Y = CSng(regi.GetValue("ImageH4Y"))
            xImageH(6).X = CSng(regi.GetValue("ImageH6X"))
            xImageH(6).Y = CSng(regi.GetValue("ImageH6Y"))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function

    ''' <summary>
    ''' Loads pivot slot num into the live ImageH array. Besides read errors, a pivot of (0,0) at
    ''' index 2 also counts as failure, because that is what a key with absent values produces.
    ''' </summary>
    Public Function GetRegiFName3NumM(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean

        regi = Registry.CurrentUser

        Try
            regi = regi.OpenSubKey(PosRegStr & CStr(num))
        Catch ex As Exception
            reflg = False
        End Try
        reflg = True

        Try
            ImageH(2).X = CSng(regi.GetValue("ImageH2X"))
            ImageH(2).Y = CSng(regi.GetValue("ImageH2Y"))
            ImageH(3).X = CSng(regi.GetValue("ImageH3X"))
            ImageH(3).Y = CSng(regi.GetValue("ImageH3Y"))
            ImageH(4).X = CSng(regi.GetValue("ImageH4X"))
            ImageH(4).Y = CSng(regi.GetValue("ImageH4Y"))
            ImageH(6).X = CSng(regi.GetValue("ImageH6X"))
            ImageH(6).Y = CSng(regi.GetValue("ImageH6Y"))
        Catch ex As Exception
            reflg = False
        End Try

        ' Comparing a Single with Nothing compares it with 0. With And, the check fails only when
        ' both coordinates are zero, so (0, 120) still counts as valid.
        If ImageH(2).X = Nothing And ImageH(2).Y = Nothing Then
            reflg = False
        End If

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function

    ''' <summary>
    ''' Tests whether appearance slot num exists by reading one value from it. It is False only when
    ''' the key is missing. An existing key without BackImageName still returns True.
    ''' </summary>
    Public Function CheckRegiFNameNum(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey, regicheck As String
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser

        Try
            regi = regi.OpenSubKey(FileRegStr & CStr(num))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regicheck = CStr(regi.GetValue("BackImageName"))

        Catch ex As Exception
            regi = Registry.CurrentUser
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg   'If no Setting then False
    End Function

    ''' <summary>
    ''' Tests whether alarm slot num exists. The probe value name must match what the writers use:
    ''' "AlarmWavFileName5" for slot 0 (SetRegiFNameA) and "AlarmWavFileName" otherwise
    ''' (SetRegiFName2Num).
    ''' </summary>
    Public Function CheckRegiFName2Num(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey, regicheck As String
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.OpenSubKey(AlarmRegStr & CStr(num))
        Catch ex As Exception
            reflg = False
        End Try

        Try
            If num = 0 Then
                regicheck = CStr(regi.GetValue("AlarmWavFileName5"))
            Else
                regicheck = CStr(regi.GetValue("AlarmWavFileName"))
            End If
        Catch ex As Exception
            regi = Registry.CurrentUser
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg   'If no Setting then False

    End Function

    ''' <summary>
    ''' Tests whether pivot slot num exists. It opens the key read-only and returns False at once
    ''' when the key is missing, instead of relying on a later exception.
    ''' </summary>
    Public Function CheckRegiFName3Num(ByVal num As Integer) As Boolean
        Dim regi As RegistryKey, regicheck As Single
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            Console.WriteLine(PosRegStr)
            regi = regi.OpenSubKey(PosRegStr & CStr(num), False)
        Catch ex As NullReferenceException
            regi = Registry.CurrentUser
            reflg = False
            Return False
        Catch ex As Exception
            regi = Registry.CurrentUser
            reflg = False
            Return False
        End Try

        If regi Is Nothing Then
            reflg = False
            Return False
        End If


        Try
            ' A present key with no ImageH2X still passes, because CSng(Nothing) is 0.
            regicheck = CSng(regi.GetValue("ImageH2X"))
        Catch ex As Exception
            regi = Registry.CurrentUser
            reflg = False
        End Try


        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg   'If no Setting then False
    End Function

    ''' <summary>
    ''' Writes the live appearance to the project key. The result reflects only the main block and
    ''' Close. Failures of the optional values further down are ignored, mirroring how GetRegiFNameX
    ''' reads them separately.
    ''' </summary>
    Public Function SetRegiFName() As Boolean
        '共通
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.CreateSubKey(ProjectRegStr)
            regi.SetValue("BackImageName", BackImageName)
            regi.SetValue("Hari1Name", Hari1Name)
            regi.SetValue("Hari2Name", Hari2Name)
            regi.SetValue("Hari3Name", Hari3Name)
            regi.SetValue("GlassName", GlassName)
            regi.SetValue("CenterPos1X", CenterPos(1).X)
            regi.SetValue("CenterPos2X", CenterPos(2).X)
            regi.SetValue("CenterPos3X", CenterPos(3).X)
            regi.SetValue("CenterPos4X", CenterPos(4).X)
            ' RegistryKey.SetValue stores Double and Boolean values as strings and Integer values
            ' as DWORDs. CDbl and CBool in the readers convert them back.
            regi.SetValue("transparencyglass", OpacityGlass)
            regi.SetValue("opacitybase", OpacityBase)
            regi.SetValue("TopMostEn", TopMostEn)
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.SetValue("GlassName2", GlassName2)
            regi.SetValue("transparencyglass2", OpacityGlass2)
        Catch ex As Exception
        End Try

        Try
            regi.SetValue("AlarmBmpName", AlarmBmpName)
        Catch ex As Exception
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try
        Return reflg
    End Function
    ''' <summary>
    ''' Saves the live alarms to slot 0, using the "AlarmWavFileName5" value name that
    ''' GetRegiFNameAM and CheckRegiFName2Num(0) expect.
    ''' </summary>
    Public Function SetRegiFNameA() As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.CreateSubKey(AlarmRegStr & "0")
            For i As Integer = 0 To 4 Step 1
                regi.SetValue("AlarmHour" & CStr(i), AlarmHour(i))
                regi.SetValue("AlarmMin" & CStr(i), AlarmMin(i))
                regi.SetValue("AlarmEn" & CStr(i), AlarmEn(i))
            Next
            regi.SetValue("AlarmWavFileName5", AlarmWavFileName)
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function
    ''' <summary>
    ''' Saves the staged alarms to slot num. When num is 0, this shares the key with the live alarms
    ''' but writes a separately named sound file value.
    ''' </summary>
    Public Function SetRegiFName2Num(ByVal num As Integer) As Boolean
        'アラーム関連
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            ' Makes sure the project key exists and releases its handle before the slot key is
            ' created.
            regi = regi.CreateSubKey(ProjectRegStr)
            regi.Close()
            regi = Registry.CurrentUser
            regi = regi.CreateSubKey(AlarmRegStr & CStr(num))
            For i As Integer = 0 To 4 Step 1
                regi.SetValue("AlarmHour" & CStr(i), xAlarmHour(i))
                regi.SetValue("AlarmMin" & CStr(i), xAlarmMin(i))
                regi.SetValue("AlarmEn" & CStr(i), xAlarmEn(i))
            Next
            regi.SetValue("AlarmWavFileName", xAlarmWavFileName)
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function

    ''' <summary>
    ''' Saves the staged appearance to slot num. Unlike SetRegiFName, the second glass values are
    ''' inside the main block here, so their failure makes the result False.
    ''' </summary>
    Public Function SetRegiFNameNum(ByVal num As Integer) As Boolean
        '共通
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.CreateSubKey(ProjectRegStr)
            regi.Close()
            regi = Registry.CurrentUser
            regi = regi.CreateSubKey(FileRegStr & CStr(num))
            regi.SetValue("BackImageName", xBackImageName)
            regi.SetValue("Hari1Name", xHari1Name)
            regi.SetValue("Hari2Name", xHari2Name)
            regi.SetValue("Hari3Name", xHari3Name)
            regi.SetValue("GlassName", xGlassName)
            regi.SetValue("GlassName2", xGlassName2)
            regi.SetValue("CenterPos1X", xCenterPos(1).X)
            regi.SetValue("CenterPos2X", xCenterPos(2).X)
            regi.SetValue("CenterPos3X", xCenterPos(3).X)
            regi.SetValue("CenterPos4X", xCenterPos(4).X)
            regi.SetValue("transparencyglass", xOpacityGlass)
            regi.SetValue("transparencyglass2", xOpacityGlass2)
            regi.SetValue("opacitybase", xOpacityBase)
            regi.SetValue("TopMostEn", xTopMostEn)
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.SetValue("AlarmBmpName", xAlarmBmpName)
        Catch ex As Exception
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function
    ''' <summary>
    ''' Saves the live pivots to slot 0. A (0,0) pivot at index 2 is refused before any registry
    ''' access, matching the check in GetRegiFName3NumM, so an uncomputed pivot is never stored.
    ''' </summary>
    Public Function SetRegiFName3NumM() As Boolean
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        Console.WriteLine("SetRegiFName3NumM")

        If ImageH(2).X = Nothing And ImageH(2).Y = Nothing Then
            Return False
        End If

        regi = Registry.CurrentUser
        Try
            regi = regi.CreateSubKey(ProjectRegStr)
            regi.Close()
            regi = Registry.CurrentUser
            regi = regi.CreateSubKey(PosRegStr & "0")


            regi.SetValue("ImageH2X", ImageH(2).X)
            regi.SetValue("ImageH2Y", ImageH(2).Y)
            regi.SetValue("ImageH3X", ImageH(3).X)
            regi.SetValue("ImageH3Y", ImageH(3).Y)
            regi.SetValue("ImageH4X", ImageH(4).X)
            regi.SetValue("ImageH4Y", ImageH(4).Y)
            regi.SetValue("ImageH6X", ImageH(6).X)
            regi.SetValue("ImageH6Y", ImageH(6).Y)

        Catch ex As Exception
            reflg = False
        End Try


        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function
    ''' <summary>
    ''' Saves the staged pivots to slot num. No zero check is applied here.
    ''' </summary>
    Public Function SetRegiFName3Num(ByVal num As Integer) As Boolean
        '位置関連
        Dim regi As RegistryKey
        Dim reflg As Boolean = True

        regi = Registry.CurrentUser
        Try
            regi = regi.CreateSubKey(ProjectRegStr)
            regi.Close()
            regi = Registry.CurrentUser
            regi = regi.CreateSubKey(PosRegStr & CStr(num))

            regi.SetValue("ImageH2X", xImageH(2).X)
            regi.SetValue("ImageH2Y", xImageH(2).Y)
            regi.SetValue("ImageH3X", xImageH(3).X)
            regi.SetValue("ImageH3Y", xImageH(3).Y)
            regi.SetValue("ImageH4X", xImageH(4).X)
            regi.SetValue("ImageH4Y", xImageH(4).Y)
            regi.SetValue("ImageH6X", xImageH(6).X)
            regi.SetValue("ImageH6Y", xImageH(6).Y)
        Catch ex As Exception
            reflg = False
        End Try

        Try
            regi.Close()
        Catch ex As Exception
            reflg = False
        End Try

        Return reflg
    End Function

    ''' <summary>
    ''' Fractional X/Y pair used for the pivot points, so half of an odd image size is kept exactly.
    ''' </summary>
    Public Structure SNGPOINT
        Public X, Y As Single
    End Structure

    ''' <summary>
    ''' Centres every pivot on Bitmap1. It returns False when Bitmap1 is Nothing or measures 0x0. A
    ''' 300x200 bitmap gives (150, 100) for indices 2, 3, 4 and 6.
    ''' </summary>
    Public Function setting3() As Boolean
        Dim sz As Size

        If Bitmap1 Is Nothing Then
            Console.WriteLine("setting3 and Nothing")
            Return False
        End If

        sz = Bitmap1.Size

        ' Because this uses And, only a size that is zero in both dimensions is rejected.
        If sz.Width = Nothing And sz.Height = Nothing Then
            Console.WriteLine("setting3 " & sz.Width.ToString & " " & sz.Height.ToString)
            Return False
        End If

        ImageH(2).X = sz.Width * 0.5F
        ImageH(2).Y = sz.Height * 0.5F
        ImageH(3).X = sz.Width * 0.5F
        ImageH(3).Y = sz.Height * 0.5F
        ImageH(4).X = sz.Width * 0.5F
        ImageH(4).Y = sz.Height * 0.5F
        ImageH(6).X = sz.Width * 0.5F
        ImageH(6).Y = sz.Height * 0.5F

        Return True
    End Function

    ''' <summary>
    ''' Fills the whole bitmap with one colour through a temporary Graphics object, which is
    ''' disposed right away. The bitmap is drawn on but never replaced, and the result is always
    ''' True.
    ''' </summary>
    Public Function BitmapClear(ByRef bitmap1 As Bitmap, ByVal color2 As Color) As Boolean
        Dim g As Graphics
        g = Graphics.FromImage(bitmap1)
        g.Clear(color2)
        g.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Writes keys and values through the late-bound WScript.Shell object. Keys are written from
    ''' parent to child, each path ending in a backslash so RegWrite creates a key. The two string
    ''' values are then placed under the last key. Any COM failure returns False.
    ''' </summary>
    Public Function RewriteTryUser() As Boolean
        Dim wsh As Object
        Dim regret As String
        Dim reg As String = "HKCU\Software\LANLARO\GlassClock\"
        Try


            wsh = CreateObject("WScript.Shell")
            wsh.RegWrite(RegiCompanyName, 1, "REG_BINARY")
            wsh.RegWrite(reg, 1, "REG_BINARY")
            regret = reg & "DATA629\"
            wsh.RegWrite(regret, 1, "REG_BINARY")

            wsh.RegWrite(regret & "DOC949", TryUserStr, "REG_SZ")
            wsh.RegWrite(regret & "DOC948", EncodeDateABC("2005/01/01"), "REG_SZ")

            wsh = Nothing

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Maps characters 1 to 4, 6 to 7 and 9 to 10 of the input (1-based Mid positions) to letters
    ''' with the code 89 - 2 × digit. For example, '3' gives code 83, which is 'S', and digits 0 to
    ''' 9 give 'Y' down to 'G'. A random letter from A to W follows the fourth and the sixth mapped
    ''' letter, so the result is 10 characters long.
    ''' </summary>
    Public Function EncodeDateABC(ByVal indata As String) As String

        Dim EncStr As String

        Dim Bufae(10) As Integer, Bufat(10) As String
        Dim Ri1, Ri2 As String
        Dim ii As Integer

        For ii = 1 To 4
            ' An input shorter than 10 characters makes Mid return an empty string, and Asc then
            ' throws in the loop below.
            Bufat(ii) = Mid(indata, ii, 1)
        Next
        Bufat(5) = Mid(indata, 6, 1)
        Bufat(6) = Mid(indata, 7, 1)
        Bufat(7) = Mid(indata, 9, 1)
        Bufat(8) = Mid(indata, 10, 1)

        'random char
        Ri1 = Chr(65 + Int(Rnd() * 23))
        Ri2 = Chr(65 + Int(Rnd() * 23))

        For ii = 1 To 8
            Bufae(ii) = 89 - (Asc(Bufat(ii)) - 48) * 2
        Next
        ' The output order is four mapped letters, a random letter, two mapped letters, a random
        ' letter, then two mapped letters.
        EncStr = Chr(Bufae(1)) & Chr(Bufae(2)) & Chr(Bufae(3)) & Chr(Bufae(4)) & Ri1 & Chr(Bufae(5)) & Chr(Bufae(6)) & Ri2 & Chr(Bufae(7)) & Chr(Bufae(8))

        Return EncStr
    End Function

End Module
