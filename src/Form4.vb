''' <summary>
''' The trial notice: Button1 opens Form9 and waits for it to close, and Button2 closes the notice.
''' </summary>
Public Class Form4
    Inherits Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ff As New Form9()
        ff.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
