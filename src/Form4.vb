Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Lists inventory items with a computed sale price, filtered by the three option images. The list
''' can be printed over paged landscape sheets or exported to a new Excel workbook.
''' </summary>
Friend Class Form4
    Inherits System.Windows.Forms.Form
    Private oStringFormat As StringFormat
    Private oStringFormatComboBox As StringFormat
    Private oButton As Button
    Private oCheckbox As CheckBox
    Private oComboBox As ComboBox
    Private nTotalWidth As Short
    Private nRowPos As Short
    Private NewPage As Boolean
    Private nPageNo As Short
    Private ToPage As String
    ''' <summary>
    ''' Per visible column in print order: left edge, width and column Type. They are filled on page
    ''' 1 and reused on later pages.
    ''' </summary>
    Private oColumnLefts() As Integer
    Private oColumnWidths() As Integer
    Private oColumnTypes() As Object
    ''' <summary>
    ''' s is the row height used for the header row and for all data rows of a print run.
    ''' </summary>
    Private s As Short

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        'this button takes the user back to the main menu form

        Button17.Top = Button17.Top + 1 'moves the button 1 down
        ' The button moves down one pixel and back after the pause, giving a pressed look before
        ' the action runs.
        Pause(0.04) 'allows the system to pause for 0.04 of a second
        Button17.Top = Button17.Top - 1 'moves the button up again

        ' This form is closed before Form1 is shown and activated.
        Me.Close() 'the form is closed
        Form1.Show() 'form 1 is shown
        Form1.Activate() 'form 1 is made the active form
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'this button prints the details in the datagridview control

        Button1.Top = Button1.Top + 1 'moves the button 1 down
        Pause(0.04) 'allows the system to pause for 0.04 of a second
        Button1.Top = Button1.Top - 1 'moves the button up again

        ReportsPrintSet() 'sets the shared printer information
        PrintDocument1.PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName 'sets the printer name
        Dim oFont As Font = SharePrinter.Printer.Font 'creates a font object as the printer font
        SharePrinter.Printer.Font = FontChangeName(SharePrinter.Printer.Font, DataGridView1.Font.Name) 'makes the print name the same font as that of the datagridview control
        SharePrinter.Printer.Font = FontChangeSize(SharePrinter.Printer.Font, DataGridView1.Font.SizeInPoints) 'makes the printing font size the same as the datagridview control size
        oFont = Nothing 'cancels the font object
        ' Landscape must be set before Print so that MarginBounds in PrintPage reflect the
        ' landscape page.
        PrintDocument1.DefaultPageSettings.Landscape = True 'sets printing to landscape

        ' The count must be taken after the grid is bound, because hidden columns are excluded
        ' here and in PrintPage.
        Dim nColumnCount As Integer = 0 'variable for total columns
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns 'for each column in the datagridview control
            If oColumn.Visible = True Then nColumnCount += 1 'if the column is a visible column (so not the edit column) there are more columns, so the column count is increased by one
        Next
        ' ReDim(n) makes n + 1 slots, 0 to n. PrintPage fills slots 0 to n - 1 in visible-column
        ' order, so this count must use the same visibility test as that loop.
        ReDim oColumnLefts(nColumnCount) 'sets the columnlefts variable to store as many values as there are columns
        ReDim oColumnWidths(nColumnCount) 'sets the columnwidths variable to store as many values as there are columns
        ReDim oColumnTypes(nColumnCount) 'sets columntypes to store as many values as there are columns

        ' Print raises BeginPrint once, then PrintPage until HasMorePages is False.
        PrintDocument1.Print() 'prints the current document
        SharePrinter.Printer.EndDoc() 'ends the printing job - important!
    End Sub

    Private Sub Form4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'centres the form on the screen
        CenterForm(Me)

        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD" 'sets up the connection string
        Dim SQLiteConnection As New SQLite.SQLiteConnection(SQLConnectionString) 'sets up the connection

        'sets up the command to select all the items in the table from the database
        Dim SQLiteCommand As New SQLite.SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE itemid <> @ItemID1 and itemid <> @ItemID2", SQLiteConnection)
        'excludes deleted items and tips from the results
        SQLiteCommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        ' Rows whose itemid is NULL are also left out, because a comparison with NULL is never
        ' true in SQL.
        SQLiteCommand.Parameters.AddWithValue("@ItemID2", "TIP")

        SQLiteConnection.Open() 'opens the connection
        Dim SQLiteReader As SQLite.SQLiteDataReader = SQLiteCommand.ExecuteReader 'sqlitereader will read the commands from sqlitecommand
        Dim dt = New DataTable(TableString) 'the data table to store the items read
        dt.Load(SQLiteReader) 'load the data table with the database
        BindingSource1.DataSource = dt 'sets the datasource for binding source 1 to the table
        ' The grid builds its columns from the table's column names. Every name looked up below
        ' must exist in the query result, or Columns(name) returns Nothing and the following
        ' property access throws.
        DataGridView1.DataSource = BindingSource1 'sets the binding source for the datagridview
        ' The reader is closed only after dt.Load has read it fully.
        SQLiteReader.Close() 'closes the reader
        SQLiteConnection.Close() 'close the connection
        ' Only the exact string "2" selects two decimals. Any other value, including an empty one,
        ' gives three.
        If Decimals1 = "2" Then ''change the format of the numeric columns to match the decimal setting of the user
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        DataGridView1.Columns("comm").HeaderText = "Commission" 'changes the column header from comm to commission
        DataGridView1.Columns("ItemPicture").Visible = False 'makes the link picture column invisible
        DataGridView1.Columns("GenLocShippingInf").Visible = False 'makes the general location and shipping information column invisible
        DataGridView1.Columns("ExactLoc").Visible = False 'makes the exact location column invisible
        DataGridView1.Columns("Lsa").Visible = False 'makes the lowest shipping amount column invisible
        DataGridView1.Columns("lsan").Visible = False 'makes the lowest shipping amount for notlips column invisible
        DataGridView1.Columns("dtq").Visible = False 'makes the date to question column invisible
        DataGridView1.Columns("Expires").Visible = False 'makes the expires column invisible
        ' ClearSelection is called last, after all column changes.
        DataGridView1.ClearSelection() 'ensures nothing is selected by default

    End Sub

    ''' <summary>
    ''' Only the unselected images have click handlers, so clicking the option already chosen does
    ''' nothing. Each Opt/UnOpt pair shares one location, and exactly one image of each pair must
    ''' stay visible.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt2.Click
        'the show in stock option has been selected
        ImgUnOpt2.Visible = False 'make the non selected option for showing items in stock invisible (since it is now selected)
        ImgOpt2.Visible = True 'make the selected option for show items in stock visible (since it has been selected)
        ImgOpt1.Visible = False 'make the show all selected option invisible (since it is no longer selected)
        ImgUnOpt1.Visible = True 'make the non selected show all option visible (since it has now been un-selected)
        ImgOpt3.Visible = False 'make the show items out of stock selected option invisible (since it is no longer selected)
        ImgUnOpt3.Visible = True 'make the non selected show items out of stock option visible (since it has now been un-selected)
        'this region basically re-runs the form load event, except the select statement in the command selects only the items in stock from the database
        '=========================================================================================================================================
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD" 'database connection string with password
        Dim SQLiteConnection As New SQLite.SQLiteConnection(SQLConnectionString) 'the connection
        'the command to select all fields from the inventory table which are "in stock" (over zero)
        Dim SQLiteCommand As New SQLite.SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE stock > 0 and itemid <> @ItemID1 and itemid <> @ItemID2", SQLiteConnection)
        'excludes deleted items and tips from the results
        SQLiteCommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLiteCommand.Parameters.AddWithValue("@ItemID2", "TIP")
        SQLiteConnection.Open() 'open the connection
        Dim SQLiteReader As SQLite.SQLiteDataReader = SQLiteCommand.ExecuteReader 'sql reader is issued with the command
        Dim dt = New DataTable(TableString) 'data table to receive the data
        dt.Load(SQLiteReader) 'load the table
        BindingSource1.DataSource = dt 'set data source for the binding source
        DataGridView1.DataSource = BindingSource1 'set binding source for datagridview
        SQLiteReader.Close() 'close sql reader
        SQLiteConnection.Close() 'close connection
        ''change the format of the numeric columns to match the decimal setting of the user
        If Decimals1 = "2" Then
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If
        DataGridView1.Columns("comm").HeaderText = "Commission" 'changes the column header from comm to commission
        DataGridView1.Columns("ItemPicture").Visible = False 'makes the link picture column invisible
        DataGridView1.Columns("GenLocShippingInf").Visible = False 'makes the general location and shipping information column invisible
        DataGridView1.Columns("ExactLoc").Visible = False 'makes the exact location column invisible
        DataGridView1.Columns("Lsa").Visible = False 'makes the lowest shipping amount column invisible
        DataGridView1.Columns("lsan").Visible = False 'makes the lowest shipping amount for notlips column invisible
        DataGridView1.Columns("dtq").Visible = False 'makes the date to question column invisible
        DataGridView1.Columns("Expires").Visible = False 'makes the expires column invisible
        DataGridView1.ClearSelection() 'ensures nothing is selected by default
        '==========================================================================================================================================
    End Sub

    Private Sub ImgUnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt3.Click
        'the show out of stock option has been selected
        ImgUnOpt3.Visible = False 'make the non selected option for showing items out of stock invisible (since it is now selected)
        ImgOpt3.Visible = True 'make the selected option for show items out of stock visible (since it has been selected)
        ImgOpt1.Visible = False 'make the show all selected option invisible (since it is no longer selected)
        ImgUnOpt1.Visible = True 'make the non selected show all option visible (since it has now been un-selected)
        ImgOpt2.Visible = False 'make the show items in stock selected option invisible (since it is no longer selected)
        ImgUnOpt2.Visible = True 'make the non selected show items in stock option visible (since it has now been un-selected)
        'this region basically re-runs the form load event, except the select statement in the command selects only the items out of stock from the database
        ''=========================================================================================================================================
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD" 'database connection string with password
        Dim SQLiteConnection As New SQLite.SQLiteConnection(SQLConnectionString) 'the connection
        'the command to select all fields from the inventory table which are "out of stock" (zero or under)
        Dim SQLiteCommand As New SQLite.SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE stock <= 0 and itemid <> @ItemID1 and itemid <> @ItemID2", SQLiteConnection)
        'excludes deleted items and tips from the results
        SQLiteCommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLiteCommand.Parameters.AddWithValue("@ItemID2", "TIP")
        SQLiteConnection.Open() 'open the connection
        Dim SQLiteReader As SQLite.SQLiteDataReader = SQLiteCommand.ExecuteReader 'sql reader is issued with the command
        Dim dt = New DataTable(TableString) 'data table to receive the data
        dt.Load(SQLiteReader) 'load the table
        BindingSource1.DataSource = dt 'set data source for the binding source
        DataGridView1.DataSource = BindingSource1 'set binding source for datagridview
        SQLiteReader.Close() 'close sql reader
        SQLiteConnection.Close() 'close connection

        ''change the format of the numeric columns to match the decimal setting of the user
        If Decimals1 = "2" Then
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        DataGridView1.Columns("comm").HeaderText = "Commission" 'changes the column header from comm to commission
        DataGridView1.Columns("ItemPicture").Visible = False 'makes the link picture column invisible
        DataGridView1.Columns("GenLocShippingInf").Visible = False 'makes the general location and shipping information column invisible
        DataGridView1.Columns("ExactLoc").Visible = False 'makes the exact location column invisible
        DataGridView1.Columns("Lsa").Visible = False 'makes the lowest shipping amount column invisible
        DataGridView1.Columns("lsan").Visible = False 'makes the lowest shipping amount for notlips column invisible
        DataGridView1.Columns("dtq").Visible = False 'makes the date to question column invisible
        DataGridView1.Columns("Expires").Visible = False 'makes the expires column invisible
        DataGridView1.ClearSelection() 'ensures nothing is selected by default
        ''=========================================================================================================================================
    End Sub

    Private Sub ImgUnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt1.Click
        'the show all option has been selected
        ImgUnOpt1.Visible = False 'make the non selected option for showing all items invisible (since it is now selected)
        ImgOpt1.Visible = True 'make the selected option for show all items visible (since it has been selected)
        ImgOpt2.Visible = False 'make the show items in stock selected option invisible (since it is no longer selected)
        ImgUnOpt2.Visible = True 'make the non selected show items in stock option visible (since it has now been un-selected)
        ImgOpt3.Visible = False 'make the show items out of stock selected option invisible (since it is no longer selected)
        ImgUnOpt3.Visible = True 'make the non selected show items out of stock option visible (since it has now been un-selected)
        'this region basically re-runs the form load event, except the select statement in the command selects all items from the database
        '''=========================================================================================================================================
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD" 'database connection string with password
        Dim SQLiteConnection As New SQLite.SQLiteConnection(SQLConnectionString) 'the connection
        'the command to select all fields from the inventory table
        Dim SQLiteCommand As New SQLite.SQLiteCommand("SELECT *, (SupplyPrice + (SupplyPrice * Markup / 100)) as SalePrice FROM inventory WHERE itemid <> @ItemID1 and itemid <> @ItemID2", SQLiteConnection)
        'excludes deleted items and tips from the results
        SQLiteCommand.Parameters.AddWithValue("@ItemID1", "Deleted Item")
        SQLiteCommand.Parameters.AddWithValue("@ItemID2", "TIP")
        SQLiteConnection.Open() 'open the connection
        Dim SQLiteReader As SQLite.SQLiteDataReader = SQLiteCommand.ExecuteReader 'sql reader is issued with the command
        Dim dt = New DataTable(TableString) 'data table to receive the data
        dt.Load(SQLiteReader) 'load the table
        BindingSource1.DataSource = dt 'set data source for the binding source
        DataGridView1.DataSource = BindingSource1 'set binding source for datagridview
        SQLiteReader.Close() 'close sql reader
        SQLiteConnection.Close() 'close connection

        ''change the format of the numeric columns to match the decimal setting of the user
        If Decimals1 = "2" Then
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N2"
        Else
            DataGridView1.Columns("SupplyPrice").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("SalePrice").DefaultCellStyle.Format = "N3"
        End If

        DataGridView1.Columns("comm").HeaderText = "Commission" 'changes the column header from comm to commission
        DataGridView1.Columns("ItemPicture").Visible = False 'makes the link picture column invisible
        DataGridView1.Columns("GenLocShippingInf").Visible = False 'makes the general location and shipping information column invisible
        DataGridView1.Columns("ExactLoc").Visible = False 'makes the exact location column invisible
        DataGridView1.Columns("Lsa").Visible = False 'makes the lowest shipping amount column invisible
        DataGridView1.Columns("lsan").Visible = False 'makes the lowest shipping amount for notlips column invisible
        DataGridView1.Columns("dtq").Visible = False 'makes the date to question column invisible
        DataGridView1.Columns("Expires").Visible = False 'makes the expires column invisible
        DataGridView1.ClearSelection() 'ensures nothing is selected by default
        '''=========================================================================================================================================
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'Create string formatting options 
        oStringFormat = New StringFormat() 'create a new string format object
        oStringFormat.Alignment = StringAlignment.Near 'string alignment is near the rectangle
        oStringFormat.LineAlignment = StringAlignment.Center 'makes the lines in the print document centered
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter

        oStringFormatComboBox = New StringFormat() 'create a new string format object for the combo boxes
        oStringFormatComboBox.LineAlignment = StringAlignment.Center 'align the objects within the combo boxes in the center
        oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap 'text in the combo boxes is not wrapped
        oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter 'set trimming for the combo boxes

        oButton = New Button() 'creates a new button object
        oCheckbox = New CheckBox() 'create a new checkbox object
        oComboBox = New ComboBox() 'create a new combobox object

        ' The total covers only visible columns and is the divisor for every printed column width.
        nTotalWidth = 0 'set the total width of the datagridview columns to nothing
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns 'for each column in the datagridview
            If oColumn.Visible = True Then nTotalWidth += oColumn.Width 'if the column is visible, increase the total width of the datagridview by that amount
        Next
        ' These fields carry state between PrintPage calls, so they are reset at the start of each
        ' print run.
        nPageNo = 1 'ensure the page number starts at 1
        NewPage = True 'ask for a new page
        nRowPos = 0 'make the row number (position) 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono prints text in points whatever the page unit; points scaled to 1/100 inch keep text and lines together.
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim oColumnTotalWidth As Short 'set up column total width variable
        Dim nRowsPerPage As Short 'set up the number of rows per page variable
        Dim nTopMargin As Short = e.MarginBounds.Top 'set the variable for the margin bounds top to e.margin bounds top
        Dim nLeftMargin As Short = e.MarginBounds.Left 'set the variable for the margin bounds left to e.margin bounds left
        Dim iCount As Short = 0 'sets the icount (column counter) variables to 0
        'Print Column Headers 
        If nPageNo = 1 Then 'if the page number is 1
            For Each oColumn As DataGridViewColumn In DataGridView1.Columns 'for each column in the visible datagridview 'if the column is visible 
                If oColumn.Visible Then
                    ' Each printed column keeps its share of the on-screen width, scaled to the
                    ' printable width. For example, a 100-pixel column out of 800 visible pixels
                    ' on a 1000-unit margin width prints 125 wide. The Short result is rounded, so
                    ' the printed widths need not add up exactly to the margin width.
                    oColumnTotalWidth = oColumn.Width * e.MarginBounds.Width / nTotalWidth 'column total width is found to be the column width *  e.margin bounds width / ntotalwidth
                    ' s is overwritten for every visible column, so the height of the last visible
                    ' column's header, plus 11, becomes the height of the header row and of every
                    ' data row on every page.
                    s = e.Graphics.MeasureString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, oColumnTotalWidth).Height + 11 'the document height is found to be the actual height +11
                    oColumnLefts(iCount) = nLeftMargin 'new column lefts is column lefts (icount) = nleftmargin
                    oColumnWidths(iCount) = oColumnTotalWidth 'new column widths is column widths (icount) = ColumnTotalWidths
                    oColumnTypes(iCount) = oColumn.GetType() 'new column types is column types (icount) = column type
                    nLeftMargin += oColumnTotalWidth 'increase the left margin accordingly
                    iCount += 1 'increase the number of columns (actually extra columns as they are added)
                End If
            Next
        End If
        'Print Columns 
        While nRowPos < DataGridView1.Rows.Count 'while the nrowpos (number of rows) is less than the total number of visible rows
            Dim oRow As DataGridViewRow = DataGridView1.Rows(nRowPos) 'the row will be the current accessed row of the datagridview
            ' The page-full test runs before the row is drawn. A row that would cross the bottom
            ' margin is left at nRowPos and becomes the first row of the next page.
            If nTopMargin + 2 * s > e.MarginBounds.Height + e.MarginBounds.Top Then 'if the next row would end below the bottom margin (ie at the end of the page)
                DrawFooter(e, nRowsPerPage) 'draw the page footer with the number of rows per page
                NewPage = True 'new page is required so make newpage true
                nPageNo += 1 'increase the page number to the next
                e.HasMorePages = True 'there are more pages to printthe loop continues
                ' nRowPos is not advanced on this path, so the next PrintPage call starts with the
                ' row that did not fit.
                Exit Sub 'exit the routine
            Else 'otherwise
                ' NewPage is True at the start of the run and after each page break, so the title
                ' and column headers repeat on every page.
                If NewPage Then 'if a new page is required (the header has to be printed even if a new page is being used for other data)
                    ' Draw Header
                    e.Graphics.DrawString(Me.Text, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top - e.Graphics.MeasureString(Me.Text, Me.Font, e.MarginBounds.Width).Height - 13) 'print the form name at the top where the datagridview columns are typically
                    'text ,font, brush type, x coord, y coord
                    'Draw Columns
                    nTopMargin = e.MarginBounds.Top 'topmargin is the margin bounds top
                    iCount = 0 'column count is 0
                    For Each oColumn As DataGridViewColumn In DataGridView1.Columns 'for each column in the datagridview 
                        If oColumn.Visible Then 'if the column is visible
                            oStringFormat.Alignment = StringAlignment.Near 'align the text near in the cell
                            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(iCount), nTopMargin, oColumnWidths(iCount), s)) 'fill the rectangle drawn with light gray colour
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(iCount), nTopMargin, oColumnWidths(iCount), s)) 'create the rectangle with black lines
                            e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, New SolidBrush(DataGridView1.DefaultCellStyle.ForeColor), New RectangleF(oColumnLefts(iCount), nTopMargin, oColumnWidths(iCount), s), oStringFormat) 'draw the string of the items from each appropriate column into the rectangle
                            'text, font, brush colour, rectangle to print into, format to print it under
                            iCount += 1 'increase the icount to add another column
                        End If
                    Next
                    NewPage = False 'newpage is no longer required
                End If
                ' Draw Columns Contents 
                nTopMargin += s 'increase the topmargin by the document height
                ' nTopMargin was moved down by one row height just before this, so the first data
                ' row sits directly under the header row.
                iCount = 0 'column count is 0
                For Each oCell As DataGridViewCell In oRow.Cells 'for each of the cells in the row
                    If oCell.Visible Then 'if the cell is visible
                        ' Printing also uses the raw value, so prices print without the grid's
                        ' N2/N3 format. Null database fields arrive as DBNull and print as an
                        ' empty string.
                        Dim oCellText As String = oCell.Value.ToString() 'ocelltext (for printing to paper) is the cell value converted into a string

                        If oColumnTypes(iCount) Is GetType(DataGridViewTextBoxColumn) OrElse oColumnTypes(iCount) Is GetType(DataGridViewLinkColumn) Then 'if the column type attaches to the text books 
                            Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                e.Graphics.DrawString(oCellText, oCell.InheritedStyle.Font, oBrush, New RectangleF(oColumnLefts(iCount), nTopMargin, oColumnWidths(iCount), s), oStringFormat)
                            End Using
                            'create the cell
                            'text, font, background colour, rectangle to print into, format to print 
                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewButtonColumn) Then 'otherwise if the column type references a button column type
                            oButton.Text = oCell.Value.ToString() 'set the button text to the button column values
                            oButton.Size = New Size(oColumnWidths(iCount), s) 'set the button size (oclumn width, height of document)
                            Dim oBitmap As New Bitmap(oButton.Width, oButton.Height) 'create a new bitmap object
                            ' The shared button is resized per cell and drawn off screen to a
                            ' bitmap, then copied onto the page.
                            oButton.DrawToBitmap(oBitmap, New Rectangle(0, 0, oBitmap.Width, oBitmap.Height)) 'since a button cannot be painted on the cell it needs to be generated as a bitmap object and then drawn into the cell image
                            'specify the function used to draw a bitmapand then the rectangle coordinates to print into
                            e.Graphics.DrawImage(oBitmap, New Point(oColumnLefts(iCount), nTopMargin)) 'draws the location from where to draw the datagridview object from
                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewCheckBoxColumn) Then 'otherwise if the column type references a checkbox 
                            oCheckbox.Size = New Size(14, 14) 'checkbox size
                            oCheckbox.Checked = CBool(oCell.Value) 'set the status of the check box (check the database)
                            Dim oTempBitmap As New Bitmap(oColumnWidths(iCount), s) 'create a temporary bitmap
                            Dim temp = System.Drawing.Graphics.FromImage(oTempBitmap) 'get the contents of the temporary bitmap
                            temp.FillRectangle(Brushes.White, New Rectangle(0, 0, oTempBitmap.Width, oTempBitmap.Height)) 'specify the descriptors of the rectangle and colour for the bitmap
                            ' The checkbox is centred in the cell image. For a 120 by 30 cell, the
                            ' 14 by 14 box is placed at (53, 8).
                            oCheckbox.DrawToBitmap(oTempBitmap, New Rectangle(CInt((oTempBitmap.Width - oCheckbox.Width) / 2), CInt((oTempBitmap.Height - oCheckbox.Height) / 2), oCheckbox.Width, oCheckbox.Height)) 'add the checkbox onto the bitmap
                            e.Graphics.DrawImage(oTempBitmap, New Point(oColumnLefts(iCount), nTopMargin)) 'draw the checkbox onto the bitmap
                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewComboBoxColumn) Then 'otherwise if the column type has to reference a combobox
                            oComboBox.Size = New Size(oColumnWidths(iCount), s) 'set the size of the combobox
                            Dim oTempBitmap As New Bitmap(oComboBox.Width, oComboBox.Height) 'create a new temporary bitmap
                            oComboBox.DrawToBitmap(oTempBitmap, New Rectangle(0, 0, oTempBitmap.Width, oTempBitmap.Height)) 'add the combobox image to the bitmap
                            ' The value text is drawn over the combo box image in a rectangle 16
                            ' narrower, keeping it clear of the drop-down arrow.
                            e.Graphics.DrawImage(oTempBitmap, New Point(oColumnLefts(iCount), nTopMargin)) 'draw the bitmap image of the combobox to the location from where the datagridview object will start
                            ''create the cell
                            e.Graphics.DrawString(oCell.Value.ToString(), oCell.InheritedStyle.Font, New SolidBrush(oCell.InheritedStyle.ForeColor), New RectangleF(oColumnLefts(iCount) + 1, nTopMargin, oColumnWidths(iCount) - 16, s), oStringFormatComboBox)
                            'text, font, background colour, rectangle to print into, format to print 
                        ElseIf oColumnTypes(iCount) Is GetType(DataGridViewImageColumn) Then 'otherwise if the column type has to reference an image
                            Dim oCellSize As New Rectangle(oColumnLefts(iCount), nTopMargin, oColumnWidths(iCount), s) 'detirmine the cell size
                            Dim oImageSize As Size = CType(oCell.Value, Image).Size 'detirmine the image size
                            ' The image is centred at its own size and not scaled. A 40 by 20
                            ' image in a 100 by 30 cell starts 30 across and 5 down.
                            e.Graphics.DrawImage(oCell.Value, New Rectangle(oColumnLefts(iCount) + CInt(((oCellSize.Width - oImageSize.Width) / 2)), nTopMargin + CInt(((oCellSize.Height - oImageSize.Height) / 2)), CType(oCell.Value, Image).Width, CType(oCell.Value, Image).Height))
                            'draw the cell given the arguments
                        End If
                        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(iCount), nTopMargin, oColumnWidths(iCount), s))
                        'draw the cell and give it black lines
                        iCount += 1 'add another column to the next pass
                    End If
                Next

            End If

            ' nRowPos advances only after the row has been drawn on this page.
            nRowPos += 1 'add another row to the next pass
            ' nRowsPerPage is a local that starts at 0 on each page, so it counts only the rows
            ' printed on the current page.
            nRowsPerPage += 1 'add another row to the next pass
        End While
        ' The last page gets its footer here, since the loop's page-break branch never runs for
        ' it.
        DrawFooter(e, nRowsPerPage) 'draws the footer with the number of rows per page added to the arguments

        e.HasMorePages = False 'the operation is complete so no more pages to print are available
    End Sub
    ''the method dealing with the footer
    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Integer)
        If nPageNo = 1 Then 'if the page number is 1
            ' The total page count is fixed from page 1's row count and not recomputed later. For
            ' example, 95 rows with 30 on page 1 gives ceiling(3.17) = 4. When everything fits on
            ' page 1, RowsPerPage equals the row count and the total is 1.
            ToPage = Math.Ceiling(DataGridView1.Rows.Count / RowsPerPage).ToString() 'topage is the math ceiling of the number of rows divided by the number of rows per page converted into a string
        End If 'if the page number has changed this code is not called


        ' This produces strings such as "2 of 4". The date is drawn 7 units and the centred page
        ' text 31 units below the bottom margin.
        Dim PageString As String = nPageNo.ToString() & " of " & ToPage 'the page string is the page number converted into a string and then 'of' added to this and added to the total number of pages to print
        'Left Align - Date and Time 
        e.Graphics.DrawString(Now.ToLongDateString() & " " & Now.ToShortTimeString(), DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 7) 'left align the date and time on the sheet according to the printer setttings
        'e,text, font (datagridview), brushes, margins, x and y coords
        'Center  - Page No. Info 
        e.Graphics.DrawString(PageString, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(PageString, DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31) 'center  the page info and put it in the centre of the page at the bottom


    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1 'moves the button 1 down
        Pause(0.04) 'allows the system to pause for 0.04 of a second
        Button20.Top = Button20.Top - 1 'moves the button up again

        ' nRowPos is shared with printing, and a finished print leaves it at Rows.Count. Without
        ' this reset the export loop below would write no data rows.
        nRowPos = 0 ' next row to print = first row

        Dim day As String = Today 'the date of today is recorded as day
        Dim xlApp As Object
        ' The Excel object is late bound. CreateObject throws if no Excel COM class is registered
        ' on the machine.
        xlApp = CreateObject("Excel.application") 'starts up a new excel application
        ' Excel is shown before filling, and Quit is never called here, so the workbook stays open
        ' for the user.
        xlApp.Visible = True 'the application can be seen
        xlApp.Workbooks.Add() ''adds a new workbook to the application
        xlApp.Cells(1, 1).Formula = "Date and time: " 'insert a string into cell 1,1
        xlApp.cells(1, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous ''sets the cell borders
        xlApp.Cells(1, 2).Formula = day 'insert the date of today into its correct cell
        xlApp.Cells(1, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous 'sets the cell borders

        Dim col = 1 'set the column counter variable to 1
        'this first part is for entering the columns/headers into excel
        For Each dgvc As DataGridViewColumn In Me.DataGridView1.Columns 'for each column in the datagridview
            If dgvc.Visible = True Then 'if the column is not the edit column
                ' The text format is applied only to the header row 3. Data cells keep Excel's
                ' default format.
                xlApp.cells(3, col).NumberFormat = "@" 'makes the excel cell as a nvarchar format instead of general- to overcome cutting off long strings
                xlApp.cells(3, col).Formula = dgvc.HeaderText 'insert the column header into the appropriate cell
                xlApp.cells(3, col).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous 'sets the cell borders
                xlApp.cells(3, col).Interior.ColorIndex = 15 'make the cell headers grey
                col += 1 'increase the number of columns
            End If
        Next

        Dim rowe As DataGridViewRow ''creates an object for a data grid view row
        Dim colf As Integer ''integer for the row column
        Dim rowform As String ''string for the row values
        Dim celle As DataGridViewCell ''creates an object for the datagrid view cell
        'this part is for entering the rows/values into excel
        While nRowPos < DataGridView1.Rows.Count 'while the row counter is less than the number of rows in the datagridview
            rowe = DataGridView1.Rows(nRowPos) 'set the row of the datagridview to insert as the current row position
            colf = 1 ''set the column value to one
            ' colf advances only for visible cells, so each value lands under the header written
            ' for the same visible column.
            For Each celle In rowe.Cells 'for each cell in the row
                If celle.Visible = True Then ' if the cell is the in a column which is visible
                    ' The raw cell value is exported, not the N2/N3 display format. DBNull becomes
                    ' an empty string. Because it is written through Formula, Excel parses
                    ' numeric-looking text as numbers, and text starting with = as a formula.
                    rowform = celle.Value.ToString ''the row values are the cell value convert into a string
                    ' Excel rows are offset by 4: row 1 holds the date, row 2 is blank and row 3
                    ' holds the headers. Grid row 0 lands in Excel row 4, grid row 9 in row 13.
                    xlApp.Cells(nRowPos + 4, colf).Formula = rowform ''insert the cell value into the matching excel cell
                    xlApp.cells(nRowPos + 4, colf).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous ''sets the cell borders
                    colf += 1 'add a column to the numbers of columns
                End If
            Next
            nRowPos = nRowPos + 1 'add a row to the number of rows on the next pass
        End While
        ' AutoFit runs once after all rows are written, so the widths cover every value.
        xlApp.Columns.EntireColumn.AutoFit() 'auto fit the columns of the excel spreadsheet to look better
    End Sub
End Class
