' Stand-in for Excel (Microsoft.Office.Interop.Excel), reached through CreateObject("Excel.Application"):
' a workbook that keeps the cells' formulas and the chart settings the program sends, and writes
' them as a tab-separated text file (Book1.txt, ...) beside the program while Excel is visible;
' Workbooks.Open reads such a file back (a plain tab-separated text is one sheet).
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlChartType
        xlColumnClustered = 51
    End Enum

    Public Enum XlRowCol
        xlColumns = 2
    End Enum

    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
    End Enum

    Public Enum XlDataLabelsType
        xlDataLabelsShowValue = 2
    End Enum

    Public Enum XlChartLocation
        xlLocationAsObject = 2
    End Enum

    Public Enum Constants
        xlTop = -4160
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Private Shared bookCount As Integer
        Private isVisible As Boolean
        Friend ActiveWorkbook As Workbook
        Public ReadOnly Workbooks As New Workbooks(Me)

        ' Showing Excel writes the workbook out; while it stays visible, every later change is
        ' written once the program is idle again.
        Public Property Visible As Boolean
            Get
                Return isVisible
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Not isVisible Then AddHandler System.Windows.Forms.Application.Idle, AddressOf WriteChanges
                If Not value AndAlso isVisible Then RemoveHandler System.Windows.Forms.Application.Idle, AddressOf WriteChanges
                isVisible = value
                If value Then WriteChanges(Me, EventArgs.Empty)
            End Set
        End Property

        ' Excel closes: nothing more is written.
        Public Sub Quit()
            Visible = False
        End Sub

        Private Sub WriteChanges(ByVal sender As Object, ByVal e As EventArgs)
            For Each book As Workbook In Workbooks.Items
                If book.Changed Then book.Save()
            Next
        End Sub

        Friend Function NextBookName() As String
            bookCount += 1
            Return "Book" & bookCount
        End Function

        Friend ReadOnly Property ActiveSheet As Worksheet
            Get
                Return ActiveWorkbook.Sheets(0)
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return ActiveSheet.Cells(RowIndex, ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
            Get
                Return ActiveSheet.Range(Cell1)
            End Get
        End Property

        Public ReadOnly Property Columns() As Range
            Get
                Return ActiveSheet.Columns()
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal Index As Object) As Range
            Get
                Return ActiveSheet.Columns(Index)
            End Get
        End Property

        Public ReadOnly Property Sheets(ByVal Index As Object) As Worksheet
            Get
                ' Only a sheet name is matched here. A number such as 1 is converted to the name
                ' "1" and finds nothing, whereas Excel's Sheets(1) gives the first sheet.
                Return ActiveWorkbook.Sheets.Find(Function(s) s.Name.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Charts As Charts
            Get
                Return ActiveWorkbook.Charts
            End Get
        End Property

        Public ReadOnly Property ActiveChart As Chart
            Get
                Return ActiveWorkbook.ActiveChart
            End Get
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Friend ReadOnly Items As New List(Of Workbook)

        Friend Sub New(ByVal owner As Application)
            app = owner
        End Sub

        ' A new workbook with one sheet, Sheet1; it becomes the active one.
        Public Function Add() As Workbook
            Dim book As New Workbook(app.NextBookName())
            Items.Add(book)
            app.ActiveWorkbook = book
            Return book
        End Function

        ' Opens a sheet file as Save writes it: tab-separated rows, a "[name]" line starting each
        ' sheet (rows before any such line belong to Sheet1). It becomes the active workbook.
        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook(Path.GetFileNameWithoutExtension(Filename))
            Dim sheet As Worksheet = book.Sheets(0)
            Dim fresh As Boolean = True
            Dim row As Integer = 0
            For Each line As String In File.ReadAllLines(Filename)
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    If fresh Then book.Sheets.Clear()
                    sheet = New Worksheet(book, line.Substring(1, line.Length - 2))
                    book.Sheets.Add(sheet)
                    row = 0
                Else
                    row += 1
                    Dim values() As String = line.Split(ControlChars.Tab)
                    For column As Integer = 1 To values.Length
                        If values(column - 1) <> "" Then sheet.SetFormula(row, column, values(column - 1))
                    Next
                End If
                fresh = False
            Next
            book.Changed = False
            book.Owner = Me
            Items.Add(book)
            app.ActiveWorkbook = book
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Name As String
        Friend ReadOnly Sheets As New List(Of Worksheet)
        Public ReadOnly Charts As New Charts(Me)
        Friend ActiveChart As Chart
        Friend Changed As Boolean
        Friend Owner As Workbooks

        Friend Sub New(ByVal bookName As String)
            Name = bookName
            Sheets.Add(New Worksheet(Me, "Sheet1"))
        End Sub

        ' A sheet by its number, counted from 1, or by its name.
        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return Sheets.Find(Function(s) s.Name.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return Sheets(CInt(Index) - 1)
            End Get
        End Property

        ' Closed without writing anything.
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            ' SaveChanges is ignored, so nothing is written even when it is True. Excel, by
            ' contrast, saves the workbook in that case.
            If Owner IsNot Nothing Then Owner.Items.Remove(Me)
        End Sub

        ' Each sheet as tab-separated rows, then a line per chart, into <Name>.txt beside the program.
        Public Sub Save()
            Dim text As New StringBuilder()
            For Each sheet As Worksheet In Sheets
                text.AppendLine("[" & sheet.Name & "]")
                sheet.WriteRows(text)
            Next
            For Each chart As Chart In Charts.Items
                text.AppendLine()
                text.AppendLine(chart.Describe())
            Next
            File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name & ".txt"), text.ToString())
            Changed = False
        End Sub
    End Class

    Public Class Worksheet
        ' Excel's standard column is 8.43 characters, 48 points wide; a standard row is 15 points high.
        Private Const StandardWidth As Double = 8.43
        Private Const PointsPerCharacter As Double = 48.0 / 8.43
        Private Const RowHeight As Double = 15.0
        Friend Const LastRow As Integer = 1048576
        Friend Const LastColumn As Integer = 16384

        Friend ReadOnly Book As Workbook
        Friend ReadOnly Name As String
        Friend ReadOnly Formulas As New Dictionary(Of Point, String)
        Private ReadOnly widths As New Dictionary(Of Integer, Double)
        Private ReadOnly shapeList As New List(Of Shape)

        Friend Sub New(ByVal owner As Workbook, ByVal sheetName As String)
            Book = owner
            Name = sheetName
        End Sub

        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                ' Both indices must convert to whole numbers here. A column letter such as
                ' Cells(2, "B") fails in CInt, although Excel accepts it as column 2.
                Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
            End Get
        End Property

        ' An address such as "A3:C3", "b5:b9", "A1" or "A:D" (whole columns).
        Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
            Get
                ' Whole-row addresses such as "1:3" are not handled. With no letters, ParseCell
                ' gives column 0, so the range starts at column 0, whereas Excel returns rows 1 to
                ' 3 across every column. A sheet-qualified address such as "Sheet1!A1" is not
                ' handled either.
                Dim parts() As String = CStr(Cell1).ToUpperInvariant().Split(":"c)
                Dim first As Point = ParseCell(parts(0), 1)
                Dim last As Point = ParseCell(parts(parts.Length - 1), LastRow)
                Return New Range(Me, first.Y, first.X, last.Y, last.X)
            End Get
        End Property

        Public ReadOnly Property Columns() As Range
            Get
                Return New Range(Me, 1, 1, LastRow, LastColumn)
            End Get
        End Property

        ' From A1 to the last row and column holding anything.
        Public ReadOnly Property UsedRange As Range
            Get
                If Formulas.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, 1, 1, Formulas.Keys.Max(Function(p) p.Y), Formulas.Keys.Max(Function(p) p.X))
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal Index As Object) As Range
            Get
                Return Range(Index).EntireColumn
            End Get
        End Property

        ' The embedded object of that name, e.g. "Chart 1" after a chart is placed on this sheet.
        Public ReadOnly Property Shapes(ByVal Index As Object) As Shape
            Get
                Return shapeList.Find(Function(s) s.Name = CStr(Index))
            End Get
        End Property

        Friend Function AddShape(ByVal chart As Chart) As Shape
            Dim shape As New Shape(Me, "Chart " & (shapeList.Count + 1), chart)
            shapeList.Add(shape)
            Return shape
        End Function

        ' Column letters and row digits; a part with no digits means the given row.
        Private Shared Function ParseCell(ByVal address As String, ByVal rowIfMissing As Integer) As Point
            Dim column As Integer = 0
            Dim i As Integer = 0
            While i < address.Length AndAlso Char.IsLetter(address(i))
                column = column * 26 + (AscW(address(i)) - AscW("A"c) + 1)
                i += 1
            End While
            Dim row As Integer = If(i < address.Length, Integer.Parse(address.Substring(i), CultureInfo.InvariantCulture), rowIfMissing)
            Return New Point(column, row)
        End Function

        Friend Sub SetFormula(ByVal row As Integer, ByVal column As Integer, ByVal formula As String)
            Formulas(New Point(column, row)) = formula
            Book.Changed = True
        End Sub

        Friend Function GetFormula(ByVal row As Integer, ByVal column As Integer) As String
            Dim formula As String = Nothing
            If Formulas.TryGetValue(New Point(column, row), formula) Then Return formula
            Return ""
        End Function

        ' Widest text of the column, in characters, never below the standard width.
        Friend Sub AutoFit(ByVal column As Integer)
            Dim widest As Double = StandardWidth
            For Each cell As KeyValuePair(Of Point, String) In Formulas
                ' Width here is the length of the stored text. A cell holding "=SUM(A1:A9)" counts
                ' as 11 characters. Excel instead measures the shown result in the cell's font.
                If cell.Key.X = column Then widest = Math.Max(widest, cell.Value.Length)
            Next
            widths(column) = widest
            Book.Changed = True
        End Sub

        Friend Function UsedColumns() As IEnumerable(Of Integer)
            Return Formulas.Keys.Select(Function(p) p.X).Distinct()
        End Function

        ' Distance in points from the left edge of the sheet to the left of the column.
        Friend Function LeftOf(ByVal column As Integer) As Double
            Dim total As Double = 0
            For c As Integer = 1 To column - 1
                Dim width As Double
                If Not widths.TryGetValue(c, width) Then width = StandardWidth
                total += width * PointsPerCharacter
            Next
            Return total
        End Function

        Friend Function TopOf(ByVal row As Integer) As Double
            Return (row - 1) * RowHeight
        End Function

        Friend Sub WriteRows(ByVal text As StringBuilder)
            If Formulas.Count = 0 Then Return
            Dim lastUsedRow As Integer = Formulas.Keys.Max(Function(p) p.Y)
            Dim lastUsedColumn As Integer = Formulas.Keys.Max(Function(p) p.X)
            For r As Integer = 1 To lastUsedRow
                Dim cells As New List(Of String)
                For c As Integer = 1 To lastUsedColumn
                    cells.Add(GetFormula(r, c).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                Next
                text.AppendLine(String.Join(vbTab, cells))
            Next
        End Sub
    End Class

    ' A block of cells from (Row1, Column1) to (Row2, Column2).
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row1, column1, row2, column2 As Integer
        Private countsRows As Boolean
        ''' <summary>
        ''' Borders, Interior and NumberFormat only keep what is assigned. Nothing reaches the cells
        ''' or the written file, whereas Excel draws the borders, fills the cells and formats the
        ''' shown values.
        ''' </summary>
        Public ReadOnly Borders As New Borders
        Public ReadOnly Interior As New Interior
        Public NumberFormat As Object

        Friend Sub New(ByVal owner As Worksheet, ByVal firstRow As Integer, ByVal firstColumn As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
            sheet = owner
            row1 = firstRow : column1 = firstColumn : row2 = lastRow : column2 = lastColumn
        End Sub

        ' Setting a formula sets it in every cell of the range; reading gives the first cell's.
        Public Property Formula As Object
            Get
                Return sheet.GetFormula(row1, column1)
            End Get
            Set(ByVal value As Object)
                For r As Integer = row1 To row2
                    For c As Integer = column1 To column2
                        ' The same text goes into every cell. Assigning "=A1*2" to B1:B3 leaves
                        ' "=A1*2" in all three, whereas Excel shifts relative references per cell,
                        ' giving =A1*2, =A2*2 and =A3*2.
                        sheet.SetFormula(r, c, Convert.ToString(value, CultureInfo.CurrentCulture))
                    Next
                Next
            End Set
        End Property

        ' The first cell's content, or Nothing when it is empty.
        Public ReadOnly Property Value As Object
            Get
                ' This is the stored formula text, not a computed result, and always a String. A
                ' cell set to "=1+2" gives "=1+2" here and "5" gives the text "5", whereas Excel
                ' gives the number 3 or 5. For a range of several cells, only the first cell is
                ' read, where Excel returns a two-dimensional array.
                Dim text As String = sheet.GetFormula(row1, column1)
                If text = "" Then Return Nothing
                Return text
            End Get
        End Property

        ' The same cells, counted by rows.
        Public ReadOnly Property Rows As Range
            Get
                Dim result As New Range(sheet, row1, column1, row2, column2)
                result.countsRows = True
                Return result
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                If countsRows Then Return row2 - row1 + 1
                ' Only Rows switches to counting rows. A range from Columns is still counted cell
                ' by cell, so Columns().Count multiplies 1048576 by 16384 and overflows Integer,
                ' whereas Excel's Columns.Count gives 16384.
                Return (row2 - row1 + 1) * (column2 - column1 + 1)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(sheet, 1, column1, Worksheet.LastRow, column2)
            End Get
        End Property

        ' Widens each column of the range to its longest text.
        Public Sub AutoFit()
            For Each c As Integer In sheet.UsedColumns().ToList()
                If c >= column1 AndAlso c <= column2 Then sheet.AutoFit(c)
            Next
        End Sub

        Public ReadOnly Property Left As Double
            Get
                Return sheet.LeftOf(column1)
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Return sheet.TopOf(row1)
            End Get
        End Property

        Friend ReadOnly Property Address As String
            Get
                Return sheet.Name & "!" & ColumnName(column1) & row1 & ":" & ColumnName(column2) & row2
            End Get
        End Property

        Private Shared Function ColumnName(ByVal column As Integer) As String
            Dim name As String = ""
            While column > 0
                name = ChrW(AscW("A"c) + (column - 1) Mod 26) & name
                column = (column - 1) \ 26
            End While
            Return name
        End Function
    End Class

    Public Class Borders
        Public Value As Object
    End Class

    Public Class Interior
        Public ColorIndex As Object
    End Class

    Public Class Charts
        Private ReadOnly book As Workbook
        Friend ReadOnly Items As New List(Of Chart)

        Friend Sub New(ByVal owner As Workbook)
            book = owner
        End Sub

        ' A new chart, which becomes the active chart.
        Public Function Add() As Chart
            Dim chart As New Chart(book, "Chart" & (Items.Count + 1))
            Items.Add(chart)
            book.ActiveChart = chart
            book.Changed = True
            Return chart
        End Function
    End Class

    Public Class Chart
        Private ReadOnly book As Workbook
        Private ReadOnly name As String
        Private chartTypeValue As XlChartType
        Private source As Range
        Private plotBy As Object
        Private hasLegendValue As Boolean
        Private dataLabels As Object
        Private placedOn As Shape
        Private ReadOnly axisList As New Dictionary(Of Integer, Axis)
        Public ReadOnly Legend As New Legend

        Friend Sub New(ByVal owner As Workbook, ByVal chartName As String)
            book = owner
            name = chartName
        End Sub

        Public Property ChartType As XlChartType
            Get
                Return chartTypeValue
            End Get
            Set(ByVal value As XlChartType)
                chartTypeValue = value
                book.Changed = True
            End Set
        End Property

        Public Property HasLegend As Boolean
            Get
                Return hasLegendValue
            End Get
            Set(ByVal value As Boolean)
                hasLegendValue = value
                book.Changed = True
            End Set
        End Property

        Public Sub SetSourceData(ByVal Source As Range, Optional ByVal PlotBy As Object = Nothing)
            Me.source = Source
            Me.plotBy = PlotBy
            book.Changed = True
        End Sub

        Public Function Axes(ByVal Type As Object) As Axis
            If Not axisList.ContainsKey(CInt(Type)) Then axisList(CInt(Type)) = New Axis
            book.Changed = True
            Return axisList(CInt(Type))
        End Function

        Public Sub ApplyDataLabels(ByVal Type As Object)
            dataLabels = Type
            book.Changed = True
        End Sub

        ' Embeds the chart in the named sheet as a shape "Chart n".
        Public Function Location(ByVal Where As XlChartLocation, ByVal Name As Object) As Chart
            ' Where is ignored, so the chart is always embedded as a shape. In Excel,
            ' xlLocationAsNewSheet would instead move it to a new chart sheet.
            Dim sheet As Worksheet = book.Sheets.Find(Function(s) s.Name.Equals(CStr(Name), StringComparison.OrdinalIgnoreCase))
            placedOn = sheet.AddShape(Me)
            book.Changed = True
            Return Me
        End Function

        Friend Function Describe() As String
            Dim text As String = If(placedOn Is Nothing, name, placedOn.Name & " on " & placedOn.Sheet.Name & " at " & placedOn.Left.ToString("0.##", CultureInfo.InvariantCulture) & "," & placedOn.Top.ToString("0.##", CultureInfo.InvariantCulture)) &
                ": " & chartTypeValue.ToString()
            If source IsNot Nothing Then text &= ", data " & source.Address
            If plotBy IsNot Nothing Then text &= " by " & Named(GetType(XlRowCol), plotBy)
            If hasLegendValue Then text &= ", legend " & If(Legend.Position Is Nothing, "", Named(GetType(Constants), Legend.Position))
            If dataLabels IsNot Nothing Then text &= ", data labels " & Named(GetType(XlDataLabelsType), dataLabels)
            For Each axis As KeyValuePair(Of Integer, Axis) In axisList
                If axis.Value.HasMajorGridlines Then text &= ", gridlines " & Named(GetType(XlAxisType), axis.Key)
            Next
            Return text
        End Function

        ' The Excel constant's name for a value the program sent, or the value itself.
        Private Shared Function Named(ByVal enumType As Type, ByVal value As Object) As String
            Return If([Enum].GetName(enumType, CInt(value)), CStr(value))
        End Function
    End Class

    Public Class Axis
        Public HasMajorGridlines As Boolean
    End Class

    Public Class Legend
        Public Position As Object
    End Class

    Public Class Shape
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Name As String
        Friend ReadOnly Chart As Chart
        Private leftValue, topValue As Double

        Friend Sub New(ByVal owner As Worksheet, ByVal shapeName As String, ByVal embedded As Chart)
            Sheet = owner
            Name = shapeName
            Chart = embedded
        End Sub

        Public Property Left As Double
            Get
                Return leftValue
            End Get
            Set(ByVal value As Double)
                leftValue = value
                Sheet.Book.Changed = True
            End Set
        End Property

        Public Property Top As Double
            Get
                Return topValue
            End Get
            Set(ByVal value As Double)
                topValue = value
                Sheet.Book.Changed = True
            End Set
        End Property
    End Class

End Namespace
