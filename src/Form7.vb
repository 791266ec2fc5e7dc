' Shows an image-based overlay window and lets the user drag it, moving the Form1 and Form3
' windows it is linked to along with it. The image comes from GlassName2 when that loads, and
' otherwise is a plain light blue block the size of Bitmap1. Callers must pass the two forms to
' formptrans before any mouse or double-click event fires, and pstart paints the image and places
' the window. Double-clicking saves the position, runs Form1's end_job3 and exits the application.
Imports System.Drawing

Public Class Form7
    Inherits Form
    Dim form1b As Form1
    Dim form3b As Form3

    Dim g As Graphics
    Dim eMousePoint As Point

    ''' <summary>
    ''' form1b and form3b are used without checks by the mouse, double-click and refresh handlers,
    ''' so this must run before any of them.
    ''' </summary>
    Public Sub formptrans(ByRef ff As Form1, ByRef gg As Form3)
        form1b = ff
        form3b = gg
    End Sub

    Public Sub pstart(ByRef xyPoint As Point)
        ' Drawing goes through CreateGraphics rather than Paint, so the picture is not redrawn by
        ' a later repaint. Clearing to SystemColors.Control first means any area the image leaves
        ' uncovered matches TransparencyKey and shows through.
        g = Me.CreateGraphics()
        g.Clear(SystemColors.Control)
        g.DrawImage(Bitmap17, New Point(0, 0))
        Me.DesktopLocation = xyPoint
        Me.Size = Bitmap17.Size
    End Sub

    Private Sub Form7_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim iix, iiy As Integer
        Dim newsize As Size
        If GlassName2.Length > 0 Then
            Try
                Bitmap17 = New Bitmap(GlassName2)
                ' The top-left pixel is treated as the image's background color, and every pixel
                ' of that color becomes transparent.
                PBackColor7 = Bitmap17.GetPixel(0, 0)
                Bitmap17.MakeTransparent(PBackColor7)
            Catch ex As Exception
                newsize = Bitmap1.Size
                Bitmap17 = New Bitmap(newsize.Width, newsize.Height, Imaging.PixelFormat.Format32bppPArgb)
                For iix = 0 To newsize.Width - 1
                    For iiy = 0 To newsize.Height - 1
                        Bitmap17.SetPixel(iix, iiy, Color.LightBlue)
                    Next
                Next
                PBackColor = Color.Black
            End Try
        Else
            newsize = Bitmap1.Size
            Bitmap17 = New Bitmap(newsize.Width, newsize.Height, Imaging.PixelFormat.Format32bppPArgb)
            For iiy = 0 To newsize.Height - 1
                For iix = 0 To newsize.Width - 1
                    Bitmap17.SetPixel(iix, iiy, Color.LightBlue)
                Next
            Next
            PBackColor = Color.Black
        End If

        Me.Size = Bitmap17.Size
        ' This pairs with pstart clearing to SystemColors.Control: pixels of that color become
        ' see-through.
        Me.TransparencyKey = SystemColors.Control
        ' Errors while setting Opacity or TopMost are swallowed, so the form still shows with its
        ' defaults.
        Try
            Me.Opacity = OpacityGlass2
            If TopMostEn = True Then
                Me.TopMost = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form7_DoubleClick(sender As Object, e As System.EventArgs) Handles Me.DoubleClick
        Dim pos As Point = Me.DesktopLocation
        ' pos is written back to DesktopLocation after SetRegiPoint is called, and only then does
        ' the application end.
        SetRegiPoint(pos)
        Me.DesktopLocation = pos
        form1b.end_job3()
        Application.Exit()
    End Sub

    Private Sub Form7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Try
                FormT.Opacity = OpacityGlass
                ' FormQ is touched only while form7ena is below 99. The same test guards its
                ' TopMost setting below.
                If form7ena < 99 Then
                    FormQ.Opacity = OpacityGlass2
                End If
            Catch ex As Exception
            End Try
            Me.TopMost = True
            FormT.TopMost = True
            If form7ena < 99 Then
                FormQ.TopMost = True
            End If
            ' Releasing the left button restarts Form1's Timer2 at a 500 ms interval.
            form1b.Timer2.Interval = 500
            form1b.Timer2.Enabled = True
        End If
    End Sub

    Private Sub Form7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The press offset is stored negated so MouseMove can add it directly.
            eMousePoint = New Point(e.X * -1, e.Y * -1)
        End If
    End Sub

    ''' <summary>
    ''' Resets the transparency key on all three windows and repaints them.
    ''' </summary>
    Private Sub RefreshAll()
        form1b.TransparencyKey = SystemColors.Control
        form1b.Refresh()
        form3b.TransparencyKey = SystemColors.Control
        form3b.Refresh()
        Me.TransparencyKey = SystemColors.Control
        Me.Refresh()
    End Sub

    Private Sub Form7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' With Left = 100, a press at X = 20 and the mouse now at X = 25, iX = 100 - 20 + 25 =
            ' 105, so the window moves 5 px right and stays under the cursor. All three forms get
            ' the same point.
            Dim iX As Integer = Me.Left + eMousePoint.X + e.X
            Dim iY As Integer = Me.Top + eMousePoint.Y + e.Y
            form1b.SetDesktopLocation(iX, iY)
            form3b.SetDesktopLocation(iX, iY)
            Me.SetDesktopLocation(iX, iY)
        End If
    End Sub

End Class
