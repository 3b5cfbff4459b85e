' Stand-in for the Excel program, which can't be had here (no Excel, no COM). It holds a workbook's
' first sheet in memory, with only the members that islamicDates' Form1 calls, and shows the sheet
' in a window of its own while Visible is True. Formulas stay as the text written.

Public Enum XlLineStyle
    xlContinuous
End Enum

Public Enum XlBorderWeight
    xlThin
    xlThick
End Enum

Public Enum XlColorIndex
    xlColorIndexAutomatic
End Enum

Public Enum XlVAlign
    xlVAlignTop
End Enum

Public Enum XlHAlign
    xlHAlignLeft
End Enum

Public Class Application
    Public ReadOnly Workbooks As New Workbooks()
    Private window As SheetWindow

    Public Property Visible As Boolean
        Get
            Return window IsNot Nothing AndAlso window.Visible
        End Get
        Set(value As Boolean)
            If value And Not Visible Then
                window = New SheetWindow(Workbooks.Last.Sheets(1))
                window.Show()
            ElseIf Not value And window IsNot Nothing Then
                window.Hide()
            End If
        End Set
    End Property

    Public Sub Quit()
        If window IsNot Nothing Then window.Close()
    End Sub
End Class

Public Class Workbooks
    Friend Last As Workbook

    Public Function Add() As Workbook
        Last = New Workbook()
        Return Last
    End Function
End Class

Public Class Workbook
    Private ReadOnly first As New Worksheet()

    Public ReadOnly Property Sheets(index As Integer) As Worksheet
        Get
            ' Only sheet 1 exists in this stub; a real workbook's Sheets collection can hold more
            ' than one sheet.
            If index <> 1 Then Throw New ArgumentOutOfRangeException("index")
            Return first
        End Get
    End Property
End Class

''' <summary>
''' One cell's value and looks.
''' </summary>
Public Class Cell
    Public Value As Object
    Public Bold As Boolean
    Public FontColor As Color = Color.Black
    Public Fill As Color = Color.Empty
    Public BorderColor As Color = Color.Empty
    Public BorderWeight As XlBorderWeight
    Public NumberFormat As Object
    Public VerticalAlignment As Object
    Public HorizontalAlignment As Object

    Public Function Text() As String
        Return If(Value Is Nothing, "", Value.ToString())
    End Function
End Class

Public Class Worksheet
    Public Const MaxRow As Integer = 1048576
    Public Const MaxColumn As Integer = 16384
    Public Const DefaultRowHeight As Double = 15
    Public Const DefaultColumnWidth As Double = 8.43
    ' Keyed by (column, row), both from 1.
    Public ReadOnly Cells As New Dictionary(Of Point, Cell)
    Public ReadOnly RowHeights As New Dictionary(Of Integer, Double)
    Public ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
    Public Event Changed As EventHandler

    ''' <summary>
    ''' "A1" or "A1:D7".
    ''' </summary>
    Public Function Range(address As String) As Range
        Dim parts() As String = address.Split(":"c)
        Dim first As Point = ParseCell(parts(0))
        Dim last As Point = ParseCell(parts(parts.Length - 1))
        Return New Range(Me, first.X, first.Y, last.X, last.Y)
    End Function

    ''' <summary>
    ''' A row number, or "1:7".
    ''' </summary>
    Public Function Rows(address As Object) As Range
        Dim parts() As String = address.ToString().Split(":"c)
        Return New Range(Me, 1, CInt(parts(0)), MaxColumn, CInt(parts(parts.Length - 1)))
    End Function

    ''' <summary>
    ''' "A:G".
    ''' </summary>
    Public Function Columns(address As String) As Range
        Dim parts() As String = address.Split(":"c)
        Return New Range(Me, ColumnNumber(parts(0)), 1, ColumnNumber(parts(parts.Length - 1)), MaxRow)
    End Function

    Public Function RowHeight(row As Integer) As Double
        Return If(RowHeights.ContainsKey(row), RowHeights(row), DefaultRowHeight)
    End Function

    Public Function ColumnWidth(column As Integer) As Double
        Return If(ColumnWidths.ContainsKey(column), ColumnWidths(column), DefaultColumnWidth)
    End Function

    Public Function GetCell(column As Integer, row As Integer) As Cell
        Dim key As New Point(column, row)
        If Not Cells.ContainsKey(key) Then Cells(key) = New Cell()
        Return Cells(key)
    End Function

    Friend Sub OnChanged()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    Public Shared Function ColumnNumber(letters As String) As Integer
        Dim n As Integer = 0
        For Each ch As Char In letters.ToUpperInvariant()
            n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
        Next
        Return n
    End Function

    Public Shared Function ColumnLetters(column As Integer) As String
        Dim s As String = ""
        While column > 0
            s = ChrW(AscW("A"c) + (column - 1) Mod 26) & s
            column = (column - 1) \ 26
        End While
        Return s
    End Function

    Private Shared Function ParseCell(address As String) As Point
        Dim i As Integer = 0
        While i < address.Length AndAlso Char.IsLetter(address(i))
            i += 1
        End While
        Return New Point(ColumnNumber(address.Substring(0, i)), CInt(address.Substring(i)))
    End Function
