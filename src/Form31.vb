' Shows in-stock inventory from a SQLite database in a grid, in three views picked by pairs of
' images that act as radio buttons: per-item detail, totals per Class, and one row of grand
' totals. The print button sends whatever the grid currently holds to a landscape PrintDocument.
' Button1_Click sizes the column-layout arrays, BeginPrint resets paging state, PrintPage lays out
' columns on page 1 and draws headers and rows page by page, and DrawFooter adds the date and page
' count. The print events share nRowPos, nPageNo, NewPage and the column arrays. The Excel export
' also uses nRowPos as it copies the visible columns into a new workbook through late binding.
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form31
#Region " Private Members "
    ''' <summary>
    ''' Left-aligned, vertically centred, ellipsis-trimmed format for header and text cells;
    ''' BeginPrint rebuilds it for each job.
    ''' </summary>
    Private oStringFormat As StringFormat
    ''' <summary>
    ''' Format for the value text drawn over a combo box bitmap; kept on one line so it fits the
    ''' narrowed rectangle.
    ''' </summary>
    Private oStringFormatComboBox As StringFormat
    ''' <summary>
    ''' Controls used only to render button, check box and combo box cells into bitmaps for the
    ''' printout; created in BeginPrint.
    ''' </summary>
    Private oButton As Button
    Private oCheckbox As CheckBox
    Private oComboBox As ComboBox
    ''' <summary>
    ''' Sum of the pixel widths of visible grid columns, set in BeginPrint and used to scale columns
    ''' to the printable width.
    ''' </summary>
    Private nTotalWidth As Int16
    ''' <summary>
    ''' Index of the next grid row to print; it survives between PrintPage calls, so each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private nRowPos As Int16
    ''' <summary>
    ''' When True, the column header is drawn before the next row, so each page starts with a
    ''' header.
    ''' </summary>
    Private NewPage As Boolean
    ''' <summary>
    ''' One-based page number; page 1 triggers the column layout and the page-count estimate.
    ''' </summary>
    Private nPageNo As Int16
    ''' <summary>
    ''' Page-count text, set by DrawFooter on page 1 only and reused on later pages.
    ''' </summary>
    Private ToPage As String
    ''' <summary>
    ''' Left edge, width and column type of each visible column, indexed in visible-column order;
    ''' filled on page 1 and read on every page.
    ''' </summary>
    Private oColumnLefts() As Integer
    Private oColumnWidths() As Integer
    Private oColumnTypes() As Object
