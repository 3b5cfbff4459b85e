' Keeps a current date in both Gregorian and Islamic form, moves the two together on request, and
' writes one Gregorian month's recommended fasts or loaded events into a new Excel workbook as a
' list or a calendar. At startup the form lists the Data folder, a background worker opens the
' conversion page in the embedded browser, and loadAllImportantDates downloads a page, pulls
' today's Islamic date out with a regex, sets the current dates through getToday and reads the
' events file. Each date edit runs through a *Changed method and then reCalculateFirsts, which
' sets the first and last days of the month that checkFasting and checkEvents walk. When
' formatType is 1 or 2, createExcel must run before either walk, because the walks write to the
' sheet it opens and rely on the counters it resets.
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel
Public Class Form1
    ''' <summary>
    ''' The current position. The Gregorian and Islamic halves are moved together only while
    ''' keepDatesSynced is True; otherwise an edit moves one side alone.
    ''' </summary>
    Public todayInSecular As Date
    Public todayInIslamic As islamicDate
    ''' <summary>
    ''' First day of todayInSecular's Gregorian month and the Islamic date paired with it, set by
    ''' getToday and reCalculateFirsts; both walks start here.
    ''' </summary>
    Public firstInSecular As Date
    Public firstInIslamic As islamicDate
    ''' <summary>
    ''' Last day of the same Gregorian month and its Islamic counterpart, set alongside the
    ''' first-day pair.
    ''' </summary>
    Public lastInSecular As Date
    Public lastInIslamic As islamicDate
    ''' <summary>
    ''' Cursor for the month walks. addFastingDate and addEventDate read both halves, so they give
    ''' correct output only while checkFasting or checkEvents is advancing it.
    ''' </summary>
    Public thisSecularDate As Date
    Public thisIslamicDate As islamicDate
    ''' <summary>
    ''' Website date text after changeToMySpelling; getTodayInIslamFromTxtBox parses this string,
    ''' not any text box.
    ''' </summary>
    Public strTodayInIslamic As String
    Public strWebsiteTodayInIslamic As String
    ''' <summary>
    ''' Upper bound of the flag loop in loadAllImportantDates, so boolConditions holds iFasts + 1
    ''' entries.
    ''' </summary>
    Public Const iFasts As Integer = 17
    ''' <summary>
    ''' Length used for one Islamic month step in iMonthChanged, so moving the month by two moves
    ''' both dates by 60 days.
    ''' </summary>
    Public assumedDaysInMonth As Integer = 30
    ''' <summary>
    ''' Used only by validateChristDate to colour the Gregorian text box; dates outside this range
    ''' can still be committed through cDateChanged.
    ''' </summary>
    Public christLowerDateLimit As Date = #7/18/0622#
    Public christUpperDateLimit As Date = #12/26/2562#
    ''' <summary>
    ''' boolConditions and msgConditions are both indexed by the condition number j used in
    ''' checkFasting.
    ''' </summary>
    Public boolConditions As ArrayList
    Public msgConditions As ArrayList
    Public impDates As ArrayList
    ''' <summary>
    ''' Has 32 slots, 0 to 31, so a Gregorian day of the month indexes it directly; resetExcel
    ''' refills every slot with an empty cellInfo before each run.
    ''' </summary>
    Public excelDays(31) As cellInfo
    Public isItFirst As Boolean = True
    ''' <summary>
    ''' Set when any written entry falls in a different m than todayInIslamic; the setup methods
    ''' then add the red note about the 30-day assumption.
    ''' </summary>
    Public madeNewMonthEntry As Boolean
    Public keepDatesSynced As Boolean
    ''' <summary>
    ''' Counts conditions merged into an already written list row; setupExcelListFormat deletes this
    ''' many rows from the bottom of the range it was sized for.
    ''' </summary>
    Public extraRows As Integer
    ''' <summary>
    ''' 0 writes nothing, 1 is the list layout and 2 the calendar layout; set by the two radio
    ''' buttons.
    ''' </summary>
    Public formatType As Integer
    ''' <summary>
    ''' Last sheet row written in the list layout; resetExcel sets it to 1, the header row, so the
    ''' first entry lands on row 2.
    ''' </summary>
    Public excelAllRows As Integer
    Public excelRow As Integer
    Private excelApp As Excel.Application
    Private w As Excel.Workbook
    Private sheet As Excel.Worksheet
    ''' <summary>
    ''' Relative path for the downloaded page; the file is deleted again right after it is read.
    ''' </summary>
    Public dataFileName As String = "Data/data.txt"
    Public islamicEventsFileName As String

    ''' <summary>
    ''' Runs once when the form loads; the events-file list is filled first so that the default file
    ''' can be selected before the first load.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        For Each s In System.IO.Directory.GetFiles("Data")
            ' Keeps only the file name; comboEventsFile_SelectedIndexChanged puts "Data/" back in
            ' front. "Data" is resolved against the current working directory.
            s = s.Substring(s.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            comboEventsFile.Items.Add(s)
        Next

        ' When islamic-events.txt is listed, selecting it raises
        ' comboEventsFile_SelectedIndexChanged, which runs a full load before the worker is even
        ' started; the worker's completion runs a second full load.
        comboEventsFile.SelectedIndex = comboEventsFile.Items.IndexOf("islamic-events.txt")
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The short pause runs on the worker thread, so the form finishes showing before the
        ' navigation is requested.
        Threading.Thread.Sleep(200)
        ' The browser belongs to the form's thread, so the navigation is handed to that thread.
        Me.Invoke(New MethodInvoker(Sub() WebBrowser1.Navigate("http://www.muslimphilosophy.com/ip/hijri.htm")))
    End Sub

    ''' <summary>
    ''' RunWorkerCompleted is raised on the thread that started the worker, the form's thread, so
    ''' the reload can touch controls directly.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        loadAllImportantDates()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Application.Exit()
    End Sub

    Private Sub btnMinimize_Click(sender As System.Object, e As System.EventArgs) Handles btnMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Focusing any Islamic control selects the islam radio. The Islamic change handlers act only
    ''' while it is checked, so values that updateIDate pushes in while christ is checked do not
    ''' move the dates a second time.
    ''' </summary>
    Private Sub comboiMonth_GotFocus(sender As Object, e As System.EventArgs) Handles comboiMonth.GotFocus
        islam.Checked = True
        christ.Checked = False
    End Sub

    Private Sub numiDate_GotFocus(sender As Object, e As System.EventArgs) Handles numiDate.GotFocus
        islam.Checked = True
        christ.Checked = False
    End Sub

    Private Sub numiYear_GotFocus(sender As Object, e As System.EventArgs) Handles numiYear.GotFocus
        islam.Checked = True
        christ.Checked = False
    End Sub

    Private Sub comboiMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboiMonth.SelectedIndexChanged
        iMonthChanged()
    End Sub

    Private Sub numiDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numiDate.ValueChanged
        iDateChanged()
    End Sub

    Private Sub numiYear_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numiYear.ValueChanged
        iYearChanged()
    End Sub

    ''' <summary>
    ''' Moves the dates by the difference between the day control and todayInIslamic.d. Example: d
    ''' is 5 and the control shows 8, so i is 3, addDays(3) runs and, when synced, the Gregorian
    ''' date moves 3 days forward. A zero difference takes the second branch as subDays(0).
    ''' </summary>
    Public Sub iDateChanged()
        If islam.Checked Then
            Try
                Dim i As Integer = numiDate.Value - todayInIslamic.d
                If i > 0 Then
                    todayInIslamic.addDays(i)
                    If Me.keepDatesSynced Then todayInSecular = todayInSecular.AddDays(i)
                    Me.reCalculateFirsts()
                Else
                    todayInIslamic.subDays(Math.Abs(i))
                    ' AddDays(i) with a negative i moves the Gregorian date back by the same count
                    ' that subDays removed.
                    If Me.keepDatesSynced Then todayInSecular = todayInSecular.AddDays(i)
                    Me.reCalculateFirsts()
                End If
            Catch ex As Exception
                RichTextBox1.AppendText(ex.Message + vbCr)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Index difference times assumedDaysInMonth. Example: index 3 to index 5 gives i = 2 and a
    ''' 60-day move on both sides when synced. Index 0 is the placeholder entry, so choosing it
    ''' gives i equal to minus the current m.
    ''' </summary>
    Public Sub iMonthChanged()
        If islam.Checked Then
            Try
                Dim i As Integer = comboiMonth.SelectedIndex - todayInIslamic.m
                If i > 0 Then
                    todayInIslamic.addDays(assumedDaysInMonth * i)
                    If Me.keepDatesSynced Then todayInSecular = todayInSecular.AddDays(assumedDaysInMonth * i)
                    Me.reCalculateFirsts()

                Else
                    todayInIslamic.subDays(assumedDaysInMonth * Math.Abs(i))
                    If Me.keepDatesSynced Then todayInSecular = todayInSecular.AddDays(assumedDaysInMonth * i)
                    Me.reCalculateFirsts()
                End If
                ' Logs the resulting Islamic date to the text area so the outcome of the 30-day
                ' step can be seen.
                RichTextBox1.AppendText(todayInIslamic.getDate(True) + vbCr)

            Catch ex As Exception
                RichTextBox1.AppendText(ex.Message + vbCr)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds the difference straight to the y field with no day arithmetic; when synced, the
    ''' Gregorian side moves by the same count of Gregorian years through AddYears.
    ''' </summary>
    Public Sub iYearChanged()
        If islam.Checked Then
            Try
                Dim i As Integer = numiYear.Value - todayInIslamic.y
                todayInIslamic.y += i
                If Me.keepDatesSynced Then todayInSecular = todayInSecular.AddYears(i)
                Me.reCalculateFirsts()

            Catch ex As Exception
                RichTextBox1.AppendText(ex.Message + vbCr)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies todayInIslamic into the three Islamic controls; each assignment raises that control's
    ''' change handler, which does nothing unless islam is checked.
    ''' </summary>
    Public Sub updateIDate()
        comboiMonth.SelectedIndex = todayInIslamic.m
        numiDate.Value = todayInIslamic.d
        numiYear.Value = todayInIslamic.y
    End Sub

    Private Sub txtChristDate_GotFocus(sender As Object, e As System.EventArgs) Handles txtChristDate.GotFocus
        islam.Checked = False
        christ.Checked = True
    End Sub

    ''' <summary>
    ''' Focus loss and the Enter key both commit the typed Gregorian date; plain typing only
    ''' recolours the box through validateChristDate.
    ''' </summary>
    Private Sub txtChristDate_LostFocus(sender As Object, e As System.EventArgs) Handles txtChristDate.LostFocus
        cDateChanged()
    End Sub

    Private Sub txtChristDate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtChristDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            cDateChanged()
        End If
    End Sub

    Private Sub txtChristDate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtChristDate.TextChanged
        validateChristDate()
    End Sub

    ''' <summary>
    ''' Colours the box only: red when the text does not parse or falls outside the two limit
    ''' fields, black otherwise; no date is changed here.
    ''' </summary>
    Public Sub validateChristDate()
        Try
            Dim d As Date = Date.Parse(txtChristDate.Text)
            If DateTime.Compare(d, christLowerDateLimit) < 0 Or DateTime.Compare(d, christUpperDateLimit) > 0 Then
                txtChristDate.ForeColor = Color.Red
            Else
                txtChristDate.ForeColor = Color.Black
            End If
        Catch ex As Exception
            txtChristDate.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Commits the typed date as the difference in whole days from todayInSecular, rounded by CInt.
    ''' Example: the current date is the 10th and the text gives the 25th of the same month, so i is
    ''' 15 and, when synced, addDays(15) moves the Islamic side. reCalculateFirsts then rewrites the
    ''' box as M/D/YYYY.
    ''' </summary>
    Public Sub cDateChanged()
        If christ.Checked Then
            txtChristDate.ForeColor = Color.Black
            ' Unparsable text turns the box red and leaves the date as it was, as the arrow-button
            ' handlers do; the Enter and focus-loss paths reach it too.
            Dim d As Date
            If Not Date.TryParse(txtChristDate.Text, d) Then
                txtChristDate.ForeColor = Color.Red
                Exit Sub
            End If
            Dim ts As TimeSpan = d - todayInSecular
            Dim i As Integer = CInt(ts.TotalDays)
            ' Both branches apply the same signed i to the Gregorian date; only the Islamic call
            ' differs, since addDays and subDays are given a positive count.
            If i > 0 Then
                todayInSecular = todayInSecular.AddDays(i)
                If Me.keepDatesSynced Then todayInIslamic.addDays(i)
                Me.updateIDate()
                Me.reCalculateFirsts()
            Else
                todayInSecular = todayInSecular.AddDays(i)
                If Me.keepDatesSynced Then todayInIslamic.subDays(Math.Abs(i))
                Me.updateIDate()
                Me.reCalculateFirsts()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The text is parsed only so that unreadable text lands in the Catch and turns red; the new
    ''' date is taken from todayInSecular, not from the text, and then committed through
    ''' cDateChanged.
    ''' </summary>
    Private Sub btnSubSec_Click(sender As System.Object, e As System.EventArgs) Handles btnSubSec.Click
        islam.Checked = False
        christ.Checked = True
        Try

            Dim d As Date = Date.Parse(txtChristDate.Text)
            Dim newC As Date = todayInSecular.AddDays(-1)
            txtChristDate.Text = newC.ToString("MM/dd/yyyy")
            cDateChanged()
        Catch ex As Exception
            txtChristDate.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Same as btnSubSec_Click but one day forward.
    ''' </summary>
    Private Sub btnAddSec_Click(sender As System.Object, e As System.EventArgs) Handles btnAddSec.Click
        islam.Checked = False
        christ.Checked = True
        Try
            Dim d As Date = Date.Parse(txtChristDate.Text)
            Dim newC As Date = todayInSecular.AddDays(1)
            txtChristDate.Text = newC.ToString("MM/dd/yyyy")
            cDateChanged()
        Catch ex As Exception
            txtChristDate.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Both radios are cleared so the control updates made by getToday do not run either change
    ''' handler; getToday reuses the last downloaded strTodayInIslamic rather than downloading
    ''' again.
    ''' </summary>
    Private Sub btnToday_Click(sender As System.Object, e As System.EventArgs) Handles btnToday.Click
        islam.Checked = False
        christ.Checked = False
        getToday()
    End Sub

    ''' <summary>
    ''' A new workbook must exist before the walk writes to it; with formatType 0 the walk still
    ''' runs but addFastingDate and the setup step write nothing.
    ''' </summary>
    Private Sub btnMonth_Click(sender As System.Object, e As System.EventArgs) Handles btnMonth.Click
        If formatType = 1 Or formatType = 2 Then createExcel()
        checkFasting()
    End Sub

    Private Sub btnMonthEvents_Click(sender As System.Object, e As System.EventArgs) Handles btnMonthEvents.Click
        If formatType = 1 Or formatType = 2 Then createExcel()
        checkEvents()
    End Sub

    ''' <summary>
    ''' Switching radios raises CheckedChanged on both buttons, so resetExcel can run twice per
    ''' switch.
    ''' </summary>
    Private Sub radioExcelList_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radioExcelList.CheckedChanged
        resetExcel()
        If radioExcelList.Checked Then formatType = 1
    End Sub

    Private Sub radioExcelCal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radioExcelCal.CheckedChanged
        resetExcel()
        If radioExcelCal.Checked Then formatType = 2
    End Sub

    Private Sub checkSynced_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles checkSynced.CheckedChanged
        Me.keepDatesSynced = checkSynced.Checked
    End Sub

    Private Sub picSettings_Click(sender As System.Object, e As System.EventArgs) Handles picSettings.Click
        Form2.Visible = Not Form2.Visible
    End Sub

    Private Sub picAdd_Click(sender As System.Object, e As System.EventArgs) Handles picAdd.Click
        Form3.Visible = Not Form3.Visible
    End Sub

    ''' <summary>
    ''' Points both this form and Form3 at the chosen file, then runs a full reload, which also
    ''' downloads the date page again.
    ''' </summary>
    Private Sub comboEventsFile_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboEventsFile.SelectedIndexChanged
        islamicEventsFileName = "Data/" + comboEventsFile.Text
        Form3.dataFileName = islamicEventsFileName
        loadAllImportantDates()
    End Sub

    ''' <summary>
    ''' Rebuilds the flag, message and event lists, refreshes the month list, downloads today's date
    ''' and reloads events. setIslamicmonths has to run before getCurrentDateFile, because the date
    ''' read that follows selects entries in that list.
    ''' </summary>
    Public Sub loadAllImportantDates()
        Dim oldConditions As ArrayList = boolConditions
        boolConditions = New ArrayList
        msgConditions = New ArrayList
        impDates = New ArrayList
        setIslamicmonths()
        getCurrentDateFile()
        setToolTip()
        Dim i As Integer = 0
        ' Adds iFasts + 1 = 18 flags at indexes 0-17, all True on the first load; a reload keeps the
        ' flags Form2 set, so they still match its boxes. checkFasting consults them only for
        ' conditions 0, 1, 2, 6, 8, 15 and 16; the other conditions apply whatever their flag holds.
        For i = 0 To iFasts
            Me.boolConditions.Add(If(oldConditions Is Nothing, True, oldConditions(i)))
        Next
        ' Each line is split on "|" into five fields: fields 1 and 2 become integers and field 4
        ' is compared with 1 to give the last constructor argument, so "A|1|10|B|0" passes False.
        ' A malformed line aborts the read with one message box; events already added stay in
        ' impDates.
        Try
            ' A missing events file leaves impDates empty without any message.
            If System.IO.File.Exists(islamicEventsFileName) Then
                Using myIO As New System.IO.StreamReader(islamicEventsFileName)
                Dim s As String
                Dim arr() As String
                Dim datDate As islamicDate
                While myIO.Peek <> -1
                    s = myIO.ReadLine()

                    arr = s.Split("|")
                    datDate = New islamicDate(arr(0), CInt(arr(1)), CInt(arr(2)), arr(3), CDbl(arr(4)) = 1)
                    Me.impDates.Add(datDate)

                End While
                End Using
            End If
        Catch ex As Exception
            MsgBox("Could not load events from data file." + vbCr + ex.Message)
        End Try
        ' Seventeen texts at indexes 0 to 16, one for each condition number j that checkFasting
        ' passes to addFastingDate.
        Me.msgConditions.Add(" Day of Tashriq") 'Index: 0
        Me.msgConditions.Add(" Eid al-Fitr")
        Me.msgConditions.Add(" Day of Shabaan")
        Me.msgConditions.Add(" Eid of Ghadir")
        Me.msgConditions.Add(" Eid of Mubahila") 'Index: 4
        Me.msgConditions.Add(" 1, 3 or 7 of Muharram")
        Me.msgConditions.Add(" 4-9 of Shawwal")
        Me.msgConditions.Add(" 25 or 29 of Dul'l Qa'dah")
        Me.msgConditions.Add(" 1-9 of Dul'l Hijjah")
        Me.msgConditions.Add(" Eid Milad al-Nabi") '9
        Me.msgConditions.Add(" 15 of Jamadi al-Awwal")
        Me.msgConditions.Add(" First Thursday of month")
        Me.msgConditions.Add(" Last Thursday of month")
        Me.msgConditions.Add(" First Wednesday after 10th of month")
        Me.msgConditions.Add(" 27 of Rajab - Prophet declared his Prophethood")
        Me.msgConditions.Add(" Day of Rajab")
        Me.msgConditions.Add(" 13, 14, or 15 of month")
        ' Runs after the reload so Form3 gets the new events file and the current Islamic
        ' selection.
        setNewFormDate()
    End Sub

    ''' <summary>
    ''' Any failure in the download or in readDataFile ends in the single message box and skips
    ''' enableControls.
    ''' </summary>
    Public Sub getCurrentDateFile()
        Try
            If System.IO.File.Exists(dataFileName) Then
                ' Deleting any old copy first means a failed download cannot leave stale data to
                ' be read.
                System.IO.File.Delete(dataFileName)
            End If
            My.Computer.Network.DownloadFile("http://www.masom.com/", dataFileName)
            readDataFile()
            enableControls()
        Catch ex As Exception
            MsgBox("This program needs to be connected to the internet to run. " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The regex takes the first run of digits, a hyphen, letters with spaces, hyphens or
    ''' apostrophes, a hyphen and four digits, so "5-Jamadi-ul-Awwal-1435" matches whole and
    ''' changeToMySpelling turns it into "5-Jamadi al-Awwal-1435".
    ''' </summary>
    Private Sub readDataFile()
        Dim sr As New IO.StreamReader(dataFileName)
        Dim data As String = sr.ReadToEnd()
        Dim pattern As String = "\d+\-[A-Za-z  \-\']+\-\d\d\d\d"
        Dim m As Match = Regex.Match(data, pattern)
        ' The reader is closed before the file is deleted, since the delete cannot succeed while
        ' the file is still open.
        sr.Close()
        If System.IO.File.Exists(dataFileName) Then
            System.IO.File.Delete(dataFileName)
        End If
        ' With no match the value is empty; on the first read getTodayInIslamFromTxtBox then fails
        ' to convert it and the exception reaches getCurrentDateFile's message box.
        strWebsiteTodayInIslamic = m.Value.Trim()
        strTodayInIslamic = Me.changeToMySpelling(strWebsiteTodayInIslamic)
        ' Only the first successful read resets the form to today. Later reloads, such as choosing
        ' another events file, keep the position the user moved to; setIslamicmonths emptied the
        ' month list, so the Islamic controls are shown again.
        If isItFirst Then
            getToday()
            isItFirst = False
        Else
            updateIDate()
        End If
    End Sub

    ''' <summary>
    ''' Walks the Gregorian month day by day and tests up to 17 conditions on each day. The first
    ''' match on a day writes a new entry and later matches append to it through
    ''' hasAlreadyBeenMarked. startIdx becomes 1 plus the total number of matches, merged ones
    ''' included, and is passed to the layout step as its row count. Conditions 0 and 1 pass goodDay
    ''' False, which colours their calendar cell salmon.
    ''' </summary>
    Public Sub checkFasting()
        thisSecularDate = firstInSecular
        thisIslamicDate = New islamicDate(firstInIslamic.m, firstInIslamic.d, firstInIslamic.y)
        Dim startIdx As Integer = 1
        Dim thisSecularMonth As Integer = todayInSecular.Month
        Dim startSecularMonth As Integer = todayInSecular.Month
        Me.madeNewMonthEntry = False
        ' startSecularMonth stays fixed at todayInSecular's month, and firstInSecular is the 1st of
        ' that month after getToday or reCalculateFirsts, so the walk covers that Gregorian month.
        ' The Islamic date advances alongside and may cross into the next Islamic month.
        While (thisSecularMonth = startSecularMonth)
            Dim hasAlreadyBeenMarked As Boolean = False
            Dim j As Integer = 0
            Dim i As Integer

            If Me.boolConditions(j) = True Then
                If thisIslamicDate.m = 12 And (thisIslamicDate.d = 11 Or thisIslamicDate.d = 12 Or thisIslamicDate.d = 13) Then ' Day of Tashriq
                    Me.addFastingDate(hasAlreadyBeenMarked, j, False)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 1
            If Me.boolConditions(j) = True Then
                If thisIslamicDate.m = 10 And thisIslamicDate.d = 1 Then ' Eid al-Fitr
                    Me.addFastingDate(hasAlreadyBeenMarked, j, False)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 2
            If Me.boolConditions(j) = True Then
                If thisIslamicDate.m = 8 Then ' Day of Shabaan
                    Me.addFastingDate(hasAlreadyBeenMarked, j)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 3
            If thisIslamicDate.d = 18 And thisIslamicDate.m = 12 Then ' Eid of Ghadir
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            j = 4
            If thisIslamicDate.d = 24 And thisIslamicDate.m = 12 Then ' Eid of Mubahila
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            j = 5
            If (thisIslamicDate.d = 1 Or thisIslamicDate.d = 3 Or thisIslamicDate.d = 7) And thisIslamicDate.m = 1 Then ' 1,3 or 7 of muharram
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            j = 6
            If Me.boolConditions(j) = True Then
                If thisIslamicDate.d > 3 And thisIslamicDate.d < 10 And thisIslamicDate.m = 10 Then ' 4-9 of Shawwal
                    Me.addFastingDate(hasAlreadyBeenMarked, j)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 7
            If (thisIslamicDate.d = 25 Or thisIslamicDate.d = 29) And thisIslamicDate.m = 11 Then ' 25 or 29 of Dul'l Qa'dah
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            j = 8
            If Me.boolConditions(j) = True Then
                If thisIslamicDate.d < 10 And thisIslamicDate.m = 12 Then ' first 9 days of dhul hijjah
                    Me.addFastingDate(hasAlreadyBeenMarked, j)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 9
            If thisIslamicDate.d = 17 And thisIslamicDate.m = 3 Then ' Eid Milad al-Nabi
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            j = 10
            If thisIslamicDate.d = 15 And thisIslamicDate.m = 5 Then ' Jamadi al-Awwal
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            ' With i = d - 7 below 1 the test passes for d from 1 to 7 on a Thursday outside m 9.
            ' Example: d is 5, so i is -2 and the day matches.
            j = 11 'First Thursday of month
            If thisSecularDate.DayOfWeek = DayOfWeek.Thursday And thisIslamicDate.m <> 9 Then
                If Not (thisIslamicDate.d = 10 And thisIslamicDate.m = 12 Or thisIslamicDate.d = 10 And thisIslamicDate.m = 12) Then
                    i = thisIslamicDate.d - 7
                    If i < 1 Then
                        Me.addFastingDate(hasAlreadyBeenMarked, j)
                        startIdx += 1
                        hasAlreadyBeenMarked = True
                    End If
                End If
            End If
            j = 12 'Last Thursday of month
            ' d + 7 above 30 means d is 24 or more, which fits the 30-day assumption. Example: d
            ' 24 gives 31 and matches; d 23 gives 30 and does not.
            If thisSecularDate.DayOfWeek = DayOfWeek.Thursday And thisIslamicDate.m <> 9 Then
                i = thisIslamicDate.d + 7
                If i > 30 Then
                    Me.addFastingDate(hasAlreadyBeenMarked, j)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 13 'First Wednesday after 10th of month
            ' Together with i from 1 to 10, this limits a match to a Wednesday with d from 11 to
            ' 17. Example: d 15 gives i = 8 and matches; d 18 gives 11 and does not.
            If thisSecularDate.DayOfWeek = DayOfWeek.Wednesday And thisIslamicDate.d > 10 And thisIslamicDate.m <> 9 Then
                If Not (thisIslamicDate.d = 10 And thisIslamicDate.m = 12) Then
                    i = thisIslamicDate.d - 7
                    If i > 0 And i < 11 Then
                        Me.addFastingDate(hasAlreadyBeenMarked, j)
                        startIdx += 1
                        hasAlreadyBeenMarked = True
                    End If
                End If
            End If
            j = 14
            If thisIslamicDate.d = 27 And thisIslamicDate.m = 7 Then
                Me.addFastingDate(hasAlreadyBeenMarked, j)
                startIdx += 1
                hasAlreadyBeenMarked = True
            End If
            j = 15
            If Me.boolConditions(j) = True Then
                If thisIslamicDate.m = 7 Then 'All of rajab
                    Me.addFastingDate(hasAlreadyBeenMarked, j)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            j = 16
            If Me.boolConditions(j) = True Then
                If (thisIslamicDate.d = 13 Or thisIslamicDate.d = 14 Or thisIslamicDate.d = 15) And thisIslamicDate.m <> 9 Then
                    Me.addFastingDate(hasAlreadyBeenMarked, j)
                    startIdx += 1
                    hasAlreadyBeenMarked = True
                End If
            End If
            ' Both cursors advance one day; the loop ends once the Gregorian month changes.
            thisSecularDate = thisSecularDate.AddDays(1)
            thisIslamicDate.addDays(1)
            thisSecularMonth = thisSecularDate.Month
        End While
        If Me.formatType = 1 Then
            Me.setupExcelListFormat(startIdx)
        ElseIf Me.formatType = 2 Then
            Me.setupExcelCalenderFormat(startIdx)
        End If
    End Sub

    ''' <summary>
    ''' For each day of the month, compares the Islamic cursor with every loaded event through
    ''' isEqual and writes one entry for each match. Events never merge, so startIdx is 1 plus the
    ''' entry count and extraRows stays 0. In the calendar layout a later event on the same day
    ''' replaces the earlier cellInfo in its slot.
    ''' </summary>
    Public Sub checkEvents()
        thisSecularDate = firstInSecular
        thisIslamicDate = New islamicDate(firstInIslamic.m, firstInIslamic.d, firstInIslamic.y)
        Dim startIdx As Integer = 1
        Dim thisSecularMonth As Integer = todayInSecular.Month
        Dim startSecularMonth As Integer = todayInSecular.Month
        Me.madeNewMonthEntry = False
        While (thisSecularMonth = startSecularMonth)
            For i = 0 To Me.impDates.Count - 1
                If thisIslamicDate.isEqual(impDates.Item(i)) Then
                    ' The cursor takes the event's goodDay before the entry is written.
                    thisIslamicDate.goodDay = impDates.Item(i).goodDay
                    addEventDate(impDates(i))
                    startIdx += 1
                End If
            Next
            thisSecularDate = thisSecularDate.AddDays(1)
            thisIslamicDate.addDays(1)
            thisSecularMonth = thisSecularDate.Month
        End While
        If Me.formatType = 1 Then
            Me.setupExcelListFormat(startIdx)
        ElseIf Me.formatType = 2 Then
            Me.setupExcelCalenderFormat(startIdx)
        End If
    End Sub

    ''' <summary>
    ''' Writes one fasting entry for the current cursor day. A "*" marks an entry whose m differs
    ''' from todayInIslamic.m. In list format a first match takes the next row, and a repeat match
    ''' appends to column C of that row and counts an extra row. In calendar format the day's slot
    ''' is filled, and goodDay is taken only from the first match of the day.
    ''' </summary>
    Public Sub addFastingDate(ByVal hasAlreadyBeenMarked As Boolean, ByVal idx As Integer, Optional ByVal goodDay As Boolean = True)
        Dim str As String = ""
        If todayInIslamic.m <> thisIslamicDate.m Then str = "*"
        If Me.formatType = 1 Then
            If hasAlreadyBeenMarked = False Then
                excelAllRows += 1
                sheet.Range("A" + excelAllRows.ToString).Value = formatMyDate(thisSecularDate)
                sheet.Range("B" + excelAllRows.ToString).Value = thisIslamicDate.getDate(True) + str
                sheet.Range("C" + excelAllRows.ToString).Value = Me.msgConditions.Item(idx)
                ' The header in C1 is overwritten on every new row, replacing "Description" from
                ' createExcel.
                sheet.Range("C1").Value = "Recommended Fasts"
                If todayInIslamic.m <> thisIslamicDate.m Then madeNewMonthEntry = True
            Else
                sheet.Range("C" + excelAllRows.ToString).Value = sheet.Range("C" + excelAllRows.ToString).Value + ", " + Me.msgConditions.Item(idx)
                Me.extraRows += 1
            End If
        ElseIf Me.formatType = 2 Then
            If hasAlreadyBeenMarked = False Then
                excelAllRows += 1
                ' Cell text is the mark, a line break, the Islamic date, a line break and the
                ' message; setupExcelCalenderFormat puts the month and day in front.
                Me.excelDays(thisSecularDate.Day()) = New cellInfo(str + vbLf & thisIslamicDate.getDate(True) + vbLf + Me.msgConditions.Item(idx).Trim, goodDay)
            Else
                Me.excelDays(thisSecularDate.Day()).message = Me.excelDays(thisSecularDate.Day()).message + ", " + vbCr + Me.msgConditions.Item(idx).Trim
            End If
            If todayInIslamic.m <> thisIslamicDate.m Then madeNewMonthEntry = True
        End If
    End Sub

    ''' <summary>
    ''' Writes one event entry for the current cursor day; unlike addFastingDate it has no merge
    ''' path, and the event's own goodDay sets the calendar colour.
    ''' </summary>
    Public Sub addEventDate(ByVal dateToAdd As islamicDate)
        Dim str As String = ""
        If todayInIslamic.m <> thisIslamicDate.m Then str = "*"
        If Me.formatType = 1 Then
            excelAllRows += 1
            sheet.Range("A" + excelAllRows.ToString).Value = formatMyDate(thisSecularDate)
            sheet.Range("B" + excelAllRows.ToString).Value = thisIslamicDate.getDate(True) + str
            sheet.Range("C" + excelAllRows.ToString).Value = dateToAdd.nameOfDay
            sheet.Range("C1").Value = "Events"
            If todayInIslamic.m <> thisIslamicDate.m Then madeNewMonthEntry = True

        ElseIf Me.formatType = 2 Then
            excelAllRows += 1
            Me.excelDays(thisSecularDate.Day()) = New cellInfo(str + vbLf & thisIslamicDate.getDate(True) + vbLf & dateToAdd.nameOfDay, dateToAdd.goodDay)
            If todayInIslamic.m <> thisIslamicDate.m Then madeNewMonthEntry = True
        End If
    End Sub

    ''' <summary>
    ''' Resets to the machine's date and the last downloaded Islamic date, then finds the month
    ''' bounds by stepping. Example: on the 10th of a 31-day month the backward loop stops on the
    ''' previous month's last day with a = 10, moves forward to the 1st, and the Islamic first is
    ''' moved back a - 1 = 9 days. The forward loop stops on the next month's 1st with a = 22, steps
    ''' back to the 31st, and the Islamic last is moved 21 days forward.
    ''' </summary>
    Public Sub getToday()
        todayInSecular = Date.Today
        firstInSecular = Date.Today
        lastInSecular = Date.Today
        todayInIslamic = Me.getTodayInIslamFromTxtBox()
        firstInIslamic = New islamicDate(todayInIslamic.m, todayInIslamic.d, todayInIslamic.y)
        lastInIslamic = New islamicDate(todayInIslamic.m, todayInIslamic.d, todayInIslamic.y)

        Dim tempFirstSecMonth As Integer = todayInSecular.Month
        Dim tempLastSecMonth As Integer = todayInSecular.Month
        Dim a As Integer = 0
        While tempFirstSecMonth = tempLastSecMonth
            a += 1
            firstInSecular = firstInSecular.AddDays(-1)
            tempFirstSecMonth = firstInSecular.Month
        End While
        firstInSecular = firstInSecular.AddDays(1) ' Return to Actual month
        firstInIslamic.subDays(a - 1)
        tempFirstSecMonth = todayInSecular.Month
        tempLastSecMonth = todayInSecular.Month
        a = 0
        While tempFirstSecMonth = tempLastSecMonth
            a += 1
            lastInSecular = lastInSecular.AddDays(1)
            tempLastSecMonth = lastInSecular.Month
        End While
        lastInSecular = lastInSecular.AddDays(-1) ' Return to Actual month
        lastInIslamic.addDays(a - 1)

        ' Exceptions from the controls are swallowed, so the fields above keep their new values
        ' even when a control rejects one.
        Try

            Me.txtChristDate.Text = formatMyDate(Me.todayInSecular)
            Me.comboiMonth.SelectedIndex = todayInIslamic.m
            Me.numiDate.Value = todayInIslamic.d
            Me.numiYear.Value = todayInIslamic.y
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' On a parse failure the worker is started again if it is idle, and CInt of the empty day then
    ''' throws to the caller. The month is passed on as text.
    ''' </summary>
    Public Function getTodayInIslamFromTxtBox() As islamicDate
        Dim year As String = ""
        Dim day As String = ""
        Dim month As String = ""
        Try
            ' Expects "day-month name-year". The day is the text before the first hyphen and the
            ' year is the text after the last hyphen, so a month name containing hyphens stays
            ' whole: "5-Jamadi al-Awwal-1435" gives day "5", month "Jamadi al-Awwal", year "1435".
            day = strTodayInIslamic.Substring(0, strTodayInIslamic.IndexOf("-"))
            year = strTodayInIslamic.Substring(strTodayInIslamic.LastIndexOf("-") + 1)
            month = strTodayInIslamic.Substring(strTodayInIslamic.IndexOf("-") + 1, strTodayInIslamic.LastIndexOf("-") - strTodayInIslamic.IndexOf("-") - 1)
        Catch ex As Exception
            If BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End Try
        Return New islamicDate(month, CInt(day), CInt(year), Nothing)
    End Function

    ''' <summary>
    ''' No zero padding: the 5th of March gives "3/5/" followed by the year.
    ''' </summary>
    Public Function formatMyDate(ByVal thisDate As Date) As String
        Dim strM As String = thisDate.Month().ToString()
        Dim strD As String = thisDate.Day.ToString()
        Dim strY As String = thisDate.Year.ToString()
        Return strM & "/" & strD & "/" & strY
    End Function

    ''' <summary>
    ''' Same bound stepping as getToday but from the current todayInSecular and todayInIslamic, with
    ''' no download. Rewriting the text box raises TextChanged, which only recolours it.
    ''' </summary>
    Public Sub reCalculateFirsts()
        firstInSecular = todayInSecular
        lastInSecular = todayInSecular
        firstInIslamic = New islamicDate(todayInIslamic.m, todayInIslamic.d, todayInIslamic.y)
        lastInIslamic = New islamicDate(todayInIslamic.m, todayInIslamic.d, todayInIslamic.y)

        Dim tempFirstSecMonth As Integer = todayInSecular.Month
        Dim tempLastSecMonth As Integer = todayInSecular.Month
        Dim a As Integer = 0
        While tempFirstSecMonth = tempLastSecMonth
            a += 1
            firstInSecular = firstInSecular.AddDays(-1)
            tempFirstSecMonth = firstInSecular.Month
        End While
        firstInSecular = firstInSecular.AddDays(1) ' Return to Actual month
        firstInIslamic.subDays(a - 1)
        tempFirstSecMonth = todayInSecular.Month
        tempLastSecMonth = todayInSecular.Month
        a = 0
        While tempFirstSecMonth = tempLastSecMonth
            a += 1
            lastInSecular = lastInSecular.AddDays(1)
            tempLastSecMonth = lastInSecular.Month
        End While
        lastInSecular = lastInSecular.AddDays(-1) ' Return to Actual month
        lastInIslamic.addDays(a - 1)

        Me.txtChristDate.Text = formatMyDate(Me.todayInSecular)
    End Sub

    ''' <summary>
    ''' Calls resetExcel before opening a new visible application, workbook and first sheet, so
    ''' every walk starts from row 2 and empty day slots. The header set depends on formatType.
    ''' </summary>
    Public Sub createExcel()
        resetExcel()
        excelApp = New Excel.Application
        w = excelApp.Workbooks.Add()
        sheet = w.Sheets(1)
        excelApp.Visible = True
        If Me.formatType = 1 Then
            sheet.Range("A1").Value = "Date"
            sheet.Range("B1").Value = "Islamic Date"
            sheet.Range("C1").Value = "Description"
            ' Column D is filled with formulas by setupExcelListFormat.
            sheet.Range("D1").Value = "Days Left"
            With sheet.Range("A1:D1")
                .Font.Bold = True
                .BorderAround(Excel.XlLineStyle.xlContinuous, _
                        Excel.XlBorderWeight.xlThin, _
                        Excel.XlColorIndex.xlColorIndexAutomatic, Color.Black)
            End With
        ElseIf Me.formatType = 2 Then
            sheet.Range("A1").Value = "Sun"
            sheet.Range("B1").Value = "Mon"
            sheet.Range("C1").Value = "Tue"
            sheet.Range("D1").Value = "Wed"
            sheet.Range("E1").Value = "Thu"
            sheet.Range("F1").Value = "Fri"
            sheet.Range("G1").Value = "Sat"
            ' A1:G7 frames the header row and up to six week rows. Columns A-G are Sunday to
            ' Saturday, matching DayOfWeek 0-6 through getColumnLetter.
            With sheet.Range("A1:G7")
                .Font.Bold = True
                .BorderAround(Excel.XlLineStyle.xlContinuous, _
                        Excel.XlBorderWeight.xlThin, _
                        Excel.XlColorIndex.xlColorIndexAutomatic, Color.Black)
            End With
            With sheet.Range("A1:G1")
                .Font.Bold = True
                .BorderAround(Excel.XlLineStyle.xlContinuous, _
                        Excel.XlBorderWeight.xlThin, _
                        Excel.XlColorIndex.xlColorIndexAutomatic, Color.Black)
            End With
            sheet.Columns("A:G").ColumnWidth = 14
            sheet.Rows("1:7").RowHeight = 50
        End If
    End Sub

    ''' <summary>
    ''' Resets the row counters and day slots. When the Form2 setting is on and the user answers
    ''' Yes, every process named EXCEL is ended. Any exception, such as Quit on an application that
    ''' was never opened, is ignored.
    ''' </summary>
    Public Sub resetExcel()
        excelAllRows = 1
        excelRow = -1
        extraRows = 0
        Try
            For i As Integer = 0 To 31
                Me.excelDays(i) = New cellInfo("", False)
            Next
            If Form2.chkCloseXL.Checked Then
                Dim z = MsgBox("This program is attempting to close all Excel windows. If you wish this program to stop asking you to close Excel, please go to settings. Continue Closing?", MsgBoxStyle.YesNoCancel, "Close all Excel")
                If z = MsgBoxResult.Yes Then
                    For Each p As Process In Process.GetProcessesByName("EXCEL")
                        p.Kill()
                    Next
                    excelApp.Quit()

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' rows is startIdx from the walk. Example: three days with one match and one day with two give
    ''' startIdx 6, excelAllRows 5 and extraRows 1, so rows 2 to 6 get borders and formulas and row
    ''' 6 is deleted at the end.
    ''' </summary>
    Public Sub setupExcelListFormat(ByVal rows As Integer)

        With sheet.Range("A2:D" + rows.ToString)
            .BorderAround(Excel.XlLineStyle.xlContinuous, _
                        Excel.XlBorderWeight.xlThin, _
                        Excel.XlColorIndex.xlColorIndexAutomatic, Color.Black)
        End With
        With sheet.Range("F1")
            .Value = "Today:"
            .Font.Bold = True
        End With
        ' G1 holds today's date, so each D cell, such as "=A4-$G$1", shows the days between that
        ' entry and today.
        sheet.Range("G1").Value = "=TODAY()"
        For i As Integer = 2 To rows
            sheet.Range("D" + i.ToString).Value = "=A" + i.ToString + "-$G$1"
        Next

        sheet.Range("A1:X1").EntireColumn.AutoFit()
        If madeNewMonthEntry Then
            ' The note goes two rows below the sized range and moves up with the deleted rows.
            sheet.Range("A" + (rows + 2).ToString).Value = "Note:"
            sheet.Range("A" + (rows + 3).ToString).Value = "* Indicates that these dates may be inaccurate due to Moon sighting. Program assumes 30 days."
            sheet.Range("A" + (rows + 3).ToString()).Font.Color = Color.Red
            sheet.Range("A" + (rows + 2).ToString + ":A" + (rows + 3).ToString).Font.Bold = True
        End If
        If Me.extraRows > 0 Then sheet.Range("A" + (rows - extraRows + 1).ToString + ":Z" + rows.ToString).Delete()
    End Sub

    ''' <summary>
    ''' Lays the month out as a grid: the column comes from DayOfWeek through getColumnLetter, and
    ''' the row starts at 2 and moves down after each Saturday. Example: a month starting on a
    ''' Thursday puts day 1 in E2, day 3 in G2 and day 4 in A3. The rows argument does not affect
    ''' the layout.
    ''' </summary>
    Public Sub setupExcelCalenderFormat(ByVal rows As Integer)
        Dim d As Date = firstInSecular
        Dim tempMon As Integer = firstInSecular.Month
        Dim s As String = ""
        Dim a As Integer = 2
        Do While tempMon = d.Month
            s = getColumnLetter(d.DayOfWeek)
            Try
                Dim r As Excel.Range = sheet.Range(getColumnLetter(d.DayOfWeek) + a.ToString)
                Dim strMessage As String = Me.excelDays(d.Day()).message
                With r
                    ' The "@" text format keeps "Mar 5" and the message as plain text instead of
                    ' letting Excel turn it into a date.
                    .NumberFormat = "@"
                    .Value() = MonthName(d.Month(), True) + " " + d.Day().ToString + strMessage
                    If strMessage.Length > 0 Then
                        ' Days with a message are green when newsGood and salmon otherwise; days
                        ' without one are light yellow. Only a day exactly equal to todayInSecular
                        ' gets the thick red border.
                        If DateTime.Compare(d, todayInSecular) = 0 Then
                            .BorderAround(Excel.XlLineStyle.xlContinuous, _
                                    Excel.XlBorderWeight.xlThick, _
                                    Excel.XlColorIndex.xlColorIndexAutomatic)
                            .Borders.Color = Color.Red
                        Else
                            .BorderAround(Excel.XlLineStyle.xlContinuous, _
                                    Excel.XlBorderWeight.xlThin, _
                                    Excel.XlColorIndex.xlColorIndexAutomatic)
                            .Borders.Color = Color.Black
                        End If
                        If Me.excelDays(d.Day()).newsGood Then
                            .Interior.Color = Color.SpringGreen
                        Else
                            .Interior.Color = Color.LightSalmon
                        End If
                    Else
                        If DateTime.Compare(d, todayInSecular) = 0 Then
                            .Interior.Color = Color.LightYellow
                            .BorderAround(Excel.XlLineStyle.xlContinuous, _
                                    Excel.XlBorderWeight.xlThick, _
                                    Excel.XlColorIndex.xlColorIndexAutomatic)
                            .Borders.Color = Color.Red

                        Else
                            .Interior.Color = Color.LightYellow
                            .BorderAround(Excel.XlLineStyle.xlContinuous, _
                                    Excel.XlBorderWeight.xlThin, _
                                    Excel.XlColorIndex.xlColorIndexAutomatic)
                            .Borders.Color = Color.Gray
                        End If
                    End If
                End With
            Catch ex As Exception
                'doNothing
            End Try
            If s = "G" Then a += 1
            d = d.AddDays(1)
        Loop

        sheet.Range("A2:A6").EntireRow.AutoFit()


        ' Row AutoFit can shrink rows, so a minimum height of 60 is enforced afterwards on rows 2
        ' to 6.
        For t = 2 To 6
            If sheet.Rows(t).RowHeight() < 60 Then
                sheet.Rows(t).RowHeight = 60
            End If
        Next

        sheet.Range("A2:G6").VerticalAlignment = Excel.XlVAlign.xlVAlignTop
        sheet.Range("A2:G6").HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

        If madeNewMonthEntry Then
            sheet.Range("A9").Value = "Note:"
            sheet.Range("A10").Value = "* Indicates that these dates may be inaccurate due to Moon sighting. Program assumes 30 days."
            sheet.Range("A10").Font.Color = Color.Red
            sheet.Range("A9:A10").Font.Bold = True
        End If
    End Sub

    ''' <summary>
    ''' Maps DayOfWeek values 0 (Sunday) to 6 (Saturday) onto columns A to G to match the header
    ''' row; any other value gives "Z".
    ''' </summary>
    Public Function getColumnLetter(ByVal i As Integer)
        If i = 0 Then
            Return "A"
        ElseIf i = 1 Then
            Return "B"
        ElseIf i = 2 Then
            Return "C"
        ElseIf i = 3 Then
            Return "D"
        ElseIf i = 4 Then
            Return "E"
        ElseIf i = 5 Then
            Return "F"
        ElseIf i = 6 Then
            Return "G"
        Else
            Return "Z"
        End If
    End Function

    ''' <summary>
    ''' Rewrites the website's month spellings into the ones used in comboiMonth, so the parsed
    ''' month text matches the list. Example: "Ramzan" becomes "Ramadan". Several entries map a name
    ''' to itself.
    ''' </summary>
    Public Function changeToMySpelling(ByVal webDate As String) As String
        Dim a As String = webDate
        a = a.Replace("Muharram", "Muharram")
        a = a.Replace("Safar", "Safar")
        a = a.Replace("Rabi-ul-Awwal", "Rabi' al-Awwal")
        a = a.Replace("Rabi-us-Saani", "Rabi' al-Thaani")
        a = a.Replace("Jamadi-ul-Awwal", "Jamadi al-Awwal")
        a = a.Replace("Jamadi-us-Saani", "Jamadi al-Thaani")
        a = a.Replace("Rajab", "Rajab")
        a = a.Replace("Shaabaan", "Shabaan")
        a = a.Replace("Ramzan", "Ramadan")
        a = a.Replace("Shawwal", "Shawwal")
        a = a.Replace("Zeeqa'ad", "Dul'l Qa'dah")
        a = a.Replace("Zilhajj", "Dul'l Hijjah")
        Return a
    End Function

    ''' <summary>
    ''' Runs only after a successful download and read.
    ''' </summary>
    Public Sub enableControls()
        txtChristDate.Enabled = True
        comboiMonth.Enabled = True
        numiDate.Enabled = True
        numiYear.Enabled = True
        btnAddSec.Enabled = True
        btnSubSec.Enabled = True
    End Sub

    Public Sub setToolTip()
        Dim tip As New ToolTip()
        Dim tip2 As New ToolTip()
        tip.SetToolTip(picAdd, "Add New Islamic Event")
        tip2.SetToolTip(picSettings, "View Settings")

    End Sub

    ''' <summary>
    ''' Index 0 is a placeholder so that indexes 1 to 12 line up with the m values that updateIDate
    ''' assigns to SelectedIndex and that iMonthChanged subtracts.
    ''' </summary>
    Public Sub setIslamicmonths()
        comboiMonth.Items.Clear()
        comboiMonth.Items.Add("<Choose a Month>") '0
        comboiMonth.Items.Add("Muharram") '1
        comboiMonth.Items.Add("Safar") '2
        comboiMonth.Items.Add("Rabi' al-Awwal") '3
        comboiMonth.Items.Add("Rabi' al-Thaani") '4
        comboiMonth.Items.Add("Jamadi al-Awwal") '5
        comboiMonth.Items.Add("Jamadi al-Thaani") '6
        comboiMonth.Items.Add("Rajab") '7
        comboiMonth.Items.Add("Shabaan") '8
        comboiMonth.Items.Add("Ramadan") '9
        comboiMonth.Items.Add("Shawwal") '10
        comboiMonth.Items.Add("Dul'l Qa'dah") '11
        comboiMonth.Items.Add("Dul'l Hijjah") '12
    End Sub

    ''' <summary>
    ''' Copies the events file and the current Islamic selection into Form3; any failure there is
    ''' ignored.
    ''' </summary>
    Public Sub setNewFormDate()
        Try
            Form3.loadFile(islamicEventsFileName)
            Form3.setIslamicmonths()
            Form3.comboiMonth.SelectedIndex = Me.comboiMonth.SelectedIndex
            Form3.numiDate.Value = Me.numiDate.Value
            Form3.numiYear.Value = Me.numiYear.Value
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the page loaded in the browser for conversion: writes the Gregorian values into the
    ''' cMonth, cDay and cYear elements, raises onChange on the year element, reads back the HMonth,
    ''' HDay and HYear values and replaces todayInIslamic with them. It needs that page to be
    ''' loaded, and todayInSecular is left as it was.
    ''' </summary>
    Public Sub setIslamicDate(ByVal m As Integer, ByVal d As Integer, ByVal y As Integer)
        Dim cY As HtmlElement = WebBrowser1.Document.GetElementById("cYear")
        Dim cM As HtmlElement = WebBrowser1.Document.GetElementById("cMonth")
        Dim cD As HtmlElement = WebBrowser1.Document.GetElementById("cDay")
        Dim Hy As HtmlElement = WebBrowser1.Document.GetElementById("HYear")
        Dim Hm As HtmlElement = WebBrowser1.Document.GetElementById("HMonth")
        Dim hd As HtmlElement = WebBrowser1.Document.GetElementById("HDay")
        cM.SetAttribute("Value", m.ToString())
        cD.SetAttribute("Value", d.ToString())
        cY.SetAttribute("Value", y.ToString())
        cY.RaiseEvent("onChange")

        Dim mon As Integer = CInt(Hm.GetAttribute("value"))
        Dim day As Integer = CInt(hd.GetAttribute("value"))
        Dim year As Integer = CInt(Hy.GetAttribute("value"))
        todayInIslamic = New islamicDate(mon, day, year)
        updateIDate()
    End Sub

    Private m_Dragging As Boolean
    Private m_DragStart As Point

    ''' <summary>
    ''' Lets the window be dragged by its body; Capture keeps the mouse events arriving even when
    ''' the pointer leaves the form.
    ''' </summary>
    Private Sub Form1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Capture = True
        m_DragStart = e.Location
        m_Dragging = True

    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If m_Dragging Then
            ' e.Location is relative to the form, which moves with the pointer, so the offset from
            ' the press point is the distance to move.
            Location = Location + New Size(e.Location.X - m_DragStart.X, e.Location.Y - m_DragStart.Y)
        End If
    End Sub

    ' End dragging
    Private Sub Form1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If m_Dragging Then
            Capture = False
            m_Dragging = False
        End If
    End Sub


    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        MsgBox("The Update Date button estimates the Islamic date by using MuslimPhilosophy.org")
    End Sub

    ''' <summary>
    ''' Converts the typed Gregorian date through setIslamicDate; only todayInIslamic changes, and
    ''' reCalculateFirsts then recomputes the month bounds from the current todayInSecular.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Unparsable text turns the box red and leaves the date as it was, as in cDateChanged.
        Dim d As Date
        If Not Date.TryParse(txtChristDate.Text, d) Then
            txtChristDate.ForeColor = Color.Red
            Exit Sub
        End If
        setIslamicDate(d.Month(), d.Day(), d.Year())
        reCalculateFirsts()
    End Sub

End Class