End Class

''' <summary>
''' A block of cells from (Left, Top) to (Right, Bottom); whole rows and columns reach MaxColumn and
''' MaxRow.
''' </summary>
Public Class Range
    Public ReadOnly Sheet As Worksheet
    Public ReadOnly Left, Top, Right, Bottom As Integer

    Public Sub New(sheet As Worksheet, left As Integer, top As Integer, right As Integer, bottom As Integer)
        Me.Sheet = sheet
        Me.Left = left
        Me.Top = top
        Me.Right = right
        Me.Bottom = bottom
    End Sub

    Friend Function First() As Cell
        Return Sheet.GetCell(Left, Top)
    End Function

    Friend Sub ForEachCell(change As Action(Of Cell))
        For row As Integer = Top To Bottom
            For column As Integer = Left To Right
                change(Sheet.GetCell(column, row))
            Next
        Next
        Sheet.OnChanged()
    End Sub

    Public Property Value As Object
        Get
            ' Reads only the top-left cell even for a block of many cells, where Excel's Value
            ' gives a two-dimensional array.
            Return First().Value
        End Get
        Set(value As Object)
            ForEachCell(Sub(c) c.Value = value)
        End Set
    End Property

    Public Property NumberFormat As Object
        Get
            Return First().NumberFormat
        End Get
        Set(value As Object)
            ForEachCell(Sub(c) c.NumberFormat = value)
        End Set
    End Property

    Public Property VerticalAlignment As Object
        Get
            Return First().VerticalAlignment
        End Get
        Set(value As Object)
            ForEachCell(Sub(c) c.VerticalAlignment = value)
        End Set
    End Property

    Public Property HorizontalAlignment As Object
        Get
            Return First().HorizontalAlignment
        End Get
        Set(value As Object)
            ForEachCell(Sub(c) c.HorizontalAlignment = value)
        End Set
    End Property

    Public ReadOnly Property Font As New Font(Me)
    Public ReadOnly Property Interior As New RangePart(Me, Function(c) c.Fill, Sub(c, value) c.Fill = value)
    Public ReadOnly Property Borders As New RangePart(Me, Function(c) c.BorderColor, Sub(c, value) c.BorderColor = value)

    ''' <summary>
    ''' Each cell of the range takes the border's weight, and its colour where one is given.
    ''' </summary>
    Public Sub BorderAround(lineStyle As XlLineStyle, weight As XlBorderWeight, colorIndex As XlColorIndex, Optional color As Object = Nothing)
        ' Excel draws BorderAround only along the outer edge of the range, while this stub frames
        ' every cell in it.
        ForEachCell(Sub(c)
                 c.BorderWeight = weight
                 If color IsNot Nothing Then c.BorderColor = CType(color, Color)
                 If c.BorderColor.IsEmpty Then c.BorderColor = Drawing.Color.Black
             End Sub)
    End Sub

    Public Property ColumnWidth As Object
        Get
            Return Sheet.ColumnWidth(Left)
        End Get
        Set(value As Object)
            For column As Integer = Left To Right
                Sheet.ColumnWidths(column) = CDbl(value)
            Next
            Sheet.OnChanged()
        End Set
    End Property

    Public Property RowHeight As Object
        Get
            Return Sheet.RowHeight(Top)
        End Get
        Set(value As Object)
            For row As Integer = Top To Bottom
                Sheet.RowHeights(row) = CDbl(value)
            Next
            Sheet.OnChanged()
        End Set
    End Property

    Public ReadOnly Property EntireColumn As Range
        Get
            Return New Range(Sheet, Left, 1, Right, Worksheet.MaxRow)
        End Get
    End Property

    Public ReadOnly Property EntireRow As Range
        Get
            Return New Range(Sheet, 1, Top, Worksheet.MaxColumn, Bottom)
        End Get
    End Property

    ''' <summary>
    ''' Fits the widths of the columns to their longest line of text and the heights of the rows to
    ''' their number of lines; rows or columns with no text keep their size.
    ''' </summary>
    Public Sub AutoFit()
        Dim widths As New Dictionary(Of Integer, Integer)
        Dim lines As New Dictionary(Of Integer, Integer)
        For Each pair In Sheet.Cells
            If pair.Key.X < Left Or pair.Key.X > Right Or pair.Key.Y < Top Or pair.Key.Y > Bottom Then Continue For
            Dim text() As String = pair.Value.Text().Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
            If text.Length = 1 And text(0) = "" Then Continue For
            Dim longest As Integer = text.Max(Function(t) t.Length)
            widths(pair.Key.X) = Math.Max(If(widths.ContainsKey(pair.Key.X), widths(pair.Key.X), 0), longest)
            lines(pair.Key.Y) = Math.Max(If(lines.ContainsKey(pair.Key.Y), lines(pair.Key.Y), 0), text.Length)
        Next
        ' Widths change only when the range reaches the last row and heights only when it reaches
        ' the last column, so a block that is not whole rows or columns fits nothing; widths are
        ' the longest line's character count plus one, and heights are 15 points per line, not
        ' font measurements as in Excel.
        If Bottom = Worksheet.MaxRow Then
            For Each pair In widths
                Sheet.ColumnWidths(pair.Key) = pair.Value + 1
            Next
        End If
        If Right = Worksheet.MaxColumn Then
            For Each pair In lines
                Sheet.RowHeights(pair.Key) = pair.Value * Worksheet.DefaultRowHeight
            Next
        End If
        Sheet.OnChanged()
    End Sub

    ''' <summary>
    ''' Removes the range's rows within its columns and moves the cells below them up.
    ''' </summary>
    Public Sub Delete()
        ' Always shifts cells up, where Excel, given no Shift argument, chooses the direction from
        ' the range's shape.
        Dim count As Integer = Bottom - Top + 1
        Dim moved As New Dictionary(Of Point, Cell)
        For Each pair In Sheet.Cells
            Dim key As Point = pair.Key
            If key.X < Left Or key.X > Right Or key.Y < Top Then
                moved(key) = pair.Value
            ElseIf key.Y > Bottom Then
                moved(New Point(key.X, key.Y - count)) = pair.Value
            End If
        Next
        Sheet.Cells.Clear()
        For Each pair In moved
            Sheet.Cells(pair.Key) = pair.Value
        Next
        Sheet.OnChanged()
    End Sub