#End Region
#Region " Main Form "
    ''' <summary>
    ''' Loads the per-item detail view with the same query and formatting as ImgUnOpt1_Click, so a
    ''' change to one must be mirrored in the other.
    ''' </summary>
    Private Sub Form31_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)

        ' The grid takes the form's colour and has no border, so it blends into the form.
        DataGridView1.BackgroundColor = Me.BackColor
        DataGridView1.BorderStyle = BorderStyle.None
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        ' One row per item: CostValue = SupplyPrice × Stock, and RetailValue is the price raised
        ' by Markup percent, times Stock. For example, price 10, markup 25 and stock 4 give
        ' CostValue 40 and RetailValue (10 + 2.5) × 4 = 50. Only items with positive stock, dtq
        ' false and an ItemID other than 'DELETED ITEM' are listed.
        SqlCommandString = "SELECT ItemID, ItemDescription, SupplyPrice, Class, Markup, Stock, (SupplyPrice * Stock) as CostValue," & _
            " ((SupplyPrice + (Markup*SupplyPrice/100))*Stock) as RetailValue" & _
            " FROM inventory WHERE stock > 0 and dtq = @false and ItemID <> 'DELETED ITEM'"
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)
        ' The @false placeholder is bound to Boolean False, so dtq is compared with a parameter
        ' value.
        cmd.Parameters.AddWithValue("@false", False)
        cn.Open()
        Dim reader As System.Data.SQLite.SQLiteDataReader = cmd.ExecuteReader()
        Dim table As New DataTable(TableString)
        ' Load reads every row into the table, so closing the reader and connection afterwards
        ' leaves the grid's data intact.
        table.Load(reader)
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        reader.Close()
        cn.Close()
        ' Decimals1 equal to 2 gives two decimals; any other value gives three.
        If Decimals1 = 2 Then
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("RetailValue").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("CostValue").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("RetailValue").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("CostValue").DefaultCellStyle.Format = "N3"
        End If
        ' Resizing after the formats are set lets the widths fit the formatted text.
        DataGridView1.AutoResizeColumns()
        DataGridView1.Columns("markup").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("Stock").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("RetailValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("CostValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' No row starts highlighted.
        DataGridView1.ClearSelection()

    End Sub
#End Region
#Region " Print button statements "
    ''' <summary>
    ''' Prints whatever view the grid shows at the moment, one table row per grid row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button drops one pixel and comes back after a short Pause, which looks like a press.
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        '
        ReportsPrintSet()
        ' The PrintDocument goes to the same device as SharePrinter.Printer, whose font is set to
        ' the grid's font name and size.
        PrintDocument1.PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName
        SharePrinter.Printer.Font = VB6.FontChangeName(SharePrinter.Printer.Font, DataGridView1.Font.Name)
        SharePrinter.Printer.Font = VB6.FontChangeSize(SharePrinter.Printer.Font, DataGridView1.Font.SizeInPoints)
        ' Print in Landscape
        PrintDocument1.DefaultPageSettings.Landscape = True
        ' Determine the amount of columns will be printed (not all of them might be required to print)
        Dim iColumnsWillBePrinted As Int32 = 0
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            If oColumn.Visible Then iColumnsWillBePrinted += 1
        Next
        ' Initialize the 3 arrays with the proper sizes

        ReDim oColumnLefts(iColumnsWillBePrinted)
        ' ReDim takes an upper bound, so each array gets one slot more than the count of visible
        ' columns. The arrays must exist before Print, because page 1 of PrintPage fills them by
        ' visible-column index.
        ReDim oColumnWidths(iColumnsWillBePrinted)
        ReDim oColumnTypes(iColumnsWillBePrinted)

        ' Print raises BeginPrint, then PrintPage again for as long as the handler sets
        ' HasMorePages to True.
        PrintDocument1.Print()
        SharePrinter.Printer.EndDoc()   'stop spooling
    End Sub
    ''' <summary>
    ''' Resets all per-job state, so a new print starts at page 1 and row 0 even after an earlier
    ''' print or an Excel export has moved nRowPos.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Set up the printing format for the printed page: left-aligned, centered vertically, etc.
        oStringFormat = New StringFormat()
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter

        ' Combo text is left unwrapped and trimmed with an ellipsis.
        oStringFormatComboBox = New StringFormat()
        oStringFormatComboBox.LineAlignment = StringAlignment.Center
        oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap
        oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter

        ' Create a few cell types
        oButton = New Button()
        oCheckbox = New CheckBox()
        oComboBox = New ComboBox()

        ' Initialize properties needed for printing
        nTotalWidth = 0
        ' Only visible columns count, matching the columns that will be printed.
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            If oColumn.Visible Then nTotalWidth += oColumn.Width
        Next
        nPageNo = 1
        NewPage = True
        nRowPos = 0
    End Sub
    ''' <summary>
    ''' Runs once per page and draws rows from nRowPos until the page is full or the rows run out,
    ''' then sets HasMorePages to match.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono prints text in points whatever the page unit; points scaled to 1/100 inch keep text and lines together.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' 0.72 × 1/72 inch = 1/100 inch, the unit of MarginBounds, so margin coordinates can be
        ' used unchanged.
        e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' Static, because the row height is computed only on page 1 but every later page needs it.
        Static nRowHeight As Int16
        Dim oRow As DataGridViewRow
        Dim oCell As DataGridViewCell
        Dim nTopOffset As Int16 = CShort(e.MarginBounds.Top)
        ' Starts at zero on every call and counts the rows drawn on this page, for the footer's
        ' page estimate.
        Dim nRowsPerPage As Int16
        Dim sText As String
        Dim nHeight As Int16
        Dim nWidth As Int16
        Dim nLeftOffset As Int16 = CShort(e.MarginBounds.Left)
        Dim nColumnPos As Int16 = 0

        ' Before starting to print the page, calculate the offsets, i.e. locations of the cells
        If nPageNo = 1 Then
            For Each oColumn As DataGridViewColumn In DataGridView1.Columns
                If oColumn.Visible Then
                    ' Calculate the width of the current cell
                    nWidth = CShort(Math.Round(oColumn.Width / nTotalWidth * nTotalWidth * (e.MarginBounds.Width / nTotalWidth)))
                    ' Calculate the height of the current cells
                    nHeight = CShort(e.Graphics.MeasureString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, nWidth).Height) + 11
                    nRowHeight = nHeight
                    ' Save the colum offset and width for future, to speed up processing
                    oColumnLefts(nColumnPos) = nLeftOffset
                    oColumnWidths(nColumnPos) = nWidth
                    oColumnTypes(nColumnPos) = oColumn.GetType()
                    ' Increase the current column offset by the column width
                    nLeftOffset += nWidth
                    nColumnPos += 1
                End If
            Next
        End If

        ' At this stage, we need to identify whether the current page can fit all the remaining rows, 
        ' or whether we reached the bottom of the current page
        While nRowPos < DataGridView1.Rows.Count
            oRow = DataGridView1.Rows(nRowPos)
            ' The row is only drawn if it ends above the bottom margin. Otherwise the page is
            ' closed without advancing nRowPos, so the same row opens the next page.
            If nTopOffset + 2 * nRowHeight > e.MarginBounds.Height + e.MarginBounds.Top Then
                ' No more room on the current page
                DrawFooter(e, nRowsPerPage)
                NewPage = True
                nPageNo += 1
                e.HasMorePages = True
                Exit Sub    'stop plotting, spit out another page
            Else
                If NewPage Then
                    ' Draw Header
                    nTopOffset = CShort(e.MarginBounds.Top)
                    nColumnPos = 0
                    For Each oColumn As DataGridViewColumn In DataGridView1.Columns
                        If oColumn.Visible Then
                            oStringFormat.Alignment = StringAlignment.Near
                            ' The cell is filled, then outlined, then labelled, so the text stays
                            ' above the gray fill.
                            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight))
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight))
                            e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, New SolidBrush(DataGridView1.DefaultCellStyle.ForeColor), New RectangleF(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight), oStringFormat)
                            nColumnPos += 1
                        End If
                    Next
                    NewPage = False
                End If

                ' Draw Rows
                nTopOffset += nRowHeight
                nColumnPos = 0
                ' nColumnPos counts only visible cells, which keeps it aligned with the cached
                ' arrays.
                For Each oCell In oRow.Cells
                    If oCell.Visible Then
                        ' Text comes from Value.ToString(), not the grid's formatted value, so the
                        ' N2/N3 formats and right alignment do not carry into the printout.
                        sText = oCell.Value.ToString()
                        ' The branch is chosen by the column type cached on page 1; a cell whose
                        ' type matches no branch gets only its border.
                        If CBool(oColumnTypes(nColumnPos) Is GetType(DataGridViewTextBoxColumn)) OrElse CBool(oColumnTypes(nColumnPos) Is GetType(DataGridViewLinkColumn)) Then
                            Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                e.Graphics.DrawString(sText, oCell.InheritedStyle.Font, oBrush, New RectangleF(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight), oStringFormat)
                            End Using
                        ElseIf CBool(oColumnTypes(nColumnPos) Is GetType(DataGridViewButtonColumn)) Then
                            ' A button the size of the cell is rendered to a bitmap and placed at
                            ' the cell's top-left corner.
                            oButton.Text = oCell.Value.ToString()
                            oButton.Size = New Size(oColumnWidths(nColumnPos), nRowHeight)
                            Dim oBitmap As New Bitmap(oButton.Width, oButton.Height)
                            oButton.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(nColumnPos), nTopOffset))
                        ElseIf CBool(oColumnTypes(nColumnPos) Is GetType(DataGridViewCheckBoxColumn)) Then
                            ' A 14×14 check box is centred on a white, cell-sized bitmap: a 60×30
                            ' cell puts it at offset (23, 8).
                            oCheckbox.Size = New Size(14, 14)
                            oCheckbox.Checked = CBool(oCell.Value)
                            Dim oBitmap As New Bitmap(oColumnWidths(nColumnPos), nRowHeight)
                            Dim TempGraphics As Graphics = Graphics.FromImage(oBitmap)
                            TempGraphics.FillRectangle(Brushes.White, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            oCheckbox.DrawToBitmap(oBitmap, New Rectangle(CInt((oBitmap.Width - oCheckbox.Width) / 2), CInt((oBitmap.Height - oCheckbox.Height) / 2), oCheckbox.Width, oCheckbox.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(nColumnPos), nTopOffset))
                        ElseIf CBool(oColumnTypes(nColumnPos) Is GetType(DataGridViewComboBoxColumn)) Then
                            ' An empty combo box is drawn first, then the value over it, starting
                            ' 1 unit in and 16 units narrower so the text stays clear of the right
                            ' end.
                            oComboBox.Size = New Size(oColumnWidths(nColumnPos), nRowHeight)
                            Dim oBitmap As New Bitmap(oComboBox.Width, oComboBox.Height)
                            oComboBox.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(nColumnPos), nTopOffset))
                            e.Graphics.DrawString(oCell.Value.ToString(), oCell.InheritedStyle.Font, New SolidBrush(oCell.InheritedStyle.ForeColor), New RectangleF(oColumnLefts(nColumnPos) + 1, nTopOffset, oColumnWidths(nColumnPos) - 16, nRowHeight), oStringFormatComboBox)
                        ElseIf CBool(oColumnTypes(nColumnPos) Is GetType(DataGridViewImageColumn)) Then
                            ' The image is centred at its own size: a 40×20 image in a 100×30 cell
                            ' is offset by (30, 5).
                            Dim oCellSize As Rectangle = New Rectangle(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight)
                            Dim oImageSize As Size = CType(oCell.Value, Image).Size
                            e.Graphics.DrawImage(oCell.Value, New Rectangle(oColumnLefts(nColumnPos) + CInt(((oCellSize.Width - oImageSize.Width) / 2)), nTopOffset + CInt((oCellSize.Height - oImageSize.Height) / 2), CType(oCell.Value, Image).Width, CType(oCell.Value, Image).Height))
                        End If
                        ' The border goes on after the content, so it shows on top of the bitmaps.
                        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight))
                        nColumnPos += 1
                    End If
                Next
            End If
            ' Reached only after a row is drawn, so a row that did not fit is kept for the next
            ' page.
            nRowPos += 1
            nRowsPerPage += 1
        End While

        ' All rows are done, so this page gets its footer and the job ends.
        DrawFooter(e, nRowsPerPage)
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Writes the date and time at the left and "page of total" centred beneath the bottom margin.
    ''' </summary>
    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Int32)
        Dim sPageNo As String
        ' Computed once, from how many rows fit on page 1: 95 rows at 25 per page give "4". If
        ' every row fits on page 1, the result is "1".
        If nPageNo = 1 Then
            ' Page count is estimated, assuming that all pages except the last will have the same
            ' amount of rows
            ToPage = Math.Ceiling(DataGridView1.Rows.Count / RowsPerPage).ToString()
        End If

        ' For example "2 of 4".
        sPageNo = nPageNo.ToString() + " of " + ToPage
        ' Draw the date and time, then the page # at the bottom center of the page
        e.Graphics.DrawString(Now.ToLongDateString + " " + Now.ToShortTimeString, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 7)
        ' Centred by adding half the spare width to the left margin, 31 units below the margin,
        ' beneath the date line drawn at 7.
        e.Graphics.DrawString(sPageNo, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(sPageNo, DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)
    End Sub
#End Region
#Region " Export to Excel "
    ''' <summary>
    ''' Copies the visible grid columns into a new, visible Excel workbook: the date goes in row 1,
    ''' the headers in row 3, and the data from row 4 down.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1
        ' Declared as Object, so every Excel call is late-bound and resolved at run time.
        Dim xlApp As Object
        ' Today() is converted to text here, and that text is what cell B1 receives.
        Dim sToday As String = Today()
        Dim xlRW As DataGridViewRow
        Dim sCellValue As String
        Dim col As Integer
        ' Shares nRowPos with printing; BeginPrint resets it, so an export does not disturb a
        ' later print.
        nRowPos = 0

        Dim oCell As DataGridViewCell

        ' Create instance of Excel
        xlApp = CreateObject("Excel.application")
        ' Make it visible
        xlApp.Visible = True
        ' Add a workbook
        xlApp.Workbooks.Add()

        xlApp.Cells(1, 1).Formula = "Date and time: "
        xlApp.cells(1, 1).Borders.Value = Excel.XlLineStyle.xlContinuous
        xlApp.Cells(1, 2).Formula = sToday
        xlApp.Cells(1, 2).Borders.Value = Excel.XlLineStyle.xlContinuous

        col = 1
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            If oColumn.Visible Then
                ' The "@" text format keeps header names from being reinterpreted as numbers or
                ' dates.
                xlApp.Cells(3, col).NumberFormat = "@"
                xlApp.Cells(3, col).Formula = oColumn.HeaderText
                xlApp.Cells(3, col).Borders.Value = Excel.XlLineStyle.xlContinuous
                xlApp.Cells(3, col).Interior.ColorIndex = 15
                col = col + 1
            End If
        Next
        While nRowPos < DataGridView1.Rows.Count
            xlRW = DataGridView1.Rows(nRowPos)
            col = 1
            For Each oCell In xlRW.Cells
                If oCell.Visible Then
                    ' The raw value text is written, not the grid's N2/N3 display format.
                    sCellValue = oCell.Value.ToString()
                    ' Grid row 0 lands on sheet row 4, under the header row 3; columns are
                    ' numbered from 1 across visible cells only.
                    xlApp.Cells(nRowPos + 4, col).Formula = sCellValue
                    xlApp.Cells(nRowPos + 4, col).Borders.Value = Excel.XlLineStyle.xlContinuous
                    col = col + 1
                End If
            Next
            nRowPos += 1
        End While

        ' Autofit runs after all values are written, so the widths match the final content.
        xlApp.Columns.EntireColumn.AutoFit()
    End Sub
