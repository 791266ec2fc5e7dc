''' <summary>
''' The start (Form1 with its glass layers) and the alarms.
''' </summary>
Public Class ClockTests

    <Fact>
    Public Sub FirstStartStoresTrialAndSkinAndShowsTheClock()
        Ui.Run(Sub()
                   Dim clock As Form1 = Ui.StartClock()

                   ' Ui.Run emptied the registry, so the trial notice is the only dialog a first
                   ' start shows.
                   Assert.Equal({"Form4"}, Ui.Said)
                   ' FirstStart writes the trial value and today's date in encoded form, and
                   ' DecodeABCDate turns the date back into yyyy/MM/dd so it can be compared.
                   Assert.Equal("PXDW&ES", Ui.Stored(Project & "\DATA629", "DOC949"))
                   Assert.Equal(Now.ToString("yyyy/MM/dd"), DecodeABCDate(CStr(Ui.Stored(Project & "\DATA629", "DOC948"))))
                   Assert.Equal("clock_back.png", Ui.Stored(Project, "BackImageName"))
                   ' The default skin has a 200 by 200 face with pivots at 100 on the checked
                   ' axes.
                   Assert.Equal(New Size(200, 200), Bitmap1.Size)
                   Assert.Equal(100.0F, ImageH(2).X)
                   Assert.Equal(100.0F, ImageH(6).Y)
                   Assert.Equal(Bitmap1.Size, clock.Size)
                   Assert.Equal(clock.DesktopLocation, FormT.DesktopLocation)
                   Assert.Equal(clock.DesktopLocation, FormQ.DesktopLocation)
                   Assert.True(FormT.Visible AndAlso FormQ.Visible)
                   Assert.True(clock.Timer1.Enabled)
                   ' The face shows where no hand reaches.
                   Dim shot As New Bitmap(200, 200)
                   clock.DrawToBitmap(shot, New Rectangle(0, 0, 200, 200))
                   ' Pixel (4,195) is near the bottom-left corner, beyond every hand's reach, so
                   ' it shows the face's grey 220,220,220.
                   Assert.Equal(Color.FromArgb(220, 220, 220).ToArgb(), shot.GetPixel(4, 195).ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub StoredAlarmsDriveTheAlarmHandAndRingOnceAtTheirTime()
        Ui.Run(Sub()
                   ' A first start sets the defaults, and closing it leaves the alarms below to be
                   ' saved and then loaded by a fresh start.
                   Ui.StartClock().Close()
                   AlarmHour(1) = 7 : AlarmMin(1) = 30 : AlarmEn(1) = False
                   AlarmHour(3) = 19 : AlarmMin(3) = 45 : AlarmEn(3) = True
                   AlarmWavFileName = "ding.wav"
                   SetRegiFNameA()
                   ' With the flags cleared in memory, the 3 below can only come from what the
                   ' next start reads back.
                   Array.Clear(AlarmEn, 0, 5)

                   Dim clock As Form1 = Ui.StartClock()
                   Assert.Equal(3, clock.AlarmNum())
                   ' 7:30 matches only alarm 1, which is stored disabled.
                   Assert.False(clock.AlarmCheck(#7:30:00 AM#))
                   Assert.False(clock.AlarmCheck(#7:44:59 PM#))
                   Assert.True(clock.AlarmCheck(#7:45:00 PM#))
                   ' 19:45:01 gives the same HHmm as the ring before it, so AlarmRang blocks a
                   ' second ring.
                   Assert.False(clock.AlarmCheck(#7:45:01 PM#))
                   AlarmEn(3) = False
                   Assert.Equal(-1, clock.AlarmNum())
               End Sub)
    End Sub

End Class
