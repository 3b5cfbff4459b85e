''' <summary>
''' Checks islamicDate without any form: addDays and subDays carry into the next or previous month
''' and year as if each month had 30 days, isEqual compares month and day but not the year, and
''' getMonthNum gives -1 for a month spelling it does not know.
''' </summary>
Public Class IslamicDateTests
    <Fact>
    Public Sub FixDateCarriesAcrossMonthsAndTheYear()
        Dim d As New islamicDate(7, 25, 1448)
        ' 25 + 10 = 35, which is 5 past 30, so the result is day 5 of month 8.
        d.addDays(10)
        Assert.Equal({8, 5, 1448}, {d.m, d.d, d.y})
        d = New islamicDate(12, 25, 1448)
        d.addDays(10)
        Assert.Equal({1, 5, 1449}, {d.m, d.d, d.y})
        d = New islamicDate(2, 3, 1448)
        d.subDays(5)
        Assert.Equal({1, 28, 1448}, {d.m, d.d, d.y})
        d = New islamicDate(1, 3, 1448)
        ' 3 - 5 goes 2 below day 1, so the result is day 28 of month 12 of the year before.
        d.subDays(5)
        Assert.Equal({12, 28, 1447}, {d.m, d.d, d.y})
    End Sub

    <Fact>
    Public Sub IsEqualIgnoresTheYear()
        Assert.True(New islamicDate(9, 27, 1448).isEqual(New islamicDate(9, 27, 1400)))
        Assert.False(New islamicDate(9, 27, 1448).isEqual(New islamicDate(9, 28, 1448)))
    End Sub

    <Fact>
    Public Sub UnknownMonthNameGivesMinusOne()
        ' The date site spells this month "Ramzan", which getMonthNum does not know, while
        ' "Ramadan" gives month 9.
        Assert.Equal(-1, New islamicDate(1, 1, 1).getMonthNum("Ramzan"))
        Assert.Equal(9, New islamicDate("Ramadan", 1, 1448, Nothing).m)
    End Sub
End Class