#End Region
#Region " Common buttons and radio buttons statements below "
    ''' <summary>
    ''' Closes this form and brings Form1 back to the front.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub
    ''' <summary>
    ''' Selecting option 2 swaps in its selected image, resets the other two pairs, and loads totals
    ''' per Class.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt2.Click
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True

        CenterForm(Me)
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        Dim Subquery As String = "SELECT ItemID, ItemDescription, SupplyPrice, Class, Markup, Stock," & _
            " (SupplyPrice * Stock) as CostValue, ((SupplyPrice + (Markup*SupplyPrice/100))*Stock) as RetailValue" & _
            " FROM inventory WHERE stock > 0 and dtq = @false and ItemID <> 'DELETED ITEM'"
        ' Wraps the detail query as subquery X and sums its computed values per Class, so the
        ' totals use the same formula and filters as the detail view, giving one row per class.
        SqlCommandString = "SELECT Class, SUM(CostValue) as TotalCostValue, SUM(RetailValue) as TotalRetailValue FROM (" & Subquery & ") X GROUP BY Class"
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)
        cmd.Parameters.AddWithValue("@false", False)
        cn.Open()
        Dim reader As System.Data.SQLite.SQLiteDataReader = cmd.ExecuteReader()
        Dim table As New DataTable(TableString)
        table.Load(reader)
        ' Mono keeps the old columns when the bound table changes shape, so the grid is unbound first.
        DataGridView1.DataSource = Nothing
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        reader.Close()
        cn.Close()
        ' Only the columns this query returns are formatted; the names must match the SQL aliases,
        ' or the column lookup fails.
        If Decimals1 = 2 Then
            DataGridView1.Columns("TotalRetailValue").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("TotalCostValue").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("TotalRetailValue").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("TotalCostValue").DefaultCellStyle.Format = "N3"
        End If
        DataGridView1.AutoResizeColumns()
        DataGridView1.Columns("TotalRetailValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("TotalCostValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   'Control format in cell
        DataGridView1.ClearSelection()
    End Sub
    ''' <summary>
    ''' Option 1 restores the per-item detail view with the same query and formatting as the form's
    ''' Load.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        CenterForm(Me)
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT ItemID, ItemDescription, SupplyPrice, Class, Markup, Stock, (SupplyPrice * Stock) as CostValue, ((SupplyPrice + (Markup*SupplyPrice/100))*Stock) as RetailValue" & _
            " FROM inventory WHERE stock > 0 and dtq = @false and ItemID <> 'DELETED ITEM'"
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)
        cmd.Parameters.AddWithValue("@false", False)
        cn.Open()
        Dim reader As System.Data.SQLite.SQLiteDataReader = cmd.ExecuteReader()
        Dim table As New DataTable(TableString)
        table.Load(reader)
        ' Mono keeps the old columns when the bound table changes shape, so the grid is unbound first.
        DataGridView1.DataSource = Nothing
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        reader.Close()
        cn.Close()
        If Decimals1 = 2 Then
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("RetailValue").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("CostValue").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("RetailValue").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("CostValue").DefaultCellStyle.Format = "N3"
        End If
        DataGridView1.AutoResizeColumns()
        DataGridView1.Columns("markup").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("Stock").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   'Control format in cell
        DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("RetailValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("CostValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.ClearSelection()
    End Sub
    ''' <summary>
    ''' Option 3 shows a single row of grand totals over all listed items.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        CenterForm(Me)
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        Dim Subquery As String = "SELECT ItemID, ItemDescription, SupplyPrice, Class, Markup, Stock," & _
            " (SupplyPrice * Stock) as CostValue, ((SupplyPrice + (Markup*SupplyPrice/100))*Stock) as RetailValue" & _
            " FROM inventory WHERE stock > 0 and dtq = @false and ItemID <> 'DELETED ITEM'"
        ' With no GROUP BY, the query returns exactly one row; SQL's SUM over no rows yields NULL.
        SqlCommandString = "SELECT SUM(Stock) as TotalStockQty, SUM(CostValue) as TotalCostValue, SUM(RetailValue) as TotalRetailValue" & _
            " FROM (" & Subquery & ") X"
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)
        cmd.Parameters.AddWithValue("@false", False)
        cn.Open()
        Dim reader As System.Data.SQLite.SQLiteDataReader = cmd.ExecuteReader()
        Dim table As New DataTable(TableString)
        table.Load(reader)
        ' Mono keeps the old columns when the bound table changes shape, so the grid is unbound first.
        DataGridView1.DataSource = Nothing
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        reader.Close()
        cn.Close()
        If Decimals1 = 2 Then
            DataGridView1.Columns("TotalCostValue").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("TotalRetailValue").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("TotalCostValue").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("TotalRetailValue").DefaultCellStyle.Format = "N3"
        End If
        ' Widths are fitted to the formatted totals before the alignments are set.
        DataGridView1.AutoResizeColumns()
        DataGridView1.Columns("TotalCostValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("TotalRetailValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   'Control format in cell
        DataGridView1.Columns("TotalStockQty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.ClearSelection()
    End Sub
#End Region
End Class
