Imports System.IO

''' <summary>
''' The settings dialog from the clock's menu, its slots and Form6, and the top glass layer's drag
''' and double-click.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Opens the settings from the clock's menu item. Single fails when no Form2, or more than one,
    ''' is visible.
    ''' </summary>
    Private Function OpenSettings(ByVal clock As Form1) As Form2
        clock.ToolStripMenuItem1.PerformClick()
        Return Application.OpenForms.OfType(Of Form2)().Single(Function(f) f.Visible)
    End Function

    <Fact>
    Public Sub SettingsBrowseAndPresetApplyToTheClock()
        Ui.Run(Sub()
                   Dim clock As Form1 = Ui.StartClock()
                   Dim dlg As Form2 = OpenSettings(clock)
                   ' Close disposes the dialog, so the second open takes the IsDisposed branch in
                   ' ToolStripMenuItem1_Click and gets a new Form2 that still shows the saved
                   ' face.
                   dlg.Close()
                   dlg = OpenSettings(clock)
                   Assert.Equal("clock_back.png", dlg.TextBox1.Text)
                   ' Button6 applies the settings and hides the dialog, and it is disabled on a
                   ' freshly opened dialog.
                   Assert.False(dlg.Button6.Enabled)

                   Dim text As String = Path.Combine(Path.GetTempPath(), "glassclock-not-an-image.png")
                   ' A .png name with text inside must be refused by browsing and leave TextBox1
                   ' unchanged.
                   File.WriteAllText(text, "not an image")
                   Ui.FilePick = text
                   dlg.Button1.PerformClick()
                   ' Form4 leads the list because StartClock closed the trial notice first.
                   Assert.Equal({"Form4", "ビットマップファイルではありません"}, Ui.Said)
                   Assert.Equal("clock_back.png", dlg.TextBox1.Text)

                   ' Button22 fills the boxes from a preset, and browsing then replaces only the
                   ' face, so TextBox8 keeps the preset's value.
                   dlg.Button22.PerformClick()
                   Ui.FilePick = Path.GetFullPath("clock_back_girl.png")
                   dlg.Button1.PerformClick()
                   Assert.Equal(Ui.FilePick, dlg.TextBox1.Text)
                   Assert.Equal("moon1_ref.png", dlg.TextBox8.Text)
                   ' An empty second-hand box keeps the second hand the clock has.
                   Dim second As Bitmap = Bitmap2
                   dlg.TextBox2.Text = ""
                   dlg.Button6.PerformClick()

                   ' Same, not Equal: the very Bitmap object must survive, not just an equal
                   ' image.
                   Assert.Same(second, Bitmap2)
                   Assert.False(dlg.Visible)
                   Assert.Equal(Ui.FilePick, Ui.Stored(Project, "BackImageName"))
                   ' The preset's hand offset is saved along with the face path.
                   Assert.Equal(-5, Ui.Stored(Project, "CenterPos1X"))
                   ' Right after applying, the glass layer is at opacity 0. Timer2's tick calls
                   ' pstart, which sets it again, and Pump(300) gives that tick time to run.
                   Assert.Equal(0.0, FormT.Opacity)
                   Ui.Pump(300)
                   ' Timer2 turns itself off on its first tick, and the clock takes the preset's
                   ' overall opacity of 1.
                   Assert.False(clock.Timer2.Enabled)
                   Assert.Equal(1.0, clock.Opacity)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsRefuseBadValuesAndAskBeforeDroppingChanges()
        Ui.Run(Sub()
                   Dim dlg As Form2 = OpenSettings(Ui.StartClock())
                   ' There are three refused applies in turn: a missing face file, glass opacity
                   ' 1.5, and overall opacity -0.1 with the glass fixed at 0.3.
                   dlg.TextBox1.Text = "no_such_face.png"
                   dlg.Button6.PerformClick()
                   dlg.TextBox1.Text = "clock_back.png"
                   dlg.TextBox9.Text = "1.5"
                   dlg.Button6.PerformClick()
                   dlg.TextBox9.Text = "0.3"
                   dlg.TextBox12.Text = "-0.1"
                   dlg.Button6.PerformClick()
                   ' No refusal stored anything, so the overall opacity is still the start's 0.9
                   ' in memory and in the registry.
                   Assert.Equal(0.9, OpacityBase)
                   Assert.Equal("0.9", Ui.Stored(Project, "opacitybase"))

                   ' Cancel on the drop-changes question keeps the dialog open with the edited
                   ' boxes.
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   dlg.Button7.PerformClick()
                   Assert.True(dlg.Visible)
                   ' Button20 asks first, and answered OK it puts the saved values back, so
                   ' TextBox12 reads 0.9 again.
                   dlg.Button20.PerformClick()
                   Assert.Equal("0.9", dlg.TextBox12.Text)
                   ' With nothing changed any more, closing asks nothing and hides the dialog.
                   dlg.Button7.PerformClick()
                   Assert.False(dlg.Visible)
                   ' Every message box is listed in the order shown, including the two questions.
                   Assert.Equal({"Form4", "文字盤の画像ファイルがありません", "ガラスの透明度は０．０から１．０までで設定してください",
                                 "全体の透明度は０．０から１．０までで設定してください", "値が変更されています。設定せずに閉じていいですか？",
                                 "修正前の値に戻していいですか？"}, Ui.Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub SlotsStoreAndRecallForRegisteredUsersOnly()
        Ui.Run(Sub()
                   Dim clock As Form1 = Ui.StartClock()
                   Dim dlg As Form2 = OpenSettings(clock)
                   ' Slot buttons are off for an unregistered user, since the start's trial check
                   ' left GoodUser False.
                   Assert.False(dlg.Button9.Enabled)
                   dlg.Button7.PerformClick()
                   clock.Close()

                   clock = Ui.StartClock()
                   ' Set after StartClock's trial check and before the dialog opens, so this
                   ' dialog sees a registered user.
                   GoodUser = True
                   dlg = OpenSettings(clock)
                   ' Button10 recalls slot SET1 and stays off while that slot is empty.
                   Assert.False(dlg.Button10.Enabled)
                   dlg.Button22.PerformClick()
                   ' Button9 stores the boxes, here the preset's, under SET1.
                   dlg.Button9.PerformClick()
                   Assert.Equal("moon1b.png", Ui.Stored(Project & "\SET1", "BackImageName"))
                   dlg.Button7.PerformClick()
                   clock.Close()

                   clock = Ui.StartClock()
                   GoodUser = True
                   dlg = OpenSettings(clock)
                   ' A new start finds SET1 filled, so Button10 is on, while Button12 stays off.
                   Assert.True(dlg.Button10.Enabled)
                   Assert.False(dlg.Button12.Enabled)
                   ' Recalling fills the boxes with the slot's face, TextBox10 image and overall
                   ' opacity.
                   dlg.Button10.PerformClick()
                   Assert.Equal("moon1b.png", dlg.TextBox1.Text)
                   Assert.Equal("alarm_art.png", dlg.TextBox10.Text)
                   Assert.Equal("1", dlg.TextBox12.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Form6SetsThePivotsThatTheNextStartReads()
        Ui.Run(Sub()
                   Dim clock As Form1 = Ui.StartClock()
                   GoodUser = True
                   ' Runs while Form6 is open from Button15. Only three boxes change, so the
                   ' minute pivot stays 100.
                   Ui.OnShow("Form6", Sub(f)
                                          Dim dlg6 As Form6 = CType(f, Form6)
                                          Assert.Equal("100", dlg6.TextBox1.Text)
                                          dlg6.TextBox1.Text = "90"
                                          dlg6.TextBox2.Text = "80"
                                          dlg6.TextBox5.Text = "70.5"
                                          dlg6.Button1.PerformClick()
                                      End Sub)
                   OpenSettings(clock).Button15.PerformClick()
                   Assert.Equal(90.0F, ImageH(2).X)
                   Assert.Equal(80.0F, ImageH(2).Y)
                   ' Form6 saves under SETP0, with the number 90 written as text.
                   Assert.Equal("90", Ui.Stored(Project & "\SETP0", "ImageH2X"))
                   clock.Close()

                   ' A fresh start reads the pivots back, including 70.5 for the hour hand's X.
                   Ui.StartClock()
                   Assert.Equal(90.0F, ImageH(2).X)
                   Assert.Equal(80.0F, ImageH(2).Y)
                   Assert.Equal(70.5F, ImageH(4).X)
                   Assert.Equal(100.0F, ImageH(3).X)
               End Sub)
    End Sub

    <Fact>
    Public Sub DraggingTheTopLayerMovesAllThree()
        Ui.Run(Sub()
                   Dim clock As Form1 = Ui.StartClock()
                   Dim start As Point = FormQ.DesktopLocation
                   ' Pressing at (30,10) and moving to (75,50) inside FormQ gives the offset
                   ' (45,40) by which all three windows move.
                   Ui.Raise(FormQ, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 30, 10, 0))
                   Ui.Raise(FormQ, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 75, 50, 0))
                   Dim moved As New Point(start.X + 45, start.Y + 40)
                   Assert.Equal(moved, FormQ.DesktopLocation)
                   Assert.Equal(moved, FormT.DesktopLocation)
                   Assert.Equal(moved, clock.DesktopLocation)

                   ' Releasing applies top-most and glass opacity again and starts Timer2, which
                   ' puts the layers at the clock's place once and stops.
                   Ui.Raise(FormQ, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 75, 50, 0))
                   Assert.True(FormT.TopMost AndAlso FormQ.TopMost)
                   Assert.Equal(OpacityGlass, FormT.Opacity)
                   Assert.True(clock.Timer2.Enabled)
                   ' 700 ms gives Timer2 time to tick, and its pstart calls leave the layers where
                   ' the drag put them.
                   Ui.Pump(700)
                   Assert.False(clock.Timer2.Enabled)
                   Assert.Equal(moved, FormT.DesktopLocation)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickSavesThePlaceAndExits()
        ' The double-click ends the program, so it runs on its own thread to keep the shared
        ' forms' thread for later tests.
        Ui.Run(Sub()
                   Dim clock As Form1 = Ui.StartClock()
                   FormQ.SetDesktopLocation(321, 123)
                   ' The double-click saves FormQ's place as posx and posy, stops the clock's
                   ' timers and disposes the forms.
                   Ui.Raise(FormQ, "OnDoubleClick", EventArgs.Empty)
                   Assert.Equal("321", Ui.Stored(Project, "posx"))
                   Assert.Equal("123", Ui.Stored(Project, "posy"))
                   Assert.False(clock.Timer1.Enabled)
                   Assert.True(clock.IsDisposed AndAlso FormQ.IsDisposed)

                   ' The next start reads that place through GetRegiPoint and moves the clock
                   ' there.
                   Assert.Equal(New Point(321, 123), Ui.StartClock().DesktopLocation)
               End Sub, ownThread:=True)
    End Sub

End Class
