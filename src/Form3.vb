Public Class Form3
    Inherits Form

    ''' <summary>
    ''' Places the glass layer at the clock's place and redraws it with the current Bitmap11,
    ''' opacity and top-most setting.
    ''' </summary>
    Public Sub pstart(ByRef xyPoint As Point)
        Me.Size = Bitmap11.Size
        Me.DesktopLocation = xyPoint
        Me.TransparencyKey = SystemColors.Control
        Try
            Me.Opacity = OpacityGlass
            Me.TopMost = TopMostEn
        Catch ex As Exception
        End Try
        Me.Refresh()
    End Sub

    Private Sub Form3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawImage(Bitmap11, New Point(0, 0))
    End Sub

End Class
