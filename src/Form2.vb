' A settings dialog that edits image file names, four X offsets, three opacities, a topmost flag
' and the file chosen for Button16. It keeps two copies of these values: the live, unprefixed
' globals and an x-prefixed staging copy. TextBoxGet2 moves box contents into staging, and Button6
' validates the staging copy, copies it into the live values, rebuilds every bitmap from the live
' names, then updates FormT, FormQ and the Form1 instance given to FormPTransS. The preset buttons
' fill or read staging and three numbered slots, and any edit enables Button6 and sets the dirty
' flag checked on close.
Option Explicit On

Imports System.IO

Public Class Form2


    ''' <summary>
    ''' The Form1 instance that Button6 makes topmost and whose Timer2 it restarts. FormPTransS must
    ''' set it before Button6 is clicked, because Button6_Click dereferences it without a null
    ''' check.
    ''' </summary>
    Private form1b As Form1

    ''' <summary>
    ''' A suffix that CheckVal9 joins to a per-image label, so each missing-file message names the
    ''' image that failed.
    ''' </summary>
    Private Const NoImageFileStr As String = "画像ファイルがありません"

    ''' <summary>
    ''' Each Browse button calls GetFileName and fills its own text box only when that returns True.
    ''' TextBoxGet2 later reads the box into the matching staging value.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox1.Text = ss
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms the dialog and the chosen file can be opened as a
    ''' System.Drawing.Bitmap. On success GetStr holds the full path, or just the file name if the
    ''' file sits in the startup folder. Callers must look at the return value and not at GetStr,
    ''' because GetStr is assigned before the bitmap check runs.
    ''' </summary>
    Private Function GetFileName(ByRef GetStr As String) As Boolean
        With OpenFileDialog1
            ' Set first, so a cancelled dialog or an early Exit Function returns False.
            GetFileName = False
            .InitialDirectory = CurrDir
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                GetStr = .FileName
                Try
                    ' A trial decode rejects files GDI+ cannot read. Disposing at once releases
                    ' the file, which a Bitmap loaded from a path keeps locked until it is
                    ' disposed.
                    Dim bm As New System.Drawing.Bitmap(GetStr)
                    bm.Dispose()
                Catch ex As Exception
                    MsgBox("ビットマップファイルではありません")
                    ' Clearing InitialDirectory makes the next browse open at the dialog's default
                    ' place instead of CurrDir.
                    .InitialDirectory = ""
                    Exit Function
                End Try
                ' An exact string comparison of folders. If the startup path is D:\App and the
                ' user picks D:\App\face.bmp, GetStr becomes "face.bmp". File.Exists and the
                ' Bitmap constructor resolve that relative name against the process's current
                ' directory.
                If Path.GetDirectoryName(GetStr) = Application.StartupPath Then
                    GetStr = Path.GetFileName(GetStr)
                End If
                GetFileName = True
            End If
        End With
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox2.Text = ss
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox8.Text = ss
        End If
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxLoad()
        If GoodUser Then
            ' The slot and Form6 buttons are enabled here only for GoodUser; otherwise they keep
            ' their designer state.
            RecordButtonEn(True)
        End If

        Button6.Enabled = False
        TextBoxChange = False
    End Sub

    ''' <summary>
    ''' Copies the live values into the controls. For CenterPos it copies only X, for entries 1 to
    ''' 4, to separate boxes.
    ''' </summary>
    Private Sub TextBoxLoad()

        TextBox1.Text = BackImageName
        TextBox2.Text = Hari1Name
        TextBox4.Text = Hari2Name
        TextBox6.Text = Hari3Name
        TextBox8.Text = GlassName
        TextBox13.Text = GlassName2
        TextBox3.Text = CenterPos(1).X
        TextBox5.Text = CenterPos(2).X
        TextBox7.Text = CenterPos(3).X
        TextBox9.Text = OpacityGlass
        TextBox14.Text = OpacityGlass2
        TextBox10.Text = AlarmBmpName
        TextBox11.Text = CenterPos(4).X
        TextBox12.Text = OpacityBase
        CheckBox1.Checked = TopMostEn
    End Sub

    ''' <summary>
    ''' Same layout as TextBoxLoad but reads the x-prefixed staging values, so it shows presets or
    ''' slot contents without touching the live settings.
    ''' </summary>
    Private Sub TextBoxLoad2()

        TextBox1.Text = xBackImageName
        TextBox2.Text = xHari1Name
        TextBox4.Text = xHari2Name
        TextBox6.Text = xHari3Name
        TextBox8.Text = xGlassName
        TextBox13.Text = xGlassName2
        TextBox3.Text = xCenterPos(1).X
        TextBox5.Text = xCenterPos(2).X
        TextBox7.Text = xCenterPos(3).X
        TextBox9.Text = xOpacityGlass
        TextBox14.Text = xOpacityGlass2
        TextBox10.Text = xAlarmBmpName
        TextBox11.Text = xCenterPos(4).X
        TextBox12.Text = xOpacityBase
        CheckBox1.Checked = xTopMostEn
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox4.Text = ss
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox6.Text = ss
        End If
    End Sub

    ''' <summary>
    ''' Set by any edit (TextBoxChangeJob) and cleared by Form2_Load and Button20. Button7 uses it
    ''' to decide whether to ask before hiding.
    ''' </summary>
    Private TextBoxChange As Boolean


    ''' <summary>
    ''' Closes by hiding, so this instance and its field values survive for the next Show. If there
    ''' are unapplied edits it asks first, and Cancel leaves the form open.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TextBoxChange Then
            If MsgBox("値が変更されています。設定せずに閉じていいですか？", MsgBoxStyle.OkCancel, "フォームを閉じる前の確認") = MsgBoxResult.Ok Then
                Me.Hide()
            End If
        Else
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Apply. Steps must run in this order: read boxes into staging, check file existence, check
    ''' ranges, commit staging to live values, then rebuild bitmaps from the now-live names. If
    ''' either check fails, nothing is committed and the form stays open.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Set before validation, so it is already True even when a check below rejects the input.
        NewSetFlg = True

        TextBoxGet2()

        If CheckVal9() Then
            If CheckVal2() Then
                ValCopyXToU()
                BmpGet()

                SetRegiFName()

                If Not GoodUser Then
                    ' setting3 runs only for users who are not GoodUser.
                    setting3()
                End If
                Me.Hide()
                ' Any exception from assigning Opacity is caught and ignored, so the topmost and
                ' timer steps below still run.
                Try
                    FormT.Opacity = OpacityGlass
                    If form7ena < 99 Then
                        FormQ.Opacity = OpacityGlass2
                    End If
                Catch ex As Exception

                End Try

                form1b.TopMost = True
                FormT.TopMost = True
                If form7ena < 99 Then
                    FormQ.TopMost = True
                End If
                ' Restarts Form1's Timer2 with a 50 ms interval.
                form1b.Timer2.Interval = 50
                form1b.Timer2.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each opacity must lie in the inclusive range 0 to 1, so 1.0 passes and 1.01 fails. Only the
    ''' first failing value is reported. Because TextBoxGet2 uses Val, a box holding "abc" or
    ''' nothing becomes 0 and passes.
    ''' </summary>
    Private Function CheckVal2() As Boolean
        If xOpacityGlass < 0 OrElse xOpacityGlass > 1 Then
            MsgBox("ガラスの透明度は０．０から１．０までで設定してください")
            CheckVal2 = False
        ElseIf xOpacityGlass2 < 0 OrElse xOpacityGlass2 > 1 Then
            MsgBox("ガラスの透明度は０．０から１．０までで設定してください")
            CheckVal2 = False
        ElseIf xOpacityBase < 0 OrElse xOpacityBase > 1 Then
            MsgBox("全体の透明度は０．０から１．０までで設定してください")
            CheckVal2 = False
        Else
            CheckVal2 = True
        End If
    End Function

    ''' <summary>
    ''' An empty name means no image and skips the check. A non-empty name must exist on disk.
    ''' Images are checked in a fixed order, and the first missing one produces one message and a
    ''' False result.
    ''' </summary>
    Private Function CheckVal9() As Boolean
        If xBackImageName.Length > 0 Then
            If Not File.Exists(xBackImageName) Then
                MsgBox("文字盤の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        If xHari1Name.Length > 0 Then
            If Not File.Exists(xHari1Name) Then
                MsgBox("針（秒）の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        If xHari2Name.Length > 0 Then
            If Not File.Exists(xHari2Name) Then
                MsgBox("針（分）の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        If xHari3Name.Length > 0 Then
            If Not File.Exists(xHari3Name) Then
                MsgBox("針（時）の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        If xGlassName.Length > 0 Then
            If Not File.Exists(xGlassName) Then
                MsgBox("ガラスの透過の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        If xGlassName2.Length > 0 Then
            If Not File.Exists(xGlassName2) Then
                MsgBox("ガラスの反射の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        If xAlarmBmpName.Length > 0 Then
            If Not File.Exists(xAlarmBmpName) Then
                MsgBox("アラーム針の" & NoImageFileStr)
                CheckVal9 = False
                Exit Function
            End If
        End If
        CheckVal9 = True
    End Function

    ''' <summary>
    ''' Rebuilds the shared bitmaps from the live names. A missing file is only logged to the
    ''' console, and the load is still tried, so a failed load falls through to a coloured
    ''' placeholder. With an empty name, Bitmap1, Bitmap2 and Bitmap6 keep whatever they held
    ''' before, while Bitmap3, Bitmap4, Bitmap11 and Bitmap17 get placeholders.
    ''' </summary>
    Public Sub BmpGet()
        If BackImageName.Length > 0 Then
            If Not File.Exists(BackImageName) Then
                System.Console.WriteLine("No Exists " & BackImageName)
            End If
            Bitmap1 = Nothing
            Try
                Bitmap1 = New System.Drawing.Bitmap(BackImageName)
                ' Makes every pixel that matches the top-left pixel's colour transparent, so that
                ' corner pixel decides the background colour of the image.
                Bitmap1.MakeTransparent(Bitmap1.GetPixel(0, 0))
            Catch ex As Exception
                ' A 400x400 placeholder that BitmapClear fills with gray. Its size also sets the
                ' size of the glass placeholders below.
                Bitmap1 = New System.Drawing.Bitmap(400, 400, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)

                BBackColor = System.Drawing.Color.Red
                BitmapClear(Bitmap1, System.Drawing.Color.Gray)
                Bitmap1.MakeTransparent(BBackColor)
            End Try
        End If
        If Hari1Name.Length > 0 Then
            If Not File.Exists(Hari1Name) Then
                System.Console.WriteLine("No Exists " & Hari1Name)
            End If
            Bitmap2 = Nothing
            Try
                Bitmap2 = New System.Drawing.Bitmap(Hari1Name)
                Bitmap2.MakeTransparent(Bitmap2.GetPixel(0, 0))
            Catch ex As Exception
                ' Each hand placeholder is a 5-pixel-high strip: 150 wide red here, 120 wide blue
                ' for Bitmap3, 100 wide yellow for Bitmap4.
                Bitmap2 = New System.Drawing.Bitmap(150, 5, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                BitmapClear(Bitmap2, System.Drawing.Color.Red)
            End Try
        End If
        If Hari2Name.Length > 0 Then
            If Not File.Exists(Hari2Name) Then
                System.Console.WriteLine("No Exists " & Hari2Name)
            End If
            Bitmap3 = Nothing
            Try
                Bitmap3 = New System.Drawing.Bitmap(Hari2Name)
                Bitmap3.MakeTransparent(Bitmap3.GetPixel(0, 0))
            Catch ex As Exception
                Bitmap3 = New System.Drawing.Bitmap(120, 5, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                BitmapClear(Bitmap3, System.Drawing.Color.Blue)
            End Try
        Else
            ' With no name given, Bitmap3 is always rebuilt as the blue placeholder. Bitmap4 below
            ' does the same in yellow.
            Bitmap3 = Nothing
            Bitmap3 = New System.Drawing.Bitmap(120, 5, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
            BitmapClear(Bitmap3, System.Drawing.Color.Blue)
        End If
        If Hari3Name.Length > 0 Then
            If Not File.Exists(Hari3Name) Then
                System.Console.WriteLine("No Exists " & Hari3Name)
            End If
            Bitmap4 = Nothing
            Try
                Bitmap4 = New System.Drawing.Bitmap(Hari3Name)
                Bitmap4.MakeTransparent(Bitmap4.GetPixel(0, 0))
            Catch ex As Exception
                Bitmap4 = New System.Drawing.Bitmap(100, 5, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                BitmapClear(Bitmap4, System.Drawing.Color.Yellow)
            End Try
        Else
            Bitmap4 = Nothing
            Bitmap4 = New System.Drawing.Bitmap(100, 5, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
            BitmapClear(Bitmap4, System.Drawing.Color.Yellow)
        End If
        If GlassName.Length > 0 Then
            If Not File.Exists(GlassName) Then
                System.Console.WriteLine("No Exists " & GlassName)
            End If
            Bitmap11 = Nothing
            Try
                ' The glass images get no MakeTransparent call, so their own alpha channel is used
                ' as it is.
                Bitmap11 = New System.Drawing.Bitmap(GlassName)
            Catch ex As Exception
                ' The glass placeholder matches Bitmap1's size, so Bitmap1 must already hold a
                ' bitmap at this point. It is filled one pixel at a time; at 400x400 that is
                ' 160,000 SetPixel calls.
                Dim sz As Drawing.Size = Bitmap1.Size
                Bitmap11 = New System.Drawing.Bitmap(sz.Width, sz.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                Dim i As Integer
                Dim j As Integer
                For j = 0 To sz.Height - 1
                    For i = 0 To sz.Width - 1
                        Bitmap11.SetPixel(i, j, System.Drawing.Color.LightBlue)
                    Next
                Next
            End Try
        Else
            ' An empty glass name also gets the light-blue placeholder at Bitmap1's size. Bitmap17
            ' below is handled the same way.
            Dim sz As Drawing.Size = Bitmap1.Size
            Bitmap11 = Nothing
            Bitmap11 = New System.Drawing.Bitmap(sz.Width, sz.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
            Dim i As Integer
            Dim j As Integer
            For j = 0 To sz.Height - 1
                For i = 0 To sz.Width - 1
                    Bitmap11.SetPixel(i, j, System.Drawing.Color.LightBlue)
                Next
            Next
        End If
        If GlassName2.Length > 0 Then
            If Not File.Exists(GlassName2) Then
                System.Console.WriteLine("No Exists " & GlassName2)
            End If
            Bitmap17 = Nothing
            Try
                Bitmap17 = New System.Drawing.Bitmap(GlassName2)
            Catch ex As Exception
                Dim sz As Drawing.Size = Bitmap1.Size
                Bitmap17 = New System.Drawing.Bitmap(sz.Width, sz.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                Dim i As Integer
                Dim j As Integer
                For j = 0 To sz.Height - 1
                    For i = 0 To sz.Width - 1
                        Bitmap17.SetPixel(i, j, System.Drawing.Color.LightBlue)
                    Next
                Next
            End Try
        Else
            Dim sz As Drawing.Size = Bitmap1.Size
            Bitmap17 = Nothing
            Bitmap17 = New System.Drawing.Bitmap(sz.Width, sz.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
            Dim i As Integer
            Dim j As Integer
            For j = 0 To sz.Height - 1
                For i = 0 To sz.Width - 1
                    Bitmap17.SetPixel(i, j, System.Drawing.Color.LightBlue)
                Next
            Next
        End If
        If AlarmBmpName.Length > 0 Then
            If Not File.Exists(AlarmBmpName) Then
                System.Console.WriteLine("No Exists " & AlarmBmpName)
            End If
            Bitmap6 = Nothing
            Try
                Bitmap6 = New System.Drawing.Bitmap(AlarmBmpName)
            Catch ex As Exception
                ' A 50x20 green placeholder, used only when the named file fails to load.
                Bitmap6 = New System.Drawing.Bitmap(50, 20, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
                Dim i As Integer
                Dim j As Integer
                For j = 0 To 19
                    For i = 0 To 49
                        Bitmap6.SetPixel(i, j, System.Drawing.Color.Green)
                    Next
                Next
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into staging. Val reads the leading number and gives 0 when there is
    ''' none: "0.5x" becomes 0.5 and "" becomes 0.
    ''' </summary>
    Private Sub TextBoxGet2()
        xBackImageName = TextBox1.Text
        xHari1Name = TextBox2.Text
        xHari2Name = TextBox4.Text
        xHari3Name = TextBox6.Text
        xGlassName = TextBox8.Text
        xGlassName2 = TextBox13.Text
        xCenterPos(1).X = Val(TextBox3.Text)
        xCenterPos(2).X = Val(TextBox5.Text)
        xCenterPos(3).X = Val(TextBox7.Text)
        xCenterPos(4).X = Val(TextBox11.Text)
        xOpacityGlass = Val(TextBox9.Text)
        xOpacityGlass2 = Val(TextBox14.Text)
        xOpacityBase = Val(TextBox12.Text)
        xAlarmBmpName = TextBox10.Text
        xTopMostEn = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Commits staging to the live values, field by field, with the same fields as TextBoxGet2.
    ''' Button6 calls it only after both checks pass.
    ''' </summary>
    Private Sub ValCopyXToU()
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
    ''' Button8, Button18, Button19 and Button22 each run one Ini_val2 routine and then show the
    ''' staging values. The live settings change only if Button6 is clicked afterwards.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Ini_val2a()

        TextBoxLoad2()
    End Sub

    ''' <summary>
    ''' Buttons 9, 11 and 13 store what the boxes currently show, not the live values, into slots 1,
    ''' 2 and 3.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TextBoxGet2()
        SetRegiFNameNum(1)
    End Sub

    ''' <summary>
    ''' Buttons 10, 12 and 14 load slots 1, 2 and 3 into staging and display them. Setting the text
    ''' enables Button6, which is still needed to apply them.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        GetRegiFNameNum(1)
        TextBoxLoad2()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        TextBoxGet2()
        SetRegiFNameNum(2)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        GetRegiFNameNum(2)
        TextBoxLoad2()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        TextBoxGet2()
        SetRegiFNameNum(3)
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        GetRegiFNameNum(3)
        TextBoxLoad2()
    End Sub

    ''' <summary>
    ''' The save buttons and Button15 follow tf. A load button is enabled only if tf is True and
    ''' CheckRegiFNameNum reports data in its slot, so an empty slot's load button stays disabled.
    ''' </summary>
    Private Sub RecordButtonEn(ByVal tf As Boolean)
        Button9.Enabled = tf
        If CheckRegiFNameNum(1) Then
            Button10.Enabled = tf
        Else
            Button10.Enabled = False
        End If
        Button11.Enabled = tf
        If CheckRegiFNameNum(2) Then
            Button12.Enabled = tf
        Else
            Button12.Enabled = False
        End If
        Button13.Enabled = tf
        If CheckRegiFNameNum(3) Then
            Button14.Enabled = tf
        Else
            Button14.Enabled = False
        End If
        Button15.Enabled = tf
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox10.Text = ss
        End If
    End Sub

    ''' <summary>
    ''' Opens Form6 modally, so this dialog waits until Form6 closes.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim ff As New Form6()
        ff.ShowDialog()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim ss As String = ""

        If GetFileName(ss) Then
            TextBox13.Text = ss
        End If
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Ini_val2b()

        TextBoxLoad2()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Ini_val2c()

        TextBoxLoad2()
    End Sub


    ''' <summary>
    ''' Stores the Form1 instance used by Button6_Click. It must be called before the user can
    ''' apply.
    ''' </summary>
    Public Sub FormPTransS(ByRef ff As Form1)
        form1b = ff
    End Sub

    ''' <summary>
    ''' Every edit box and CheckBox1 route here. Programmatic loads also fire it, which is why
    ''' callers that reload from the live values reset Button6 and the flag afterwards.
    ''' </summary>
    Private Sub TextBoxChangeJob()
        Button6.Enabled = True
        TextBoxChange = True
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        TextBoxChangeJob()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        TextBoxChangeJob()
    End Sub

    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged
        TextBoxChangeJob()
    End Sub

    ''' <summary>
    ''' After confirmation, restores the boxes from the live values. It then clears the dirty state
    ''' that TextBoxLoad's own TextChanged events just set.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If MsgBox("修正前の値に戻していいですか？", MsgBoxStyle.OkCancel, "修正前の値に戻す確認") = MsgBoxResult.Ok Then
            TextBoxLoad()
            Button6.Enabled = False
            TextBoxChange = False
        End If
    End Sub

    ''' <summary>
    ''' Shows CurrDir, the folder that GetFileName opens the file dialog in.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        MsgBox(CurrDir)
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Ini_val2d()

        TextBoxLoad2()
    End Sub
End Class
