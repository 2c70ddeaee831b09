' Lists rows of the SQLite CCTransactionLog table between two picked dates in a grid, and can
' export that grid to an Excel sheet or print it as paged landscape output. Changing either date
' box calls RefreshGrid, which queries the table and rebinds the grid. Which query runs depends on
' whether Button9 is visible and on the CCProcessing value. Printing is split across three steps:
' Button17_Click sizes the column arrays, BeginPrint resets page state, and PrintPage fills the
' arrays on page one and then draws rows until each page fills. A clicked row is kept as a
' one-based index so Button9 can hand that row's values to the matching processor form.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Office.Interop

Public Class CCProcessingLog

    ''' <summary>
    ''' Layout for header and plain text cells: left-aligned, vertically centred, with an ellipsis
    ''' on overflow; rebuilt in BeginPrint for every print job.
    ''' </summary>
    Dim oStringFormat As StringFormat
    ''' <summary>
    ''' Same idea for combo box cells, but NoWrap keeps the value on one line beside the box image.
    ''' </summary>
    Dim oStringFormatComboBox As StringFormat

    ''' <summary>
    ''' Off-screen controls created in BeginPrint and never shown; PrintPage resizes them per cell
    ''' and renders them into bitmaps to draw button, check box and combo box cells.
    ''' </summary>
    Dim oButton As Button
    Dim oCheckbox As CheckBox
    Dim oComboBox As ComboBox

    ''' <summary>
    ''' Sum of the on-screen widths of visible columns, the denominator PrintPage uses to scale each
    ''' column to the printable width.
    ''' </summary>
    Dim nTotalWidth As Int16
    ''' <summary>
    ''' Index of the next grid row to print or export; it persists across PrintPage calls so each
    ''' page resumes where the last one stopped, and the Excel export reuses it too.
    ''' </summary>
    Dim nRowPos As Int16
    ''' <summary>
    ''' Set when a page starts so the header row is drawn before that page's first data row.
    ''' </summary>
    Dim NewPage As Boolean
    Dim nPageNo As Int16
    ''' <summary>
    ''' Total page count as text, worked out by DrawFooter on page one and reused on later pages.
    ''' </summary>
    Dim ToPage As String
    ''' <summary>
    ''' Filled once on page one and reused on every later page, indexed by visible-column ordinal,
    ''' so hidden columns take no slot.
    ''' </summary>
    Dim oColumnLefts() As Integer
    Dim oColumnWidths() As Integer
    Dim oColumnTypes() As Object
    ''' <summary>
    ''' dt1 is the start date and dt2 the day after the end date, both set by RefreshGrid.
    ''' </summary>
    Dim dt2 As Date
    Dim dt1 As Date
    ''' <summary>
    ''' One-based number of the clicked row, with 0 meaning no row is picked.
    ''' </summary>
    Dim index As Integer

    Private Sub CCProcessingLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Writing today into each date box raises its TextChanged handler, so RefreshGrid runs
        ' from here; the query only goes ahead once both boxes hold dates.
        MonthView1.Visible = False
        MonthView2.Visible = False
        Text6.Text = CStr(Today)
        Text1.Text = CStr(Today)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Nudges the button down one pixel and back around the Pause call, so the click shows
        ' visually; the other buttons do the same.
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        ' Closes this form and brings Form1 back to the front.
        Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1
        ' nRowPos is the same field PrintPage uses, so it is reset before the export walks the
        ' rows.
        nRowPos = 0
        Dim sDate As String = CStr(Today)
        ' XL is untyped, so every Excel call below is late-bound through COM and only checked when
        ' it runs.
        Dim XL
        XL = CreateObject("Excel.application")
        XL.Visible = True 'True to show each step in Excel, False to make Excel invisible
        XL.Workbooks.Add()

        ' Row 1 holds the label and today's date, row 2 stays blank, row 3 holds headers and data
        ' start at row 4.
        XL.Cells(1, 1).Formula = "Date and time: "
        XL.cells(1, 1).Borders.Value = Excel.XlLineStyle.xlContinuous
        XL.Cells(1, 2).Formula = sDate
        XL.Cells(1, 2).Borders.Value = Excel.XlLineStyle.xlContinuous
        ' iCol counts only visible columns, so a hidden column leaves no gap and the headers line
        ' up with the data cells written below.
        Dim iCol As Integer = 1
        For Each oCol As DataGridViewColumn In Me.DataGridView1.Columns
            If oCol.Visible Then
                XL.Cells(3, iCol).NumberFormat = "@" ' this to format excel cell as text
                XL.Cells(3, iCol).Formula = oCol.HeaderText
                XL.Cells(3, iCol).Borders.Value = Excel.XlLineStyle.xlContinuous
                XL.Cells(3, iCol).Interior.ColorIndex = 15
                iCol += 1
            End If
        Next
        ' Grid row nRowPos goes to sheet row nRowPos + 4, so grid row 0 lands on row 4 just under
        ' the headers; iCol restarts at 1 for each row.
        While nRowPos < Me.DataGridView1.Rows.Count
            Dim oRow As DataGridViewRow = Me.DataGridView1.Rows(nRowPos)
            iCol = 1
            For Each oCell As DataGridViewCell In oRow.Cells
                If oCell.Visible Then
                    Dim sVal As String = oCell.Value.ToString()
                    ' Values are written as formulas from their string form, so Excel parses them
                    ' as it would typed input; only the header row was set to text format.
                    XL.Cells(nRowPos + 4, iCol).Formula = sVal
                    XL.Cells(nRowPos + 4, iCol).Borders.Value = Excel.XlLineStyle.xlContinuous
                    iCol += 1
                End If
            Next
            nRowPos += 1
        End While
        ' Autofit runs once, after every cell is filled, so widths match the longest value in each
        ' column.
        XL.Columns.EntireColumn.AutoFit()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        ' ReportsPrintSet runs first, then PrintDocument1 is pointed at the device
        ' SharePrinter.Printer names, and that printer's font takes the grid's font name and size.
        ReportsPrintSet()
        PrintDocument1.PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName
        Dim OldFont As Font = SharePrinter.Printer.Font
        SharePrinter.Printer.Font = FontChangeName(SharePrinter.Printer.Font, Me.DataGridView1.Font.Name)
        SharePrinter.Printer.Font = FontChangeSize(SharePrinter.Printer.Font, Me.DataGridView1.Font.SizeInPoints)
        OldFont = Nothing

        Me.PrintDocument1.DefaultPageSettings.Landscape = True

        ' Only visible columns are counted, matching the columns PrintPage lays out.
        Dim iTotalColumns As Integer = 0
        For Each oCol As DataGridViewColumn In Me.DataGridView1.Columns
            If oCol.Visible Then
                iTotalColumns += 1
            End If
        Next

        ' ReDim takes an upper bound, so each array gets iTotalColumns + 1 slots, enough for the
        ' ordinals 0 to iTotalColumns - 1 that PrintPage writes; they must exist before Print,
        ' since page one fills them.
        ReDim oColumnLefts(iTotalColumns)
        ReDim oColumnWidths(iTotalColumns)
        ReDim oColumnTypes(iTotalColumns)

        ' Print raises BeginPrint once and then PrintPage repeatedly while HasMorePages is True,
        ' all before it returns.
        Me.PrintDocument1.Print()
        SharePrinter.Printer.EndDoc()
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Runs once per job before the first PrintPage; everything set here is state PrintPage
        ' expects to start fresh.
        oStringFormat = New StringFormat()
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter
        ' Mono's printing clips text drawn into a rectangle away entirely; the cells are not clipped.
        oStringFormat.FormatFlags = StringFormatFlags.NoClip
        oStringFormatComboBox = New StringFormat()
        oStringFormatComboBox.LineAlignment = StringAlignment.Center
        oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap
        oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter

        oButton = New Button()
        oCheckbox = New CheckBox()
        oComboBox = New ComboBox()

        ' Summed anew per job, so columns resized or hidden since the last print are scaled
        ' correctly.
        nTotalWidth = 0
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            If oColumn.Visible Then
                nTotalWidth += oColumn.Width
            End If
        Next

        ' Page one triggers the column layout in PrintPage and the page-count figure in
        ' DrawFooter, and NewPage makes it draw a header first.
        nPageNo = 1
        NewPage = True
        nRowPos = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' nTop tracks the top of the last row drawn on this page, starting at the header row; each
        ' data row goes one cellHeight lower.
        Dim nTop As Int16 = e.MarginBounds.Top
        Dim oColumnLeft As Int16 = e.MarginBounds.Left
        Dim oColumnNo As Int16 = 0
        Dim oColumn As DataGridViewColumn
        Dim oRow As DataGridViewRow
        Dim oCellBounds As Rectangle
        ' Counts rows drawn in this call only, so on page one it is the rows-per-page figure
        ' DrawFooter needs.
        Dim cellCount As Int16
        Dim cellWidth As Int16
        ' Static keeps cellHeight between pages, since it is only measured on page one.
        Static cellHeight As Int16
        ' Text is drawn in the grid's font: a column's InheritedStyle.Font is Nothing under Mono.
        If nPageNo = 1 Then
            ' Page one only: scales each visible column to the printable width and records its
            ' left edge, width and column type for all pages.
            For Each oColumn In DataGridView1.Columns
                If oColumn.Visible Then
                    ' A column 100 wide out of a total of 800, on a margin 1000 wide, gets 100 *
                    ' 1000 / 800 = 125; the left edges add up these scaled widths.
                    cellWidth = oColumn.Width * e.MarginBounds.Width / nTotalWidth
                    ' cellHeight is overwritten per column, so the value kept is the last visible
                    ' header's height, wrapped to its column width, plus 11 of padding; every row
                    ' uses it.
                    cellHeight = e.Graphics.MeasureString(oColumn.HeaderText, DataGridView1.Font, CInt(cellWidth)).Height + 11
                    oColumnLefts(oColumnNo) = oColumnLeft
                    oColumnWidths(oColumnNo) = cellWidth
                    oColumnTypes(oColumnNo) = oColumn.GetType()
                    oColumnLeft += cellWidth
                    oColumnNo += 1
                End If
            Next
        End If
        ' With margin top 100, margin height 600 and cellHeight 25, the last row that fits starts
        ' when nTop is 650: it is drawn at 675 and ends at 700, the bottom margin.
        While nRowPos < Me.DataGridView1.Rows.Count
            oRow = Me.DataGridView1.Rows(nRowPos)
            ' If the next row would run past the bottom margin, the page ends without advancing
            ' nRowPos, so that row prints first on the next page.
            If nTop + 2 * cellHeight > e.MarginBounds.Height + e.MarginBounds.Top Then
                Me.DrawFooter(e, cellCount)
                NewPage = True
                ' HasMorePages makes PrintDocument call PrintPage again; nRowPos and nPageNo carry
                ' the position to that call.
                nPageNo += 1
                e.HasMorePages = True
                Exit Sub
            Else
                If NewPage Then
                    ' Draw Header
                    nTop = e.MarginBounds.Top
                    oColumnNo = 0
                    For Each oColumn In Me.DataGridView1.Columns
                        If oColumn.Visible Then
                            ' Alignment is reset for every header cell, as the same format object
                            ' is shared with data cells.
                            oStringFormat.Alignment = StringAlignment.Near
                            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(oColumnNo), nTop, oColumnWidths(oColumnNo), cellHeight))
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(oColumnNo), nTop, oColumnWidths(oColumnNo), cellHeight))
                            e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.Font, Brushes.Black, New RectangleF(oColumnLefts(oColumnNo), nTop, oColumnWidths(oColumnNo), cellHeight), oStringFormat)
                            oColumnNo += 1
                        End If
                    Next
                    NewPage = False
                End If

                ' Each row sits one cellHeight below the previous row or the header.
                nTop += cellHeight
                oColumnNo = 0
                For Each oCell As DataGridViewCell In oRow.Cells
                    If oCell.Visible Then
                        Dim sValue As String = oCell.Value.ToString
                        ' Drawing is chosen by the column type recorded on page one; a column of
                        ' any other type gets only its border.
                        If oColumnTypes(oColumnNo) Is GetType(DataGridViewTextBoxColumn) OrElse oColumnTypes(oColumnNo) Is GetType(DataGridViewLinkColumn) Then
                            e.Graphics.DrawString(sValue, DataGridView1.Font, Brushes.Black, New RectangleF(oColumnLefts(oColumnNo), nTop, oColumnWidths(oColumnNo), cellHeight), oStringFormat)
                        ElseIf oColumnTypes(oColumnNo) Is GetType(DataGridViewButtonColumn) Then
                            ' The off-screen button takes the cell value and cell size and is
                            ' rendered into a bitmap that is drawn at the cell's top left.
                            oButton.Text = oCell.Value.ToString
                            oButton.Size = New Size(oColumnWidths(oColumnNo), cellHeight)
                            Dim oBitmap As New Bitmap(oButton.Width, oButton.Height)
                            oButton.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(oColumnNo), nTop))
                            oBitmap.Dispose()
                        ElseIf oColumnTypes(oColumnNo) Is GetType(DataGridViewCheckBoxColumn) Then
                            ' A 14 by 14 check box is centred in a white cell-sized bitmap: in a
                            ' cell 60 wide and 24 high it lands at (23, 5).
                            oCheckbox.Size = New Size(14, 14)
                            oCheckbox.Checked = CType(oCell.Value, Boolean)
                            Dim oTempBitmap As New Bitmap(oColumnWidths(oColumnNo), cellHeight)
                            Dim oTempGraphics As Graphics = Graphics.FromImage(oTempBitmap)
                            oTempGraphics.FillRectangle(Brushes.White, New Rectangle(0, 0, oTempBitmap.Width, oTempBitmap.Height))
                            oCheckbox.DrawToBitmap(oTempBitmap, New Rectangle(CInt((oTempBitmap.Width - oCheckbox.Width) / 2), CInt((oTempBitmap.Height - oCheckbox.Height) / 2), oCheckbox.Width, oCheckbox.Height))
                            e.Graphics.DrawImage(oTempBitmap, New Point(oColumnLefts(oColumnNo), nTop))
                            oTempGraphics.Dispose()
                            oTempBitmap.Dispose()
                        ElseIf oColumnTypes(oColumnNo) Is GetType(DataGridViewComboBoxColumn) Then
                            ' A blank combo box is rendered at cell size, and its value is drawn
                            ' over it separately below.
                            oComboBox.Size = New Size(oColumnWidths(oColumnNo), cellHeight)
                            Dim oBitmap As New Bitmap(oComboBox.Width, oComboBox.Height)
                            oComboBox.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(oColumnNo), nTop))
                            oBitmap.Dispose()
                            ' The value is drawn 1 pixel in from the left and 16 narrower than the
                            ' cell, keeping the text clear of the right-hand end of the box, in
                            ' the cell's inherited font and colour.
                            e.Graphics.DrawString(oCell.Value.ToString, oCell.InheritedStyle.Font, New SolidBrush(oCell.InheritedStyle.ForeColor), New RectangleF(oColumnLefts(oColumnNo) + 1, nTop, oColumnWidths(oColumnNo) - 16, cellHeight), oStringFormatComboBox)
                        ElseIf oColumnTypes(oColumnNo) Is GetType(DataGridViewImageColumn) Then
                            ' The image keeps its own size and is centred: a 16 by 16 image in a
                            ' cell 120 wide and 30 high is offset by 52 and 7.
                            oCellBounds = New Rectangle(oColumnLefts(oColumnNo), nTop, oColumnWidths(oColumnNo), cellHeight)
                            Dim oSize As Size = CType(oCell.Value, Image).Size
                            e.Graphics.DrawImage(oCell.Value, New Rectangle(oColumnLefts(oColumnNo) + CInt((oCellBounds.Width - oSize.Width) / 2), nTop + CInt((oCellBounds.Height - oSize.Height) / 2), CType(oCell.Value, Image).Width, CType(oCell.Value, Image).Height))
                        End If

                        ' Every visible cell gets a border after its content, whatever its type.
                        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(oColumnNo), nTop, oColumnWidths(oColumnNo), cellHeight))

                        oColumnNo += 1
                    End If

                Next

            End If

            ' Both advance only after a row is drawn; the page-break exit above leaves them
            ' unchanged.
            nRowPos += 1
            cellCount += 1
        End While

        ' Reached only once every row is drawn, so the last page gets its footer and printing
        ' stops.
        Me.DrawFooter(e, cellCount)
        e.HasMorePages = False
    End Sub

    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Int32)
        ' Total pages is computed once, on page one, by dividing the row count by how many rows
        ' fit there: 45 rows at 20 per page gives Ceiling(2.25) = 3, kept in ToPage.
        Dim pageNumber As String
        If nPageNo = 1 Then
            Dim totalPages As String = Math.Ceiling((Me.DataGridView1.Rows.Count / RowsPerPage)).ToString()
            ToPage = totalPages
        End If
        pageNumber = nPageNo.ToString + " of " + ToPage
        ' The print time sits 7 below the bottom margin at the left edge, and the page number is
        ' centred horizontally 31 below the margin.
        e.Graphics.DrawString(Now.ToLongDateString + " " + Now.ToShortTimeString, Me.DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 7)
        e.Graphics.DrawString(pageNumber, Me.DataGridView1.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(pageNumber, Me.DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)
    End Sub

    Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
        ' Writing the picked date into Text6 raises TextChanged, which reloads the grid before the
        ' calendar hides.
        Text6.Text = CStr(MonthView1.SelectionStart.Date)
        MonthView1.Visible = False
    End Sub

    Private Sub MonthView2_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView2.DateSelected
        ' Same as the start calendar, for the end date box.
        Text1.Text = CStr(MonthView2.SelectionStart.Date)
        MonthView2.Visible = False
    End Sub

    Private Sub Text6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text6.Click
        ' Clicking the box is the only thing here that shows the calendar.
        MonthView1.Visible = True
    End Sub

    Private Sub Text6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text6.Leave
        ' The calendar stays up if focus moved into it, so leaving the box to pick a date does not
        ' hide the calendar before the pick.
        If MonthView1.Focused <> True Then
            MonthView1.Visible = False
        End If
    End Sub

    Private Sub Text1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.Click
        MonthView2.Visible = True
    End Sub

    Private Sub Text1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.Leave
        If MonthView2.Focused <> True Then
            MonthView2.Visible = False
        End If
    End Sub

    Sub RefreshGrid()
        ' A reloaded grid has no row picked.
        index = 0
        ' Nothing reloads until both boxes parse as dates, so a half-typed date keeps the old
        ' rows.
        If (IsDate(Trim(Text6.Text)) And IsDate(Trim(Text1.Text))) Then
            dt1 = CDate(Trim(Text6.Text))
            ' dt2 is the day after the end date, so rows timed during the end date still fall
            ' inside BETWEEN, whose bounds are inclusive.
            dt2 = DateAdd(DateInterval.Day, 1, (CDate(Trim(Text1.Text))))
            ' A start later than that bound leaves the grid as it was.
            If dt1 <= dt2 Then
                ' With Button9 hidden and Button17 shown, every logged row in range is listed;
                ' otherwise CCProcessing picks one of three queries that list only unsettled rows.
                If Button9.Visible = False And Button17.Visible = True Then 'POS
                    Call OpenCCTransactionLog()
                    Dim con As New SQLiteConnection(SQLConnectionString)
                    Dim cmd As New SQLiteCommand("SELECT * FROM CCTransactionLog WHERE DT BETWEEN @fromdate AND @todate ORDER BY DT", con)
                    cmd.Parameters.AddWithValue("@fromdate", dt1)
                    cmd.Parameters.AddWithValue("@todate", dt2)
                    con.Open()
                    Dim sdr As SQLiteDataReader = cmd.ExecuteReader()
                    Dim data As New DataTable(TableString)
                    data.Load(sdr)
                    BindingSource1.DataSource = data
                    DataGridView1.DataSource = BindingSource1
                    ' Columns are addressed by position, so the table needs at least 13 columns;
                    ' the ones at 0, 11 and 12 get friendlier headers.
                    DataGridView1.Columns(0).HeaderText = "Date - Time"
                    DataGridView1.Columns(11).HeaderText = "Response Code"
                    DataGridView1.Columns(12).HeaderText = "Response Message"
                    sdr.Close()
                    con.Close()

                    If BindingSource1.Count > 0 Then
                        DataGridView1.Refresh()
                        ' Making the last row current scrolls the grid to it, the latest by DT
                        ' order, and ClearSelection then removes the highlight so no row looks
                        ' picked, matching index = 0.
                        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                        DataGridView1.ClearSelection()
                    End If
                ElseIf CCProcessing = "X-Charge" Then
                    Call OpenCCTransactionLog()
                    Dim con As New SQLiteConnection(SQLConnectionString)
                    ' Lists successful pre-authorizations in range whose invoice has no successful
                    ' post-authorization in the same range; type and message are trimmed and
                    ' upper-cased before matching.
                    Dim cmd As New SQLiteCommand("SELECT * FROM CCTransactionLog WHERE Invoice NOT IN (SELECT Invoice FROM CCTransactionLog WHERE upper(trim(TransactionType))=@PostAuthorizationTransactionType and upper(trim(ErrorMessage))=@PostAuthorizationErrorMessage and DT BETWEEN @PostAuthorizationfromdate AND @PostAuthorizationtodate) and upper(trim(TransactionType))=@TransactionTypeCriteria and upper(trim(ErrorMessage))=@ErrorMessage and DT BETWEEN @fromdate AND @todate ORDER BY DT", con)
                    cmd.Parameters.AddWithValue("@PostAuthorizationTransactionType", "POST-AUTHORIZATION")
                    cmd.Parameters.AddWithValue("@PostAuthorizationErrorMessage", "SUCCESS")
                    cmd.Parameters.AddWithValue("@PostAuthorizationfromdate", dt1)
                    cmd.Parameters.AddWithValue("@PostAuthorizationtodate", dt2)
                    cmd.Parameters.AddWithValue("@TransactionTypeCriteria", "PRE-AUTHORIZATION")
                    cmd.Parameters.AddWithValue("@ErrorMessage", "SUCCESS")
                    cmd.Parameters.AddWithValue("@fromdate", dt1)
                    cmd.Parameters.AddWithValue("@todate", dt2)
                    con.Open()
                    Dim sdr As SQLiteDataReader = cmd.ExecuteReader()
                    Dim data As New DataTable(TableString)
                    data.Load(sdr)
                    BindingSource1.DataSource = data
                    DataGridView1.DataSource = BindingSource1
                    DataGridView1.Columns(0).HeaderText = "Date - Time"
                    DataGridView1.Columns(11).HeaderText = "Response Code"
                    DataGridView1.Columns(12).HeaderText = "Response Message"
                    sdr.Close()
                    con.Close()

                    If BindingSource1.Count > 0 Then
                        DataGridView1.Refresh()
                        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                        DataGridView1.ClearSelection()
                    End If
                ElseIf CCProcessing = "MerchantWARE" Then
                    Call OpenCCTransactionLog()
                    Dim con As New SQLiteConnection(SQLConnectionString)
                    ' Same shape as the query above, using authorization and post-authorization
                    ' rows whose message reads APPROVED.
                    Dim cmd As New SQLiteCommand("SELECT * FROM CCTransactionLog WHERE Invoice NOT IN (SELECT Invoice FROM CCTransactionLog WHERE upper(trim(TransactionType))=@PostAuthorizationTransactionType and upper(trim(ErrorMessage))=@PostAuthorizationErrorMessage and DT BETWEEN @PostAuthorizationfromdate AND @PostAuthorizationtodate) and upper(trim(TransactionType))=@TransactionTypeCriteria and upper(trim(ErrorMessage))=@ErrorMessage and DT BETWEEN @fromdate AND @todate ORDER BY DT", con)
                    cmd.Parameters.AddWithValue("@PostAuthorizationTransactionType", "POST-AUTHORIZATION")
                    cmd.Parameters.AddWithValue("@PostAuthorizationErrorMessage", "APPROVED")
                    cmd.Parameters.AddWithValue("@PostAuthorizationfromdate", dt1)
                    cmd.Parameters.AddWithValue("@PostAuthorizationtodate", dt2)
                    cmd.Parameters.AddWithValue("@TransactionTypeCriteria", "AUTHORIZATION")
                    cmd.Parameters.AddWithValue("@ErrorMessage", "APPROVED")
                    cmd.Parameters.AddWithValue("@fromdate", dt1)
                    cmd.Parameters.AddWithValue("@todate", dt2)
                    con.Open()
                    Dim sdr As SQLiteDataReader = cmd.ExecuteReader()
                    Dim data As New DataTable(TableString)
                    data.Load(sdr)
                    BindingSource1.DataSource = data
                    DataGridView1.DataSource = BindingSource1
                    DataGridView1.Columns(0).HeaderText = "Date - Time"
                    DataGridView1.Columns(11).HeaderText = "Response Code"
                    DataGridView1.Columns(12).HeaderText = "Response Message"
                    sdr.Close()
                    con.Close()

                    If BindingSource1.Count > 0 Then
                        DataGridView1.Refresh()
                        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                        DataGridView1.ClearSelection()
                    End If
                ElseIf CCProcessing = "Mercury2" Then
                    Call OpenCCTransactionLog()
                    Dim con As New SQLiteConnection(SQLConnectionString)
                    ' Same shape again: approved sales whose invoice has no successful tip adjust
                    ' in range.
                    Dim cmd As New SQLiteCommand("SELECT * FROM CCTransactionLog WHERE Invoice NOT IN (SELECT Invoice FROM CCTransactionLog WHERE upper(trim(TransactionType))=@PostAuthorizationTransactionType and upper(trim(ErrorMessage))=@PostAuthorizationErrorMessage and DT BETWEEN @PostAuthorizationfromdate AND @PostAuthorizationtodate) and upper(trim(TransactionType))=@TransactionTypeCriteria and upper(trim(ErrorMessage))=@ErrorMessage and DT BETWEEN @fromdate AND @todate ORDER BY DT", con)
                    cmd.Parameters.AddWithValue("@PostAuthorizationTransactionType", "TIP ADJUST")
                    cmd.Parameters.AddWithValue("@PostAuthorizationErrorMessage", "SUCCESS")
                    cmd.Parameters.AddWithValue("@PostAuthorizationfromdate", dt1)
                    cmd.Parameters.AddWithValue("@PostAuthorizationtodate", dt2)
                    cmd.Parameters.AddWithValue("@TransactionTypeCriteria", "SALE")
                    cmd.Parameters.AddWithValue("@ErrorMessage", "APPROVED")
                    cmd.Parameters.AddWithValue("@fromdate", dt1)
                    cmd.Parameters.AddWithValue("@todate", dt2)
                    con.Open()
                    Dim sdr As SQLiteDataReader = cmd.ExecuteReader()
                    Dim data As New DataTable(TableString)
                    data.Load(sdr)
                    BindingSource1.DataSource = data
                    DataGridView1.DataSource = BindingSource1
                    DataGridView1.Columns(0).HeaderText = "Date - Time"
                    DataGridView1.Columns(11).HeaderText = "Response Code"
                    DataGridView1.Columns(12).HeaderText = "Response Message"
                    sdr.Close()
                    con.Close()

                    If BindingSource1.Count > 0 Then
                        DataGridView1.Refresh()
                        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                        DataGridView1.ClearSelection()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Text6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text6.TextChanged
        ' Fires on every keystroke, but RefreshGrid only queries once the text parses as a date.
        Call RefreshGrid()
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        Call RefreshGrid()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' index is one-based so 0 can mean no row picked; it is stepped down to a row index here
        ' and restored after the branch.
        If index <> 0 Then
            index -= 1
            ' The row's Integration cell picks the target form; each branch hides that form's
            ' other buttons, shows one action button, copies user, invoice, reference and amount
            ' from the row, closes this form and opens the target modally.
            If Trim(DataGridView1.Rows(index).Cells("Integration").Value) = "MerchantWare" Then
                With MerchantWARE
                    .Button3.Visible = False
                    .Button5.Visible = False
                    .Button17.Visible = False
                    .Button19.Visible = False
                    .Button4.Visible = False
                    .Button6.Visible = False
                    .Button10.Visible = False
                    .Button9.Visible = True
                    .Combo1.Text = DataGridView1.Rows(index).Cells("UserID").Value
                    .Text3.Text = DataGridView1.Rows(index).Cells("Invoice").Value
                    ' The reference box is filled from the ErrorCode column here and in the next
                    ' branch, while the third branch fills it from Invoice.
                    .txtRefNum.Text = DataGridView1.Rows(index).Cells("ErrorCode").Value
                    .TextAmount.Text = DataGridView1.Rows(index).Cells("Amount").Value
                    .Width = 798
                    Close()
                    .ShowDialog()
                End With
            ElseIf Trim(DataGridView1.Rows(index).Cells("Integration").Value) = "X-Charge" Then
                With XCHARGE
                    .Button4.Visible = False
                    .Button5.Visible = False
                    .Button6.Visible = False
                    .Button7.Visible = False
                    .Button8.Visible = False
                    .Button10.Visible = False
                    .Button17.Visible = False
                    .Button18.Visible = False
                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button21.Visible = False
                    .Button9.Visible = True
                    .Combo1.Text = DataGridView1.Rows(index).Cells("UserID").Value
                    .Text3.Text = DataGridView1.Rows(index).Cells("Invoice").Value
                    .txtRefNum.Text = DataGridView1.Rows(index).Cells("ErrorCode").Value
                    .TextAmount.Text = DataGridView1.Rows(index).Cells("Amount").Value
                    Close()
                    .ShowDialog()
                End With
            ElseIf Trim(DataGridView1.Rows(index).Cells("Integration").Value) = "MercuryPay2" Then
                With MercuryPay2
                    .Button17.Visible = False
                    .Button13.Visible = False
                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button21.Visible = False
                    .Button1.Visible = False
                    .Button8.Visible = False
                    .Button4.Visible = False
                    .Button6.Visible = False
                    .Button7.Visible = False
                    .Button2.Visible = True
                    .Combo1.Text = DataGridView1.Rows(index).Cells("UserID").Value
                    .TextBox1.Text = DataGridView1.Rows(index).Cells("Invoice").Value
                    .txtRefNum.Text = DataGridView1.Rows(index).Cells("Invoice").Value
                    .TextAmount.Text = DataGridView1.Rows(index).Cells("Amount").Value
                    Close()
                    .ShowDialog()
                End With
            Else
                MsgBox("The Post-Authorization or Tip-Adjust feature is only available with the Cayan, XCharge/OpenEdge and Mercury BlackLine processors, at this time.", MsgBoxStyle.Critical, "Error")
            End If
            index += 1
        Else
            MsgBox("Please select a Transaction from the table first!", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.RowCount > 0 Then
            ' Stores CurrentRow.Index + 1, so clicking the first row gives 1 and Button9 then
            ' reads row 0.
            index = DataGridView1.CurrentRow.Index + 1
        End If
    End Sub

End Class
