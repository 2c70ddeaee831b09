' Shows the timeclock table in a grid, and the grid can be printed as a paged landscape report or
' copied into a new Excel workbook. On load, every timeclock row is read into a DataTable, which
' is bound to the grid through BindingSource1. Printing runs in this order: Button1_Click sizes
' the column arrays, PrintDocument1.Print raises BeginPrint once and then PrintPage once per page
' while HasMorePages is True, and DrawFooter stamps each page. The print handlers share form
' fields: the row cursor nRowPos, the page counter, the NewPage flag and the column geometry
' arrays. The Excel export also uses nRowPos as its row counter and resets it before use.
Imports System.Data.SQLite
Imports System.Data
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Partial Friend Class Form18
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the next grid row to output. Printing and the Excel export both reset it before
    ''' they use it.
    ''' </summary>
    Dim nRowPos As Short 'current row being printed
    Dim NewPage As Boolean 'we have a new page
    ''' <summary>
    ''' Number of the page being printed. It starts at 1 in BeginPrint and goes up by one at each
    ''' page break.
    ''' </summary>
    Dim nPageNo As Short 'number of pages required
    ''' <summary>
    ''' Page total shown in the footer. It is computed on page 1 and reused on later pages.
    ''' </summary>
    Dim ToPage As String 'Number of pages to print
    ''' <summary>
    ''' The three arrays are indexed by visible-column position, not by grid column index. They are
    ''' filled on page 1 of a print run and reused for every later page.
    ''' </summary>
    Dim oColumnLefts() As Integer 'store the column left positions
    Dim oColumnWidths() As Integer 'store the column widths
    Dim oColumnTypes() As Object 'store the columns types, used to avoid casting data errors
    Private oStringFormat As StringFormat 'holds the string format details - line trimming etc
    'Here we declare the string formatting object for comboboxcolumn alignment
    Private oStringFormatComboBox As StringFormat
    'Here we declare a button - this is used to mimick the drawing of a button cell
    Private oButton As Button
    'Again used to mimick the drawing of a checkbox cell
    Private oCheckbox As CheckBox
    'Again used to mimick the drawing of a combobox cell
    Private oComboBox As ComboBox

    'Define a variable to hold the total width of all the columns
    Dim nTotalWidth As Short


    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        'Return to main menu

        Button18.Top = Button18.Top + 1
        ' Moves the button down one pixel and back around a short Pause, so the click looks like a
        ' key press. The other buttons do the same.
        Call Pause(0.04)
        Button18.Top = Button18.Top - 1
        Form1.Show()
        Form1.Activate()
        Me.Close()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        'Edit selected entry

        Dim f As Form26

        Button17.Top = Button17.Top + 1
        Call Pause(0.04)
        Button17.Top = Button17.Top - 1
        ' Uses the default instance of Form26, so that form is shown before this one closes.
        f = Form26
        f.Show()
        f.Activate()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the whole timeclock table into memory and binds it to the grid. The grid therefore
    ''' shows a snapshot and is not refreshed from the database afterwards.
    ''' </summary>
    Private Sub Form18_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim myConnection As SQLiteConnection
        Dim DBCommand As SQLiteCommand
        Dim DBDataReader As SQLiteDataReader
        Dim oTable As DataTable

        Call CenterForm(Me)
        SQLConnectionString = "Data Source=" & dbpath & ";" & "Password=" & "YOUR_DB_PASSWORD"
        ' Sorts rows by date and then by in1, and the grid shows them in that order.
        SqlCommandString = "select * from timeclock order by [Date],in1"
        myConnection = New SQLiteConnection(SQLConnectionString)

        DBCommand = New SQLiteCommand(SqlCommandString, myConnection)
        myConnection.Open()
        DBDataReader = DBCommand.ExecuteReader
        oTable = New DataTable(TableString)
        oTable.Load(DBDataReader)

        BindingSource1.DataSource = oTable
        DataGridView1.DataSource = BindingSource1
        ' The reader is closed before its connection, because the DataTable already holds every
        ' row.
        DBDataReader.Close()
        myConnection.Close()
        ' Clears the default selection so no row appears selected when the form opens.
        DataGridView1.ClearSelection()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Call Pause(0.04)
        Button1.Top = Button1.Top - 1
        ReportsPrintSet()
        PrintDocument1.PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName

        'Set the font of the report to equal the font of the source grid
        Dim f As System.Drawing.Font
        f = SharePrinter.Printer.Font
        ' Copies the grid font's name and size onto the shared printer font.
        SharePrinter.Printer.Font = VB6.FontChangeName(SharePrinter.Printer.Font, DataGridView1.Font.Name)
        SharePrinter.Printer.Font = VB6.FontChangeSize(SharePrinter.Printer.Font, DataGridView1.Font.SizeInPoints)
        f = Nothing

        'Set the orientation of the page to Landscape mode
        PrintDocument1.DefaultPageSettings.Landscape = True

        Dim oColumn As DataGridViewColumn
        Dim iTotalColumns As Integer
        iTotalColumns = 0
        ' Counts the visible columns, because the print handlers store geometry only for visible
        ' columns.
        For Each oColumn In DataGridView1.Columns
            If oColumn.Visible = True Then iTotalColumns = iTotalColumns + 1
        Next
        ' ReDim n gives n+1 elements, one more than the visible-column count. The arrays must
        ' exist before Print, since PrintPage writes into them on page 1.
        ReDim oColumnLefts(iTotalColumns)
        ReDim oColumnWidths(iTotalColumns)
        ReDim oColumnTypes(iTotalColumns)

        ' Raises BeginPrint first, then PrintPage again for each page while HasMorePages is True.
        PrintDocument1.Print()
        SharePrinter.Printer.EndDoc()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Exports the visible grid columns to a new, visible Excel workbook through late-bound COM
    ''' calls. Row 1 holds the date, row 3 holds the headers, and data starts at row 4.
    ''' </summary>
    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs) Handles Button20.Click
        Dim DateString As String
        Dim GridObject As Object
        Dim GridRowColValue As String

        Dim J As Integer
        Dim oColumn As DataGridViewColumn
        Dim oRow As DataGridViewRow
        Dim oCell As DataGridViewCell
        'Create the report
        Button20.Top = Button20.Top + 1
        Call Pause(0.04)
        Button20.Top = Button20.Top - 1
        ' Reuses the shared row cursor, so it must start from zero here.
        nRowPos = 0
        'Get the date
        DateString = Today
        GridObject = CreateObject("Excel.application")
        GridObject.Visible = True
        GridObject.Workbooks.Add()
        GridObject.Cells(1, 1).Formula = "Date and time: "
        GridObject.cells(1, 1).Borders.Value = Excel.XlLineStyle.xlContinuous
        GridObject.Cells(1, 2).Formula = DateString
        GridObject.Cells(1, 2).Borders.Value = Excel.XlLineStyle.xlContinuous
        ' J is the Excel column number (starting at 1). It only advances for visible columns, so
        ' hidden columns leave no gaps.
        J = 1
        For Each oColumn In DataGridView1.Columns
            If oColumn.Visible = True Then
                ' The "@" format makes Excel store each header as text instead of interpreting it.
                GridObject.Cells(3, J).NumberFormat = "@"
                GridObject.Cells(3, J).Formula = oColumn.HeaderText
                GridObject.Cells(3, J).Borders.Value = Excel.XlLineStyle.xlContinuous
                GridObject.Cells(3, J).Interior.ColorIndex = 15
                J = J + 1
            End If
        Next
        ' Goes through every grid row, including the new-row line when the grid shows one. The
        ' print loop stops one row earlier.
        While nRowPos < DataGridView1.Rows.Count
            oRow = DataGridView1.Rows(nRowPos)
            J = 1
            For Each oCell In oRow.Cells
                If oCell.Visible = True Then
                    If Not oCell.Value Is Nothing Then
                        GridRowColValue = oCell.Value.ToString
                    Else
                        GridRowColValue = ""
                    End If
                    ' Grid row 0 goes to sheet row 4, right below the header row.
                    GridObject.Cells(nRowPos + 4, J).Formula = GridRowColValue
                    GridObject.Cells(nRowPos + 4, J).Borders.Value = Excel.XlLineStyle.xlContinuous
                    J = J + 1
                End If
            Next

            nRowPos = nRowPos + 1
        End While
        ' Widens each sheet column to fit its content once all the cells are filled.
        GridObject.Columns.EntireColumn.AutoFit()
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Dim oColumn As DataGridViewColumn
        'Setup our string format, this includes the alignment and line alignment plus the trimming options
        oStringFormat = New StringFormat
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter
        'Now setup our combobox string format
        oStringFormatComboBox = New StringFormat
        oStringFormatComboBox.LineAlignment = StringAlignment.Center
        oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap
        oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter
        'Setup our button, checkbox and combobox
        oButton = New Button
        oCheckbox = New CheckBox
        oComboBox = New ComboBox
        ' The sum of visible column widths in grid pixels. PrintPage uses it to scale the columns
        ' to the page width.
        nTotalWidth = 0
        For Each oColumn In DataGridView1.Columns
            If oColumn.Visible = True Then _
                        nTotalWidth = nTotalWidth + oColumn.Width
        Next
        nPageNo = 1
        NewPage = True
        nRowPos = 0
    End Sub


    ''' <summary>
    ''' Draws one page. On page 1 it first lays out the columns. It then prints rows from nRowPos
    ''' until the next row will not fit, and sets HasMorePages when rows remain.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono prints text in points whatever the page unit; points scaled to 1/100 inch keep text and lines together.
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.ScaleTransform(0.72F, 0.72F)

        Dim oColumn As DataGridViewColumn
        Dim oRow As DataGridViewRow
        Dim oCell As DataGridViewCell
        Dim nTop As Short = e.MarginBounds.Top
        Dim nLeft As Short = e.MarginBounds.Left
        Dim i As Short
        Dim nWidth As Short
        Dim sValue As String
        Dim bm As Bitmap
        Dim bm_Flag As Bitmap
        Dim gr_Flag As Graphics
        Dim bm_ComboBox As Bitmap
        Dim r As Rectangle
        Dim s As Size
        ' Static keeps the row height from page 1 for the later pages, where the layout block does
        ' not run again.
        Static h As Short


        'Calculating the page margins
        If nPageNo = 1 Then
            ' i starts at 0 and counts only visible columns. This matches the indexing used by the
            ' drawing loops.
            For Each oColumn In DataGridView1.Columns
                If oColumn.Visible = True Then
                    ' The formula reduces to column width × margin width ÷ total width. For
                    ' example, widths 100, 200 and 100 (total 400) on a 1000-wide margin give 250,
                    ' 500 and 250.
                    nWidth = CShort(Math.Floor(oColumn.Width / nTotalWidth * nTotalWidth * (e.MarginBounds.Width / nTotalWidth)))
                    ' Each visible column overwrites h, so the row height comes from the last
                    ' visible column's wrapped header height plus 11.
                    h = CShort(e.Graphics.MeasureString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, nWidth).Height) + 11
                    oColumnLefts(i) = nLeft
                    oColumnWidths(i) = nWidth
                    oColumnTypes(i) = oColumn.GetType
                    nLeft += nWidth
                    i += 1
                End If
            Next
        End If
        ' Rows.Count - 1 leaves out the grid's final row, which matches the count DrawFooter uses.
        Do While nRowPos < DataGridView1.Rows.Count - 1
            oRow = DataGridView1.Rows(nRowPos)

            ' Breaks the page unless both the current row and one more row height fit above the
            ' bottom margin. For example, with Top 100, Height 650 and h 25, it breaks once nTop
            ' passes 650.
            If nTop + 2 * h > e.MarginBounds.Height + e.MarginBounds.Top Then
                DrawFooter(e, nRowPos)
                NewPage = True
                nPageNo = nPageNo + 1
                e.HasMorePages = True
                ' nRowPos is not advanced, so the row that did not fit becomes the first row on
                ' the next page.
                Exit Sub
            Else
                ' On a new page the header row is drawn at the top margin before any data row.
                If NewPage Then
                    nTop = e.MarginBounds.Top
                    i = 0

                    For Each oColumn In DataGridView1.Columns
                        If oColumn.Visible = True Then
                            'reset our margin
                            oStringFormat.Alignment = StringAlignment.Near
                            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(i), nTop, oColumnWidths(i), h))
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(i), nTop, oColumnWidths(i), h))
                            e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, New SolidBrush(DataGridView1.DefaultCellStyle.ForeColor), New RectangleF(oColumnLefts(i), nTop, oColumnWidths(i), h), oStringFormat)
                            i += 1
                        End If

                    Next
                    NewPage = False
                End If

                nTop += h

                i = 0

                For Each oCell In oRow.Cells
                    If oCell.Visible = True Then
                        ' Only DBNull becomes an empty string here. Other values are printed
                        ' through ToString.
                        If Not oCell.Value Is System.DBNull.Value Then
                            sValue = oCell.Value.ToString
                        Else
                            sValue = ""
                        End If
                        ' The column type recorded on page 1 decides how the cell is drawn. Cells
                        ' whose column type is not listed get only a border.
                        If oColumnTypes(i) Is GetType(DataGridViewTextBoxColumn) OrElse oColumnTypes(i) Is GetType(DataGridViewLinkColumn) Then
                            Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                e.Graphics.DrawString(sValue, oCell.InheritedStyle.Font, oBrush, New RectangleF(oColumnLefts(i), nTop, oColumnWidths(i), h), oStringFormat)
                            End Using
                        ElseIf oColumnTypes(i) Is GetType(DataGridViewButtonColumn) Then
                            oButton.Text = oCell.Value.ToString
                            oButton.Size = New Size(oColumnWidths(i), h)
                            bm = New Bitmap(oButton.Width, oButton.Height)
                            oButton.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))
                            e.Graphics.DrawImage(bm, New Point(oColumnLefts(i), nTop))
                        ElseIf oColumnTypes(i) Is GetType(DataGridViewCheckBoxColumn) Then
                            oCheckbox.Size = New Size(14, 14)
                            oCheckbox.Checked = CType(oCell.Value, Boolean)
                            bm_Flag = New Bitmap(oColumnWidths(i), h)
                            gr_Flag = Graphics.FromImage(bm_Flag)
                            gr_Flag.FillRectangle(Brushes.White, New Rectangle(0, 0, bm_Flag.Width, bm_Flag.Height))
                            ' Centres the 14×14 checkbox in a white, cell-sized bitmap. For an
                            ' 80×25 cell, the offsets are 33 and 5.5, and CType rounds 5.5 to the
                            ' even value 6.
                            oCheckbox.DrawToBitmap(bm_Flag, New Rectangle(CType(((bm_Flag.Width - oCheckbox.Width) / 2), Integer), CType(((bm_Flag.Height - oCheckbox.Height) / 2), Integer), oCheckbox.Width, oCheckbox.Height))
                            e.Graphics.DrawImage(bm_Flag, New Point(oColumnLefts(i), nTop))
                        ElseIf oColumnTypes(i) Is GetType(DataGridViewComboBoxColumn) Then
                            oComboBox.Size = New Size(oColumnWidths(i), h)
                            bm_ComboBox = New Bitmap(oComboBox.Width, oComboBox.Height)
                            oComboBox.DrawToBitmap(bm_ComboBox, New Rectangle(0, 0, bm_ComboBox.Width, bm_ComboBox.Height))
                            e.Graphics.DrawImage(bm_ComboBox, New Point(oColumnLefts(i), nTop))
                            ' Draws the value over the rendered combobox, inset by 1 and with the
                            ' rightmost 16 units of the box left free of text.
                            e.Graphics.DrawString(oCell.Value.ToString, oCell.InheritedStyle.Font, New SolidBrush(oCell.InheritedStyle.ForeColor), New RectangleF(oColumnLefts(i) + 1, nTop, oColumnWidths(i) - 16, h), oStringFormatComboBox)
                        ElseIf oColumnTypes(i) Is GetType(DataGridViewImageColumn) Then
                            ' Draws the image at its own size, centred in the cell rectangle.
                            r = New Rectangle(oColumnLefts(i), nTop, oColumnWidths(i), h)
                            s = CType(oCell.Value, Drawing.Image).Size
                            e.Graphics.DrawImage(oCell.Value, oColumnLefts(i) + CType(((r.Width - s.Width) / 2), Integer), (nTop + CType(((r.Height - s.Height) / 2), Integer)), CType(oCell.Value, Drawing.Image).Width, CType(oCell.Value, Drawing.Image).Height)
                        End If
                        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(i), nTop, oColumnWidths(i), h))
                        i += 1
                    End If

                Next
            End If
            ' Only advanced after a row has been drawn. This cursor is what lets the next
            ' PrintPage call continue from the right place.
            nRowPos = nRowPos + 1
        Loop

        ' This point is reached only when all rows are done, so the last page gets its footer and
        ' ends the job.
        DrawFooter(e, nRowPos)

        e.HasMorePages = False
        Exit Sub

    End Sub

    ''' <summary>
    ''' RowsPerPage receives nRowPos. At the first page break that equals the number of rows printed
    ''' on page 1, and that count is used to estimate the page total.
    ''' </summary>
    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Integer)
        'get the page footer details

        Dim sPageNo As String

        If nPageNo = 1 Then
            ' The page total is worked out once, on page 1, and reused afterwards, without the new-row line. For example, 95
            ' grid rows at 40 per page gives Ceiling(2.375) = 3.
            ToPage = Ceiling((DataGridView1.Rows.Count - 1) / RowsPerPage).ToString
        End If

        ' Builds text such as "2 of 3" from the current page counter and the cached total.
        sPageNo = nPageNo.ToString & " of " & ToPage

        'write out the current date
        e.Graphics.DrawString(Now.ToLongDateString & " " & Now.ToShortTimeString, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 7)
        ' The date goes 7 units below the bottom margin. The page number is centred under it, 31
        ' units below the margin.
        e.Graphics.DrawString(sPageNo, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(sPageNo, DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)

    End Sub

End Class
