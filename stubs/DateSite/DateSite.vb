' Stand-in for the web page that gives today's Islamic date, which can't be reached here. It listens
' on 127.0.0.1 at the port given on its command line and answers every GET with a page holding
' today's Islamic date as "day-month-year", computed from this machine's date with HijriCalendar
' and written in the site's month spellings. The program reaches it through http_proxy.
Public Module DateSite
    Private ReadOnly monthNames() As String = {"Muharram", "Safar", "Rabi-ul-Awwal", "Rabi-us-Saani",
        "Jamadi-ul-Awwal", "Jamadi-us-Saani", "Rajab", "Shaabaan", "Ramzan", "Shawwal", "Zeeqa'ad", "Zilhajj"}

    Public Function TodayInIslamic() As String
        Dim calendar As New HijriCalendar()
        Dim today As Date = Date.Today
        Return calendar.GetDayOfMonth(today).ToString() & "-" & monthNames(calendar.GetMonth(today) - 1) & "-" & calendar.GetYear(today).ToString()
    End Function

    Public Sub Main(args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim line As String = reader.ReadLine()
                While Not String.IsNullOrEmpty(line)
                    line = reader.ReadLine()
                End While
                Dim body() As Byte = Encoding.UTF8.GetBytes("<html><body><p>Today's Islamic date: " & TodayInIslamic() & "</p></body></html>")
                Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf &
                    "Content-Length: " & body.Length.ToString() & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
