''' <summary>
''' Holds a date by Islamic month number m, day d and year y, with an optional day name and a
''' good-day flag. Two matching Select tables convert month numbers to names and back, and the
''' constructors take the month in either form. Day arithmetic changes d directly and then calls
''' fixDate, which counts every month as 30 days and every year as 12 months.
''' </summary>
Public Class islamicDate

    Public m As Integer
    Public d As Integer
    Public y As Integer
    Public nameOfDay As String
    Public goodDay As Boolean
    Public Function getMonthName() As String
        Select Case m
            Case 1 : Return "Muharram"
            Case 2 : Return "Safar"
            Case 3 : Return "Rabi' al-Awwal"
            Case 4 : Return "Rabi' al-Thaani"
            Case 5 : Return "Jamadi al-Awwal"
            Case 6 : Return "Jamadi al-Thaani"
            Case 7 : Return "Rajab"
            Case 8 : Return "Shabaan"
            Case 9 : Return "Ramadan"
            Case 10 : Return "Shawwal"
            Case 11 : Return "Dul'l Qa'dah"
            Case 12 : Return "Dul'l Hijjah"
            ' Any m outside 1..12, including the -1 set from an unknown name, gives "<Error>".
            Case Else : Return "<Error>"
        End Select
    End Function

    Public Function getMonthNum(ByVal month As String) As Integer
        Select Case month
            Case "Muharram" : Return 1
            Case "Safar" : Return 2
            Case "Rabi' al-Awwal" : Return 3
            Case "Rabi' al-Thaani" : Return 4
            Case "Jamadi al-Awwal" : Return 5
            Case "Jamadi al-Thaani" : Return 6
            Case "Rajab" : Return 7
            Case "Shabaan" : Return 8
            Case "Ramadan" : Return 9
            Case "Shawwal" : Return 10
            Case "Dul'l Qa'dah" : Return 11
            Case "Dul'l Hijjah" : Return 12
            ' Only a name spelled exactly as getMonthName returns it matches.
            Case Else : Return -1
        End Select
    End Function

    Public Sub New(ByVal mon As Integer, ByVal day As Integer, ByVal year As Integer)

        m = mon
        d = day
        y = year
    End Sub

    ''' <summary>
    ''' The last argument is not read; an unmatched month name leaves m at -1.
    ''' </summary>
    Public Sub New(ByVal mon As String, ByVal day As Integer, ByVal year As Integer, ByVal nuthin As Object)

        m = getMonthNum(mon)
        d = day
        y = year

    End Sub

    Public Sub New(ByVal mon As String, ByVal day As Integer, ByVal year As Integer, ByVal name As String, ByVal dayType As Boolean)

        ' mon is converted from text to Integer here, so it must hold a month number such as "7",
        ' not a name like "Rajab".
        m = mon
        d = day
        y = year
        nameOfDay = name
        goodDay = dayType
    End Sub

    Public Function getDate(Optional ByVal wYear As Boolean = True) As String
        If wYear Then
            ' Example: m=7, d=5, y=10 gives "Rajab-5-10", or "Rajab-5" without the year.
            Return getMonthName() & "-" & d.ToString & "-" & y.ToString
        Else
            Return getMonthName() & "-" & d.ToString
        End If
    End Function

    Public Sub addDays(ByVal n As Integer)
        d += n
        ' With a negative n, d can drop below 1, and the adding pass only carries upward, so it
        ' stays out of range.
        fixDate(True)
    End Sub

    Public Sub subDays(ByVal n As Integer)
        d -= n
        fixDate(False)
    End Sub

    ''' <summary>
    ''' Carries whole 30-day months until d is in 1..30, then whole 12-month years until m is in
    ''' 1..12. Example: Rajab 25 plus 10 gives d=35, so d=5 in Shabaan.
    ''' </summary>
    Public Sub fixDate(ByVal isAdding As Boolean)
        Dim maxDays As Integer = 30
        If isAdding Then
            While d > maxDays
                d -= maxDays
                m += 1
            End While

            While m > 12
                m -= 12
                y += 1
            End While

        Else
            ' Example: Muharram 3 minus 5 gives d=-2, then d=28 and m=0, then m=12 with y one
            ' lower, which is Dul'l Hijjah 28.
            While d < 1
                d += maxDays
                m -= 1
            End While

            While m < 1
                m += 12
                y -= 1
            End While

        End If
    End Sub

    Public Function isEqual(ByVal thatIslamicDate As islamicDate)
        ' Only month and day are compared, so the same month and day in different years count as
        ' equal.
        If m = thatIslamicDate.m And d = thatIslamicDate.d Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
