' Part of the stand-in for the Excel program (see Excel.vb): the window that shows a sheet as a grid
' headed by column letters and row numbers, with its values, fill colours, bold text and borders,
' drawn again whenever the sheet changes.
Friend Class SheetWindow
    Inherits Form

    Private ReadOnly sheet As Worksheet
    Private Const HeaderWidth As Integer = 40
    Private Const HeaderHeight As Integer = 20

    Public Sub New(sheet As Worksheet)
        Me.sheet = sheet
        Text = "Book1 - Excel"
        ClientSize = New Size(900, 600)
        BackColor = Color.White
        DoubleBuffered = True
        AddHandler sheet.Changed, Sub() Invalidate()
    End Sub

    Private Function ColumnPixels(column As Integer) As Integer
        Return CInt(sheet.ColumnWidth(column) * 7 + 5)
    End Function

    Private Function RowPixels(row As Integer) As Integer
        Return CInt(sheet.RowHeight(row) * 4 / 3)
    End Function

    ''' <summary>
    ''' Draws only the rows and columns that fit in the client area and has no scrolling, unlike
    ''' Excel's window; text is always Arial 9, and borders are drawn either thin or thick.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim plain As New Drawing.Font("Arial", 9)
        Dim bold As New Drawing.Font(plain, FontStyle.Bold)
        g.FillRectangle(Brushes.Gainsboro, 0, 0, ClientSize.Width, HeaderHeight)
        g.FillRectangle(Brushes.Gainsboro, 0, 0, HeaderWidth, ClientSize.Height)
        Dim y As Integer = HeaderHeight
        Dim row As Integer = 1
        While y < ClientSize.Height
            Dim h As Integer = RowPixels(row)
            g.DrawString(row.ToString(), plain, Brushes.Black, 4, y + 2)
            Dim x As Integer = HeaderWidth
            Dim column As Integer = 1
            While x < ClientSize.Width
                Dim w As Integer = ColumnPixels(column)
                If row = 1 Then g.DrawString(Worksheet.ColumnLetters(column), plain, Brushes.Black, x + w \ 2 - 4, 3)
                Dim box As New Rectangle(x, y, w, h)
                Dim cell As Cell = Nothing
                If sheet.Cells.TryGetValue(New Point(column, row), cell) Then
                    If Not cell.Fill.IsEmpty Then g.FillRectangle(New SolidBrush(cell.Fill), box)
                    g.DrawString(cell.Text(), If(cell.Bold, bold, plain), New SolidBrush(cell.FontColor), box)
                End If
                g.DrawRectangle(Pens.LightGray, box)
                If cell IsNot Nothing AndAlso Not cell.BorderColor.IsEmpty Then
                    Dim thick As Integer = If(cell.BorderWeight = XlBorderWeight.xlThick, 3, 1)
                    g.DrawRectangle(New Pen(cell.BorderColor, thick), box)
                End If
                x += w
                column += 1
            End While
            y += h
            row += 1
        End While
    End Sub
End Class
