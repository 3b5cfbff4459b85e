Public Class StartTests
    <Fact>
    Public Sub ShowsTodayInBothCalendarsWithTheEventsFileChosen()
        Harness.Run(
            Sub()
                Dim f As Form1 = Harness.StartForm1()
                ' The Hijri month, day and year below are each recomputed from Date.Today, so the
                ' form must agree with this calendar.
                Dim hijri As New Globalization.HijriCalendar()
                Assert.Equal(DateSite.DateSite.TodayInIslamic(), f.strWebsiteTodayInIslamic)
                ' The expected text is month/day/year with no zero padding.
                Assert.Equal(Date.Today.Month & "/" & Date.Today.Day & "/" & Date.Today.Year, f.txtChristDate.Text)
                ' The month number (1 to 12) is compared directly to SelectedIndex, so month 1
                ' must sit at index 1.
                Assert.Equal(hijri.GetMonth(Date.Today), f.comboiMonth.SelectedIndex)
                Assert.Equal(hijri.GetDayOfMonth(Date.Today), CInt(f.numiDate.Value))
                Assert.Equal(hijri.GetYear(Date.Today), CInt(f.numiYear.Value))
                Assert.True(f.txtChristDate.Enabled And f.numiDate.Enabled)
                Assert.Equal("islamic-events.txt", f.comboEventsFile.Text)
                Assert.Equal(11, f.impDates.Count)
            End Sub)
    End Sub
End Class
