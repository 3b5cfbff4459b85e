Imports Excel = Microsoft.Office.Interop.Excel

Public Class ExcelTests
    ''' <summary>
    ''' Starts the program, then puts it on March 2027 with the given Islamic date on March 1.
    ''' </summary>
    Private Shared Function StartOnMarch1(month As Integer, day As Integer, list As Boolean) As Form1
        Dim f As Form1 = Harness.StartForm1()
        f.todayInSecular = #3/1/2027#
        f.todayInIslamic = New islamicDate(month, day, 1448)
        f.reCalculateFirsts()
        ' Both radio buttons are set, so the list or calendar output is chosen whatever state the
        ' form was in.
        f.radioExcelList.Checked = list
        f.radioExcelCal.Checked = Not list
        Return f
    End Function

    <Fact>
    Public Sub FastingListJoinsConditionsOfOneDayAndDropsTheSpareRow()
        Harness.Run(
            Sub()
                ' Ramadan 22 on March 1 reaches Ramadan 30 on March 9 (22 + 8), so Shawwal 1 falls
                ' on March 10.
                Dim f As Form1 = StartOnMarch1(9, 22, True)
                f.btnMonth.PerformClick()
                Dim s As Excel.Worksheet = Harness.Sheet(f)
                ' D2 holds the formula as the text written, because this sheet keeps formulas as
                ' text.
                Assert.Equal({"3/10/2027", "Shawwal-1-1448*", " Eid al-Fitr", "=A2-$G$1"}, {s.Range("A2").Value, s.Range("B2").Value, s.Range("C2").Value, s.Range("D2").Value})
                Assert.Equal(" 4-9 of Shawwal", s.Range("C4").Value)
                ' Two conditions that fall on the same day are joined into this one cell.
                Assert.Equal(" First Wednesday after 10th of month,  13, 14, or 15 of month", s.Range("C12").Value)
                ' D13 being empty shows the spare row was dropped, and the note then starts at
                ' A14.
                Assert.Null(s.Range("D13").Value)
                Assert.Equal("Note:", s.Range("A14").Value)
                ' With Rajab 1 on March 1, the events list holds Isra and Mi'raj in row 2 and
                ' nothing from row 4 down.
                f.todayInIslamic = New islamicDate(7, 1, 1448)
                f.reCalculateFirsts()
                f.btnMonthEvents.PerformClick()
                s = Harness.Sheet(f)
                Assert.Equal("Isra and Mi'raj", s.Range("C2").Value)
                Assert.Null(s.Range("A4").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub FastingCalendarColoursGoodAndBadDaysAndFramesToday()
        Harness.Run(
            Sub()
                Dim f As Form1 = StartOnMarch1(9, 22, False)
                f.btnMonth.PerformClick()
                Dim s As Excel.Worksheet = Harness.Sheet(f)
                ' March 1 2027 is a Monday, so the grid runs Sunday to Saturday from column A:
                ' March 1 is B2, March 7 is A3, and Wednesday March 10 is D3.
                Assert.Equal("Mar 10*" & vbLf & "Shawwal-1-1448" & vbLf & "Eid al-Fitr", s.Range("D3").Value)
                Assert.Equal(Color.LightSalmon, s.Range("D3").Interior.Color)
                Assert.Equal(Color.SpringGreen, s.Range("E3").Interior.Color)
                Assert.Equal({"Mar 12", "Mar 1"}, {s.Range("F3").Value, s.Range("B2").Value})
                Assert.Equal(Color.LightYellow, s.Range("F3").Interior.Color)
                ' Today, March 1, is framed in red.
                Assert.Equal(Color.Red, s.Range("B2").Borders.Color)
                ' A2 is the Sunday before the month starts, so it stays empty.
                Assert.Null(s.Range("A2").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSwitchTakesItsFastsOut()
        Harness.Run(
            Sub()
                ' Shabaan 20 on March 1; the first fast listed in C2 is the Shabaan day one.
                Dim f As Form1 = StartOnMarch1(8, 20, True)
                f.btnMonth.PerformClick()
                Assert.Equal(" Day of Shabaan", Harness.Sheet(f).Range("C2").Value)
                ' Unchecking check2 must drop those fasts, leaving the last Thursday first.
                Harness.Forms().Form2.check2.Checked = False
                f.btnMonth.PerformClick()
                Assert.Equal(" Last Thursday of month", Harness.Sheet(f).Range("C2").Value)
                ' Reloading the events from another file must not bring the dropped fasts back.
                f.comboEventsFile.SelectedIndex = f.comboEventsFile.Items.IndexOf("islamic-events (default).txt")
                f.btnMonth.PerformClick()
                Assert.Equal(" Last Thursday of month", Harness.Sheet(f).Range("C2").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub EventsListHasARowForEachEventOfTheMonth()
        Harness.Run(
            Sub()
                ' Ramadan 15 on March 1 puts Ramadan 21 on March 7 (15 + 6) and, through Ramadan
                ' 30 on March 16, Shawwal 1 on March 17.
                Dim f As Form1 = StartOnMarch1(9, 15, True)
                f.btnMonthEvents.PerformClick()
                Dim s As Excel.Worksheet = Harness.Sheet(f)
                Assert.Equal({"3/7/2027", "Ramadan-21-1448", "Martyrdom of Imam Ali"}, {s.Range("A2").Value, s.Range("B2").Value, s.Range("C2").Value})
                Assert.Equal({"3/17/2027", "Shawwal-1-1448*", "Eid al-Fitr"}, {s.Range("A4").Value, s.Range("B4").Value, s.Range("C4").Value})
                Assert.Null(s.Range("A5").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub EventsCalendarShowsHappyDaysGreenAndSadDaysSalmon()
        Harness.Run(
            Sub()
                Dim f As Form1 = StartOnMarch1(9, 15, False)
                f.btnMonthEvents.PerformClick()
                Dim s As Excel.Worksheet = Harness.Sheet(f)
                ' March 7 is a Sunday, so it opens row 3 in column A.
                Assert.Equal("Mar 7" & vbLf & "Ramadan-21-1448" & vbLf & "Martyrdom of Imam Ali", s.Range("A3").Value)
                Assert.Equal(Color.LightSalmon, s.Range("A3").Interior.Color)
                Assert.Equal(Color.SpringGreen, s.Range("G3").Interior.Color)
            End Sub)
    End Sub
End Class
