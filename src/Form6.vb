''' <summary>
''' Edits the pivots in ImageH for indexes 2, 3, 4 and 6, the slots Form1_Paint uses for the second,
''' minute, hour and alarm hands. Load copies them into eight boxes, OK parses them back and saves
''' them before closing, and Cancel closes without writing.
''' </summary>
Public Class Form6
    Inherits Form

    ''' <summary>
    ''' The boxes show the points on the face about which the second, minute, hour and alarm hands
    ''' turn.
    ''' </summary>
    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ImageH(2).X
        TextBox2.Text = ImageH(2).Y
        TextBox3.Text = ImageH(3).X
        TextBox4.Text = ImageH(3).Y
        TextBox5.Text = ImageH(4).X
        TextBox6.Text = ImageH(4).Y
        TextBox7.Text = ImageH(6).X
        TextBox8.Text = ImageH(6).Y
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val reads the leading number and gives 0 when there is none, so a blank box sets that
        ' coordinate to 0 instead of failing, and "70.5" gives 70.5.
        ImageH(2).X = Val(TextBox1.Text)
        ImageH(2).Y = Val(TextBox2.Text)
        ImageH(3).X = Val(TextBox3.Text)
        ImageH(3).Y = Val(TextBox4.Text)
        ImageH(4).X = Val(TextBox5.Text)
        ImageH(4).Y = Val(TextBox6.Text)
        ImageH(6).X = Val(TextBox7.Text)
        ImageH(6).Y = Val(TextBox8.Text)
        ' Saved before the dialog closes, so the next Form1_Load reads the edited pivots back.
        SetRegiFName3NumM()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