End Class

''' <summary>
''' One colour of a range's cells: the fill (Interior), the border (Borders) or the text (Font).
''' </summary>
Public Class RangePart
    Protected ReadOnly Owner As Range
    Private ReadOnly read As Func(Of Cell, Color)
    Private ReadOnly write As Action(Of Cell, Color)

    Public Sub New(owner As Range, read As Func(Of Cell, Color), write As Action(Of Cell, Color))
        Me.Owner = owner
        Me.read = read
        Me.write = write
    End Sub

    ''' <summary>
    ''' Colours are kept here as System.Drawing.Color values, while Excel's Interior, Borders and
    ''' Font colours are numbers.
    ''' </summary>
    Public Property Color As Color
        Get
            Return read(Owner.First())
        End Get
        Set(value As Color)
            Owner.ForEachCell(Sub(c) write(c, value))
        End Set
    End Property
End Class

Public Class Font
    Inherits RangePart

    Public Sub New(owner As Range)
        MyBase.New(owner, Function(c) c.FontColor, Sub(c, value) c.FontColor = value)
    End Sub

    Public Property Bold As Boolean
        Get
            Return Owner.First().Bold
        End Get
        Set(value As Boolean)
            Owner.ForEachCell(Sub(c) c.Bold = value)
        End Set
    End Property
End Class
