''' <summary>
''' Drives Form1, Form2 and Form3 through Harness.Run, each test starting from a fresh Form1 whose
''' page load has finished. A test sets control values or clicks buttons, then checks the form's
''' fields and the date box against dates worked out from Date.Today, the saved events file, or the
''' sheet Form1 last wrote. Expected Islamic dates are stepped with islamicDate's own addDays and
''' subDays, so the checks hold whatever day the tests run. Copy builds a new islamicDate, so
''' stepping the expected value never moves the form's own todayInIslamic.
''' </summary>
Public Class DateJobTests
    ''' <summary>
    ''' Picture boxes have no PerformClick, so Control's protected OnClick is found by reflection
    ''' and invoked with empty event args, which raises Click as a user's click would.
    ''' </summary>
    Private Shared Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Shared Function Copy(d As islamicDate) As islamicDate
        Return New islamicDate(d.m, d.d, d.y)
    End Function

    Private Shared Sub AssertShows(f As Form1, d As islamicDate)
        ' The combo box's SelectedIndex is compared with m unchanged, so the month number and the
        ' combo index must agree; packing both sides in arrays checks month, day and year in one
        ' assertion.
        Assert.Equal({d.m, d.d, d.y}, {f.comboiMonth.SelectedIndex, CInt(f.numiDate.Value), CInt(f.numiYear.Value)})
    End Sub

    <Fact>
    Public Sub GregorianDateMovesTheIslamicDateOnlyWhenSynced()
        Harness.Run(
            Sub()
                Dim f As Form1 = Harness.StartForm1()
                Dim expected As islamicDate = Copy(f.todayInIslamic)
                ' The box starts black, the colour a valid date keeps; the second test checks that
                ' a bad date turns it red.
                Assert.Equal(Color.Black, f.txtChristDate.ForeColor)
                f.checkSynced.Checked = True
                f.christ.Checked = True
                ' With sync on and the Gregorian radio chosen, moving the date 40 days ahead must
                ' move the Islamic controls by the same 40 days.
                f.txtChristDate.Text = f.formatMyDate(Date.Today.AddDays(40))
                f.cDateChanged()
                expected.addDays(40)
                AssertShows(f, expected)
                ' firstInSecular becomes the first day of the new date's Gregorian month, for
                ' example the 1st of next month when today+40 crosses a month end.
                Assert.Equal(New Date(Date.Today.AddDays(40).Year, Date.Today.AddDays(40).Month, 1), f.firstInSecular)
                f.checkSynced.Checked = False
                ' With sync off, stepping back one day changes only the text box, to today+39, and
                ' the Islamic controls stay put.
                f.btnSubSec.PerformClick()
                Assert.Equal(f.formatMyDate(Date.Today.AddDays(39)), f.txtChristDate.Text)
                AssertShows(f, expected)
                ' Today resets todayInSecular to today and the Islamic date back to its starting
                ' value even though sync is off.
                f.btnToday.PerformClick()
                Assert.Equal(Date.Today, f.todayInSecular)
                expected.subDays(40)
                AssertShows(f, expected)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnparsableOrOutOfRangeDateTurnsTheBoxRedAndStepsNothing()
        Harness.Run(
            Sub()
                Dim f As Form1 = Harness.StartForm1()
                ' Year 3000 parses but is out of range, and it still turns the box red.
                f.txtChristDate.Text = "1/1/3000"
                Assert.Equal(Color.Red, f.txtChristDate.ForeColor)
                ' A text that does not parse keeps the box red through a day step, cDateChanged
                ' and Button1, and todayInSecular stays at today.
                f.txtChristDate.Text = "not a date"
                f.btnAddSec.PerformClick()
                Assert.Equal(Color.Red, f.txtChristDate.ForeColor)
                f.cDateChanged()
                f.Button1.PerformClick()
                Assert.Equal(Color.Red, f.txtChristDate.ForeColor)
                Assert.Equal(Date.Today, f.todayInSecular)
            End Sub)
    End Sub

    <Fact>
    Public Sub IslamicMonthMovesThirtyDaysAndTheGregorianDateOnlyWhenSynced()
        Harness.Run(
            Sub()
                Dim f As Form1 = Harness.StartForm1()
                Dim month As Integer = f.todayInIslamic.m
                ' Takes the next month, or month 11 when the current one is 12, so the chosen
                ' month always exists and always differs.
                Dim other As Integer = If(month < 12, month + 1, month - 1)
                f.checkSynced.Checked = True
                f.islam.Checked = True
                f.comboiMonth.SelectedIndex = other
                ' Each month step counts as 30 days: going from month 3 to 4 expects today+30, and
                ' from 12 to 11 expects today-30.
                Assert.Equal(f.formatMyDate(Date.Today.AddDays(30 * (other - month))), f.txtChristDate.Text)
                f.checkSynced.Checked = False
                ' The day goes up by one, or from 30 back to 1, so its value always changes.
                f.numiDate.Value = If(f.numiDate.Value < 30, f.numiDate.Value + 1, 1)
                f.numiYear.Value += 1
                Assert.Equal(f.formatMyDate(Date.Today.AddDays(30 * (other - month))), f.txtChristDate.Text)
                ' Once sync is off the Gregorian box keeps its date, yet todayInIslamic still
                ' follows all three Islamic controls.
                Assert.Equal({other, CInt(f.numiDate.Value), CInt(f.numiYear.Value)}, {f.todayInIslamic.m, f.todayInIslamic.d, f.todayInIslamic.y})
            End Sub)
    End Sub

    <Fact>
    Public Sub DateSourceReloadsTheEventsFromTheChosenFile()
        Harness.Run(
            Sub()
                ' The line is appended to the copy in the test's own working folder before Form1
                ' starts, in the file's month|day|year|name|flag layout.
                IO.File.AppendAllText("Data/islamic-events (default).txt", "5|15|1448|Only in the default file|1" & vbLf)
                Dim f As Form1 = Harness.StartForm1()
                ' Choosing the file must reload impDates from it, so the appended event becomes
                ' the list's last entry.
                f.comboEventsFile.SelectedIndex = f.comboEventsFile.Items.IndexOf("islamic-events (default).txt")
                Assert.Equal("Data/islamic-events (default).txt", f.islamicEventsFileName)
                Assert.Equal("Only in the default file", CType(f.impDates(f.impDates.Count - 1), islamicDate).nameOfDay)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddedEventIsSavedAndShowsInTheEventList()
        Harness.Run(
            Sub()
                Dim f As Form1 = Harness.StartForm1()
                ' Clicking picAdd must show the Form3 default instance.
                Click(f.picAdd)
                Dim add As Form3 = Harness.Forms().Form3
                Assert.True(add.Visible)
                add.TextBox1.Text = "Test event"
                add.radioBad.Checked = True
                add.btnAdd.PerformClick()
                Dim today As islamicDate = f.todayInIslamic
                ' The event is saved as the file's last line with today's Islamic date, and
                ' radioBad gives a last field of 0.
                Assert.Equal(today.m & "|" & today.d & "|" & today.y & "|Test event|0", IO.File.ReadAllLines("Data/islamic-events.txt").Last())
                f.radioExcelList.Checked = True
                f.btnMonthEvents.PerformClick()
                Dim sheet = Harness.Sheet(f)
                ' Looks for the name in column C, rows 2 to 21 of the sheet.
                Assert.Contains("Test event", Enumerable.Range(2, 20).Select(Function(row) CStr(sheet.Range("C" & row).Value)))
                add.btnDone.PerformClick()
                Assert.False(add.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSwitchesReachTheirConditions()
        Harness.Run(
            Sub()
                Dim f As Form1 = Harness.StartForm1()
                Click(f.picSettings)
                Dim settings As Form2 = Harness.Forms().Form2
                Assert.True(settings.Visible)
                ' Each pair holds a Form2 check box and its index in boolConditions, check1 going
                ' to 15; unchecking a box must set that condition False.
                For Each pair In {Tuple.Create(settings.check1, 15), Tuple.Create(settings.check2, 2), Tuple.Create(settings.check6, 6), Tuple.Create(settings.check8, 8)}
                    pair.Item1.Checked = False
                    Assert.False(CBool(f.boolConditions(pair.Item2)))
                Next
                ' Button1 must hide Form2.
                settings.Button1.PerformClick()
                Assert.False(settings.Visible)
            End Sub)
    End Sub
End Class
