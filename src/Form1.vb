Public Class Form1
    Inherits Form

    ' The settings dialog; 閉じる hides it, so it keeps its values.
    Private form2b As New Form2
    ' The hour and minute at which an alarm last rang, so that it rings once in that minute.
    Private AlarmRang As String = ""

    ''' <summary>
    ''' Trial check, settings, skin bitmaps and pivots come first; the window then takes its saved
    ''' place and size before the notice for unregistered users.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pos As Point

        CurrDir = Application.StartupPath
        FirstStart()
        Ini_val0()
        form2b.FormPTransS(Me)
        form2b.BmpGet()
        If Not GetRegiFName3NumM(0) Then
            setting3()
        End If
        pos = GetRegiPoint()
        If Not pos.IsEmpty Then
            Me.DesktopLocation = pos
        End If
        Me.Size = Bitmap1.Size
        Me.Opacity = OpacityBase
        Me.TopMost = TopMostEn
        FirstOpenSub()
    End Sub

    ''' <summary>
    ''' The two glass layers go over the clock once it shows; Timer2 then draws the top one.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        FormT.ContextMenuStrip = ContextMenuStrip1
        FormQ.ContextMenuStrip = ContextMenuStrip1
        FormT.Show()
        FormT.pstart(Me.DesktopLocation)
        FormQ.formptrans(Me, FormT)
        FormQ.Show()
        FormQ.pstart(Me.DesktopLocation)
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Face first, then the alarm, hour, minute and second hands, each turned about its pivot.
    ''' </summary>
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim t As Date = Now
        Dim i As Integer = AlarmNum()

        e.Graphics.DrawImage(Bitmap1, New Point(0, 0))
        If i >= 0 Then
            HandDraw(e.Graphics, Bitmap6, ImageH(6), CenterPos(4), (AlarmHour(i) Mod 12) * 30 + AlarmMin(i) / 2)
        End If
        HandDraw(e.Graphics, Bitmap4, ImageH(4), CenterPos(3), (t.Hour Mod 12) * 30 + t.Minute / 2)
        HandDraw(e.Graphics, Bitmap3, ImageH(3), CenterPos(2), t.Minute * 6 + t.Second / 10)
        HandDraw(e.Graphics, Bitmap2, ImageH(2), CenterPos(1), t.Second * 6)
    End Sub

    ''' <summary>
    ''' A hand image lies flat pointing right and turns about the point CenterPos.X dots from its
    ''' left end at half its height. 0 degrees is twelve o'clock, clockwise.
    ''' </summary>
    Private Sub HandDraw(ByVal g As Graphics, ByVal bmp As Bitmap, ByVal pivot As SNGPOINT, ByVal cpos As Point, ByVal deg As Single)
        If bmp Is Nothing Then
            Exit Sub
        End If
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(pivot.X, pivot.Y)
        g.RotateTransform(deg - 90)
        g.DrawImage(bmp, -cpos.X, -bmp.Height / 2.0F, bmp.Width, bmp.Height)
        g.Restore(state)
    End Sub

    ''' <summary>
    ''' The first enabled alarm, which the alarm hand shows; -1 when none is enabled.
    ''' </summary>
    Friend Function AlarmNum() As Integer
        For i As Integer = 0 To 4
            If AlarmEn(i) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Plays the alarm sound when an enabled alarm's hour and minute have come, once in that
    ''' minute. Returns True when it rang.
    ''' </summary>
    Friend Function AlarmCheck(ByVal t As Date) As Boolean
        For i As Integer = 0 To 4
            If AlarmEn(i) AndAlso AlarmHour(i) = t.Hour AndAlso AlarmMin(i) = t.Minute AndAlso AlarmRang <> t.ToString("HHmm") Then
                AlarmRang = t.ToString("HHmm")
                Try
                    My.Computer.Audio.Play(AlarmWavFileName)
                Catch ex As Exception
                End Try
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Refresh()
        AlarmCheck(Now)
    End Sub

    ''' <summary>
    ''' One tick after a new setting or a move: size, opacity and top-most are applied again and all
    ''' three layers are redrawn at this form's place.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        Me.Size = Bitmap1.Size
        Try
            Me.Opacity = OpacityBase
        Catch ex As Exception
        End Try
        Me.TopMost = TopMostEn
        Me.Refresh()
        FormT.pstart(Me.DesktopLocation)
        FormQ.pstart(Me.DesktopLocation)
    End Sub

    Public Sub end_job3()
        Timer1.Enabled = False
        Timer2.Enabled = False
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The title bar's × closes the dialog instead of hiding it, and a closed dialog is disposed.
        If form2b.IsDisposed Then
            form2b = New Form2
            form2b.FormPTransS(Me)
        End If
        form2b.Show()
    End Sub

End Class
