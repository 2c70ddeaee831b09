' Shows inventory rows from an SQLite database in a grid and lets the user filter, print or export
' them. Each load or filter runs a query, fills a DataTable, binds it through BindingSource1 to
' DataGridView1, and then reapplies the price format and the hidden columns. Printing starts in
' Button17_Click, which sizes the per-column arrays. BeginPrint then resets the page state and
' sums the visible widths, and PrintPage lays out columns on page one and draws rows until the
' page is full, calling DrawFooter each time. The row cursor nRowPos is shared by printing and the
' Excel export, and Option Strict Off allows the late-bound Excel calls.
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text layout for printed cells; BeginPrint creates it, and the header loop resets its
    ''' Alignment before use because the object is shared across pages.
    ''' </summary>
    Private oStringFormat As StringFormat
    Private oStringFormatComboBox As StringFormat
    ''' <summary>
    ''' Off-screen controls that PrintPage renders to bitmaps to imitate button, checkbox and combo
    ''' cells.
    ''' </summary>
    Private oButton As Button
    Private oCheckbox As CheckBox
    Private oComboBox As ComboBox

    ''' <summary>
    ''' Sum of the visible grid column widths in screen pixels; PrintPage divides by it to scale
    ''' each column to the printable width.
    ''' </summary>
    Private nTotalWidth As Short
    ''' <summary>
    ''' Index of the next grid row to print or export, kept across PrintPage calls so that each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private nRowPos As Short
    ''' <summary>
    ''' Set when the next row drawn must be preceded by a header row.
    ''' </summary>
    Private NewPage As Boolean
    Private nPageNo As Short
    ''' <summary>
    ''' Page total shown in the footer; it is worked out once, on page one, and reused on later
    ''' pages.
    ''' </summary>
    Private ToPage As String
    ''' <summary>
    ''' Per visible column, in display order: print left edge and width in hundredths of an inch,
    ''' and the column's runtime type, which chooses how its cells are drawn.
    ''' </summary>
    Private oColumnLefts As Integer()
    Private oColumnWidths As Integer()
    Private oColumnTypes As Object()


    ''' <summary>
    ''' Nudges the button down one pixel around a short Pause to look pressed, closes this form, and
    ''' then brings Form1 to the front.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        Me.Close()


        Form1.Show()
        Form1.Activate()
    End Sub


    ''' <summary>
    ''' Prints the grid in landscape on the printer named by SharePrinter, using the grid's font
    ''' name and size.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        'Report styling
        ReportsPrintSet()

        'Report styling
        PrintDocument1.PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName

        Dim MyFont As System.Drawing.Font
        MyFont = SharePrinter.Printer.Font

        SharePrinter.Printer.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeName(SharePrinter.Printer.Font, DataGridView1.Font.Name)
        SharePrinter.Printer.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeSize(SharePrinter.Printer.Font, DataGridView1.Font.SizeInPoints)

        MyFont = Nothing


        ' Must be set before Print, because page bounds for every PrintPage call derive from the
        ' default page settings.
        PrintDocument1.DefaultPageSettings.Landscape = True
        Dim oColumnCount As Integer = 0

        ' Counts only visible columns, since print layout skips hidden ones.
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            If (oColumn.Visible) Then
                oColumnCount = oColumnCount + 1
            End If
        Next

        ' ReDim n gives n+1 slots (indexes 0..n), so every visible column has a slot; these arrays
        ' must be sized here before Print, as PrintPage writes into them on page one.
        ReDim oColumnLefts(oColumnCount)
        ReDim oColumnWidths(oColumnCount)
        ReDim oColumnTypes(oColumnCount)

        ' Print runs synchronously, raising BeginPrint and then PrintPage repeatedly until
        ' HasMorePages is False.
        PrintDocument1.Print()

        SharePrinter.Printer.EndDoc()


    End Sub

    ''' <summary>
    ''' Loads every inventory item except the two excluded item ids, the same query as the first
    ''' filter option.
    ''' </summary>
    Private Sub Form3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CenterForm(Me)

        Dim SQLcommand As SQLiteCommand
        Dim SQLConnection As SQLiteConnection
        Dim SQLiteDataReader As SQLiteDataReader
        Dim SQLiteDataTable As DataTable

        ' Each load opens its own connection and closes it once the table is filled, so no
        ' connection stays open between filters.
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SQLConnection = New SQLiteConnection(SQLConnectionString)

        ' SalePrice is computed in SQL as cost plus a percentage markup, for example SupplyPrice
        ' 10.0 with Markup 25 gives 10 + 2.5 = 12.5.
        SQLcommand = New SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE itemid <> @ItemID1 and itemid <> @ItemID2", SQLConnection)
        ' Values are passed as parameters, so the two excluded item ids are compared as literal
        ' text.
        SQLcommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLcommand.Parameters.AddWithValue("@ItemID2", "TIP")

        SQLConnection.Open()
        SQLiteDataReader = SQLcommand.ExecuteReader()

        SQLiteDataTable = New DataTable(TableString)
        ' Load reads the whole reader into the table, so the reader and connection can be closed
        ' right after without affecting the bound grid.
        SQLiteDataTable.Load(SQLiteDataReader)
        BindingSource1.DataSource = SQLiteDataTable
        DataGridView1.DataSource = BindingSource1

        SQLiteDataReader.Close()
        SQLConnection.Close()

        ' Decimals1 picks two or three decimals for the sale price, for example 12.5 shows as
        ' 12.50 or 12.500.
        If Decimals1 = "2" Then
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        ' Columns are hidden after binding, because the grid's columns come from the freshly bound
        ' table; hidden columns are skipped by both printing and export.
        DataGridView1.Columns("SupplyPrice").Visible = False
        DataGridView1.Columns("DateSupplied").Visible = False
        DataGridView1.Columns("SupplierID").Visible = False

        DataGridView1.Columns("InvoicePath").Visible = False
        DataGridView1.Columns("markup").Visible = False
        DataGridView1.Columns("comm").Visible = False
        DataGridView1.Columns("ItemPicture").Visible = False
        DataGridView1.Columns("GenLocShippingInf").Visible = False

        DataGridView1.Columns("ExactLoc").Visible = False
        DataGridView1.Columns("Lsa").Visible = False
        DataGridView1.Columns("lsan").Visible = False
        DataGridView1.Columns("dtq").Visible = False
        DataGridView1.Columns("Expires").Visible = False
        ' Leaves no row selected after the reload.
        DataGridView1.ClearSelection()

    End Sub

    'Used in the event that the user needs to export information into an excel spreadsheet

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Builds a new visible Excel workbook: the current date in row 1, visible column headers
        ' in row 3 and one row per grid row from row 4.
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1

        ' Restarts the shared row cursor, which a previous print may have left at the end of the
        ' grid.
        nRowPos = 0
        ' CStr(Today) gives only the date, formatted for the current culture.
        Dim sToday As String = CStr(Today)

        'First lets open a new Excel Workbook and set some properties
        Dim ExcelObj As Object
        ' Late-bound automation, so every call below is resolved at run time against the installed
        ' Excel.
        ExcelObj = CreateObject("Excel.application")
        ExcelObj.Visible = True
        ExcelObj.Workbooks.Add()

        'Now we add our header, starting in cell [1,1] of our sheet
        ExcelObj.Cells(1, 1).Formula = "Date and time: "
        ExcelObj.cells(1, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        ExcelObj.Cells(1, 2).Formula = sToday
        ExcelObj.Cells(1, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

        'Now we will iterate through all header columns and add them as well
        Dim oColumn As DataGridViewColumn

        ' Excel columns are 1-based and advance only for visible grid columns, so exported columns
        ' stay packed with no gaps for hidden ones.
        Dim q As Integer = 1

        For Each oColumn In DataGridView1.Columns
            If oColumn.Visible Then
                ' Text format keeps header captions from being read as numbers or dates.
                ExcelObj.Cells(3, q).NumberFormat = "@"
                ExcelObj.Cells(3, q).Formula = oColumn.HeaderText
                ExcelObj.Cells(3, q).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                ExcelObj.Cells(3, q).Interior.ColorIndex = 15

                q = q + 1
            End If
        Next

        'And now we will iterate through all our data
        Dim oRow As DataGridViewRow
        Dim oCell As DataGridViewCell

        ' Grid row 0 lands on sheet row 4 (nRowPos + 4), just below the header row 3 and a blank
        ' row 2.
        While nRowPos < DataGridView1.Rows.Count
            oRow = DataGridView1.Rows(nRowPos)
            Dim p As Integer = 1
            For Each oCell In oRow.Cells


                If oCell.Visible Then
                    ' A DBNull value becomes an empty string here; the cell's raw value is used,
                    ' not its formatted display, so SalePrice is written without the N2/N3
                    ' rounding.
                    Dim s As String = oCell.Value.ToString
                    ExcelObj.Cells(nRowPos + 4, p).Formula = s
                    ExcelObj.Cells(nRowPos + 4, p).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    p += 1
                End If
            Next
            nRowPos += 1
        End While

        'To finish it up we will autofit all columns
        ExcelObj.Columns.EntireColumn.AutoFit()
    End Sub

    'These iMages function as a filter. In each of these ImgUnOpt gets hidden after images are clicked, and ImgOpt 
    Private Sub ImgUnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt2.Click
        ' Option 2 shows only rows with stock above zero; the chosen image is swapped to its
        ' selected form and the other two are reset.
        ImgUnOpt2.Visible = False
        ImgOpt2.Visible = True

        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True

        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True


        Dim SQLcommand As SQLiteCommand
        Dim SQLConnection As SQLiteConnection
        Dim SQLiteDataReader As SQLiteDataReader
        Dim SQLiteDataTable As DataTable

        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SQLConnection = New SQLiteConnection(SQLConnectionString)

        ' Same query as the load, but limited to positive stock; rows whose stock is NULL match
        ' neither this filter nor the stock <= 0 one.
        SQLcommand = New SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE stock > 0 and itemid <> @ItemID1 and itemid <> @ItemID2", SQLConnection)
        SQLcommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLcommand.Parameters.AddWithValue("@ItemID2", "TIP")

        SQLConnection.Open()
        SQLiteDataReader = SQLcommand.ExecuteReader()

        SQLiteDataTable = New DataTable(TableString)
        SQLiteDataTable.Load(SQLiteDataReader)
        BindingSource1.DataSource = SQLiteDataTable
        DataGridView1.DataSource = BindingSource1

        SQLiteDataReader.Close()
        SQLConnection.Close()

        If Decimals1 = "2" Then
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        DataGridView1.Columns("SupplyPrice").Visible = False
        DataGridView1.Columns("DateSupplied").Visible = False
        DataGridView1.Columns("SupplierID").Visible = False

        DataGridView1.Columns("InvoicePath").Visible = False
        DataGridView1.Columns("markup").Visible = False
        DataGridView1.Columns("comm").Visible = False
        DataGridView1.Columns("ItemPicture").Visible = False
        DataGridView1.Columns("GenLocShippingInf").Visible = False

        DataGridView1.Columns("ExactLoc").Visible = False
        DataGridView1.Columns("Lsa").Visible = False
        DataGridView1.Columns("lsan").Visible = False
        DataGridView1.Columns("dtq").Visible = False
        DataGridView1.Columns("Expires").Visible = False
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Option 3 shows only rows with zero or negative stock, with the same image swapping and
    ''' column setup as the other options.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt3.Click
        ImgUnOpt3.Visible = False
        ImgOpt3.Visible = True

        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True

        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True


        Dim SQLcommand As SQLiteCommand
        Dim SQLConnection As SQLiteConnection
        Dim SQLiteDataReader As SQLiteDataReader
        Dim SQLiteDataTable As DataTable

        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SQLConnection = New SQLiteConnection(SQLConnectionString)

        SQLcommand = New SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE stock <= 0 and itemid <> @ItemID1 and itemid <> @ItemID2", SQLConnection)
        SQLcommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLcommand.Parameters.AddWithValue("@ItemID2", "TIP")

        SQLConnection.Open()
        SQLiteDataReader = SQLcommand.ExecuteReader()

        SQLiteDataTable = New DataTable(TableString)
        SQLiteDataTable.Load(SQLiteDataReader)
        BindingSource1.DataSource = SQLiteDataTable
        DataGridView1.DataSource = BindingSource1

        SQLiteDataReader.Close()
        SQLConnection.Close()

        If Decimals1 = "2" Then
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        DataGridView1.Columns("SupplyPrice").Visible = False
        DataGridView1.Columns("DateSupplied").Visible = False
        DataGridView1.Columns("SupplierID").Visible = False

        DataGridView1.Columns("InvoicePath").Visible = False
        DataGridView1.Columns("markup").Visible = False
        DataGridView1.Columns("comm").Visible = False
        DataGridView1.Columns("ItemPicture").Visible = False
        DataGridView1.Columns("GenLocShippingInf").Visible = False

        DataGridView1.Columns("ExactLoc").Visible = False
        DataGridView1.Columns("Lsa").Visible = False
        DataGridView1.Columns("lsan").Visible = False
        DataGridView1.Columns("dtq").Visible = False
        DataGridView1.Columns("Expires").Visible = False
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Option 1 restores the unfiltered list, running the same query as the form load.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt1.Click
        ImgUnOpt1.Visible = False
        ImgOpt1.Visible = True

        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True

        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True

        Dim SQLcommand As SQLiteCommand
        Dim SQLConnection As SQLiteConnection
        Dim SQLiteDataReader As SQLiteDataReader
        Dim SQLiteDataTable As DataTable

        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SQLConnection = New SQLiteConnection(SQLConnectionString)

        SQLcommand = New SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE itemid <> @ItemID1 and itemid <> @ItemID2", SQLConnection)
        SQLcommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLcommand.Parameters.AddWithValue("@ItemID2", "TIP")

        SQLConnection.Open()
        SQLiteDataReader = SQLcommand.ExecuteReader()

        SQLiteDataTable = New DataTable(TableString)
        SQLiteDataTable.Load(SQLiteDataReader)
        BindingSource1.DataSource = SQLiteDataTable
        DataGridView1.DataSource = BindingSource1

        SQLiteDataReader.Close()
        SQLConnection.Close()

        If Decimals1 = "2" Then
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            Me.DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        DataGridView1.Columns("SupplyPrice").Visible = False
        DataGridView1.Columns("DateSupplied").Visible = False
        DataGridView1.Columns("SupplierID").Visible = False

        DataGridView1.Columns("InvoicePath").Visible = False
        DataGridView1.Columns("markup").Visible = False
        DataGridView1.Columns("comm").Visible = False
        DataGridView1.Columns("ItemPicture").Visible = False
        DataGridView1.Columns("GenLocShippingInf").Visible = False

        DataGridView1.Columns("ExactLoc").Visible = False
        DataGridView1.Columns("Lsa").Visible = False
        DataGridView1.Columns("lsan").Visible = False
        DataGridView1.Columns("dtq").Visible = False
        DataGridView1.Columns("Expires").Visible = False
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs once per print job before the first page and resets all paging state, so a second print
    ''' starts again from row 0 and page 1.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        'Set the printing format for the strings that we fit in columns
        oStringFormat = New StringFormat
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter

        'Instantiate our controls to draw into columns
        oStringFormatComboBox = New StringFormat
        ' Combo text is kept to one line and trimmed with an ellipsis, so it never spills below
        ' its row.
        oStringFormatComboBox.LineAlignment = StringAlignment.Center
        oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap
        oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter
        oButton = New Button
        oCheckbox = New CheckBox
        oComboBox = New ComboBox

        'Calculate the total width of the grid
        nTotalWidth = 0

        ' Widths are summed only over visible columns, matching the columns PrintPage lays out.
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            If oColumn.Visible Then
                nTotalWidth = nTotalWidth + oColumn.Width
            End If
        Next

        'Initialize the starting point when print begins
        nPageNo = 1
        ' Forces a header on the first page.
        NewPage = True
        nRowPos = 0
        '----------------------------------------------------------()

    End Sub

    ''' <summary>
    ''' Draws one page per call: it lays out columns on page one, then prints rows from nRowPos
    ''' until the next row would overflow the margin, and then asks for another page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono prints text in points whatever the page unit; points scaled to 1/100 inch keep text and lines together.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' A point is 1/72 inch, so scaling by 0.72 makes one drawing unit 1/100 inch, matching
        ' MarginBounds; a left margin of 100 becomes 72 points, one inch.
        e.Graphics.ScaleTransform(0.72F, 0.72F)

        'Y position of the next row to print
        Dim nTop As Short = e.MarginBounds.Top
        Dim nLeft As Short = e.MarginBounds.Left
        ' iCount indexes the column arrays; nCount counts rows drawn on this page only and
        ' restarts each call because it is a local.
        Dim iCount As Short = 0
        Dim nCount As Short = 0
        ' Static keeps the row height across the page calls, since it is measured only while page
        ' one is laid out.
        Static iRowSize As Short

        '----------------------------------------------------------()
        'On the first page, calculate the positions of each column

        If nPageNo = 1 Then

            For Each oColumn As DataGridViewColumn In DataGridView1.Columns
                If oColumn.Visible = True Then

                    'Calculate column width
                    Dim nWidth As Short = CShort((oColumn.Width * e.MarginBounds.Width / nTotalWidth))
                    'Calculate print height for text in a cell
                    iRowSize = CShort(e.Graphics.MeasureString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, nWidth).Height + 11)
                    'Assign column print positions
                    oColumnLefts(iCount) = nLeft
                    oColumnWidths(iCount) = nWidth
                    ' Stores the column class, not the cell value type; the dispatch below
                    ' compares these exactly.
                    oColumnTypes(iCount) = oColumn.GetType

                    'Add width to Left Position for next column
                    nLeft = nLeft + nWidth
                    iCount += 1
                End If

            Next

        End If

        '----------------------------------------------------------()
        'On all pages, print the rows

        While nRowPos < DataGridView1.Rows.Count
            Dim oRow As DataGridViewRow = DataGridView1.Rows(nRowPos)

            'Initialize variables
            Dim sValue As String

            '----------------------------------------------------------()
            'Check if the cell exceeds its sides on the page to generate a new page

            If nTop + 2 * iRowSize > e.MarginBounds.Height + e.MarginBounds.Top Then
                ' The footer gets this page's row count, which on page one sets the page total.
                DrawFooter(e, nCount)
                NewPage = True
                nPageNo += 1
                e.HasMorePages = True
                ' Returns without advancing nRowPos, so the row that did not fit is printed first
                ' on the next page.
                Exit Sub
            Else

                '----------------------------------------------------------()
                'Draw header on each new page

                If NewPage Then
                    'Draw Header
                    nTop = e.MarginBounds.Top
                    ' The header is redrawn from the top margin, and iCount restarts so it walks
                    ' the same column slots as the cells.
                    iCount = 0

                    For Each oColumn As DataGridViewColumn In DataGridView1.Columns
                        If oColumn.Visible Then

                            oStringFormat.Alignment = StringAlignment.Near
                            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(iCount), nTop, oColumnWidths(iCount), iRowSize))
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(iCount), nTop, oColumnWidths(iCount), iRowSize))
                            e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, New SolidBrush(DataGridView1.DefaultCellStyle.ForeColor), New RectangleF(oColumnLefts(iCount), nTop, oColumnWidths(iCount), iRowSize), oStringFormat)
                            iCount += 1
                        End If
                    Next
                    NewPage = False

                End If

                '----------------------------------------------------------()
                'Draw Columns Contents

                nTop += iRowSize
                iCount = 0
                For Each oCell As DataGridViewCell In oRow.Cells
                    If oCell.Visible Then
                        ' A DBNull value prints as an empty string.
                        sValue = oCell.Value.ToString

                        ' The Is checks match the exact column class, so a derived column type
                        ' matches no branch and gets only its border.
                        If oColumnTypes(iCount) Is GetType(DataGridViewTextBoxColumn) OrElse oColumnTypes(iCount) Is GetType(DataGridViewLinkColumn) Then

                            Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                e.Graphics.DrawString(sValue, oCell.InheritedStyle.Font, oBrush, New RectangleF(oColumnLefts(iCount), nTop, oColumnWidths(iCount), iRowSize), oStringFormat)
                            End Using

                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewButtonColumn) Then

                            oButton.Text = oCell.Value.ToString
                            oButton.Size = New Size(oColumnWidths(iCount), iRowSize)
                            ' The button is rendered off-screen at cell size and pasted as an
                            ' image at the cell's top-left.
                            Dim oBitmap As New Bitmap(oButton.Width, oButton.Height)
                            oButton.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(iCount), nTop))
                            oBitmap.Dispose()

                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewCheckBoxColumn) Then
                            ' A 14x14 box is centred in a white cell-sized bitmap; in a 200 by 30
                            ' cell it is drawn at (93, 8).
                            oCheckbox.Size = New Size(14, 14)
                            oCheckbox.Checked = CBool(oCell.Value)
                            Dim oBitmap As New Bitmap(oColumnWidths(iCount), iRowSize)
                            Dim oTempGraphics As Graphics = Graphics.FromImage(oBitmap)
                            oTempGraphics.FillRectangle(Brushes.White, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            oCheckbox.DrawToBitmap(oBitmap, New Rectangle(CInt((oBitmap.Width - oCheckbox.Width) / 2), CInt((oBitmap.Height - oCheckbox.Height) / 2), oCheckbox.Width, oCheckbox.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(iCount), nTop))
                            oTempGraphics.Dispose()
                            oBitmap.Dispose()

                        ElseIf (oColumnTypes(iCount) Is GetType(DataGridViewComboBoxColumn)) Then

                            ' The empty combo box is drawn first as a background, and then the
                            ' cell text is written over it.
                            oComboBox.Size = New Size(oColumnWidths(iCount), iRowSize)
                            Dim oBitmap As New Bitmap(oComboBox.Width, oComboBox.Height)
                            oComboBox.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height))
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(iCount), nTop))
                            oBitmap.Dispose()

                            Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                ' The text starts 1 unit in and is 16 units narrower than the
                                ' column, so it stays clear of the combo's right end.
                                e.Graphics.DrawString(oCell.Value.ToString, oCell.InheritedStyle.Font, oBrush, New RectangleF(CInt(oColumnLefts(iCount) + 1), nTop, CInt(oColumnWidths(iCount) - 16), iRowSize), oStringFormatComboBox)
                            End Using

                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewImageColumn) Then

                            'Try to draw cell image, otherwise draw nothing
                            Dim oCriteria As Rectangle = New Rectangle(CInt(oColumnLefts(iCount)), CInt(nTop), _
                            CInt(oColumnWidths(iCount)), CInt(iRowSize))
                            ' The image is centred at its own size and not scaled; a 100-wide
                            ' image in a 200-wide column starts 50 units in.
                            Dim sz As Size = CType(oCell.Value, Image).Size

                            e.Graphics.DrawImage(CType(oCell.Value, Image), _
                                oColumnLefts(iCount) + CInt(((oCriteria.Width - sz.Width) / 2)), _
                                nTop + CInt(((oCriteria.Height - sz.Height) / 2)), _
                                CType(oCell.Value, Image).Width, _
                                CType(oCell.Value, Image).Height)

                        End If

                        ' Every visible cell gets a black border, whatever its type.
                        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(iCount), nTop, oColumnWidths(iCount), iRowSize))
                        iCount += 1

                    End If
                Next

            End If

            ' Advances only after the row is drawn, so a page break never skips a row.
            nRowPos += 1
            nCount += 1

        End While

        '----------------------------------------------------------()
        'Draw the footer
        DrawFooter(e, nCount)
        ' Reached only when every row is printed, which ends the job.
        e.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Prints the print time at the left below the bottom margin, and "page of total" centred
    ''' beneath it.
    ''' </summary>
    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Integer)
        Dim sPageNo As String

        If nPageNo = 1 Then
            ' Computed on page one from its row count; for example, 95 rows with 40 on page one
            ' gives Ceiling(2.375) = 3, so the footers read "1 of 3", "2 of 3", "3 of 3".
            ToPage = Math.Ceiling(DataGridView1.Rows.Count / RowsPerPage).ToString
        End If

        sPageNo = nPageNo.ToString + " of " + ToPage
        ' The date line is 7 units below the margin and the page number is 31 below it; with a
        ' 1000-wide margin and 60-wide text, the number starts 470 units in from the left margin.
        e.Graphics.DrawString(Now.ToLongDateString + " " + Now.ToShortTimeString, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 7)
        e.Graphics.DrawString(sPageNo, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(sPageNo, DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)

    End Sub
    '----------------------------------------------------------()

End Class
