' Shows and adds Islamic calendar events kept one per line as month|day|year|text|type in a text
' file. loadFile passes each line through formatLine into the rich text box. addEvent takes the
' file path from Form1, writes the file back with one new line built from the form's controls,
' then has Form1 reload its dates.
Imports System.IO

Public Class Form3

    Public dataFileName As String = "Data/data.txt"
    Public islamicEventsFileName As String = "Data/islamic-events.txt"
    Public islamicEventsFileName_default As String = "Data/islamic-events (default).txt"


    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        Me.Visible = False
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        addEvent()
    End Sub

    Sub loadFile(ByVal fileWPath As String)
        Dim dataFile As New StreamReader(fileWPath)
        ' Not is bitwise on Peek's Integer, so it is zero (False) only when Peek returns -1 at end
        ' of stream.
        While Not dataFile.Peek()
            RichTextBox1.AppendText(formatLine(dataFile.ReadLine))
        End While

        dataFile.Close()
    End Sub

    Function formatLine(ByVal line As String) As String
        Dim newline As String
        Try
            Dim savedValues As String() = line.Split("|")
            ' Fields 0 to 2 are month, day and year as written by addEvent; field 4 is the 0 or 1
            ' type.
            Dim myislamicDate As New islamicDate(savedValues(0), savedValues(1), savedValues(2))
            Dim typeOfDay As String = ""
            If savedValues(4) = 0 Then
                typeOfDay = "Sad Event"
            Else
                typeOfDay = "Happy Event"
            End If
            ' For example "9|27|1445|Night|1" gives the date text, a tab, "Night", a tab and
            ' "Happy Event".
            newline = myislamicDate.getDate(True) + vbTab + savedValues(3) + vbTab + typeOfDay
            Return newline & vbCr
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Sub setIslamicmonths()

        'comboboxes
        comboiMonth.Items.Clear()
        ' The placeholder takes index 0, so Muharram is 1 and Dul'l Hijjah 12, matching the
        ' SelectedIndex saved by addEvent.
        comboiMonth.Items.Add("<Choose a Month>")
        comboiMonth.Items.Add("Muharram")
        comboiMonth.Items.Add("Safar")
        comboiMonth.Items.Add("Rabi' al-Awwal")
        comboiMonth.Items.Add("Rabi' al-Thaani")
        comboiMonth.Items.Add("Jamadi al-Awwal")
        comboiMonth.Items.Add("Jamadi al-Thaani")
        comboiMonth.Items.Add("Rajab")
        comboiMonth.Items.Add("Shabaan")
        comboiMonth.Items.Add("Ramadan")
        comboiMonth.Items.Add("Shawwal")
        comboiMonth.Items.Add("Dul'l Qa'dah")
        comboiMonth.Items.Add("Dul'l Hijjah")
    End Sub

    Sub addEvent()
        Dim savedText As String
        Dim builData As String = ""
        'get events file path from form 1
        islamicEventsFileName = Form1.islamicEventsFileName

        Dim dataFile As New StreamReader(islamicEventsFileName)
        savedText = dataFile.ReadToEnd()
        dataFile.Close()

        ' The reader must close first because this writer truncates the file; writing the old text
        ' back makes the new line an append.
        Dim dataFileWriter As New StreamWriter(islamicEventsFileName)
        dataFileWriter.Write(savedText)


        builData += comboiMonth.SelectedIndex.ToString() + "|"
        builData += numiDate.Value.ToString() + "|"
        builData += numiYear.Value.ToString() + "|"
        ' A "|" in the text would split it into extra fields, so it is written as "/".
        builData += TextBox1.Text.Replace("|", "/") + "|"
        If radioBad.Checked Then
            builData += "0"
        End If

        If radioGood.Checked Then
            builData += "1"
        End If


        dataFileWriter.WriteLine(builData)
        dataFileWriter.Close()
        'update everything
        Form1.loadAllImportantDates()
    End Sub

End Class
