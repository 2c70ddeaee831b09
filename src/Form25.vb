' Builds sales reports from a SQLite database into DataGridView1 for a date range, then exports
' the grid to a new Excel workbook or prints it as landscape pages. Two groups of image pairs act
' as option buttons. The first picks the subject (items, customers, employees or classes). The
' second picks either a summary over every entry of that subject or a detail listing for the one
' entry chosen in Combo1, which is refilled from the database whenever the subject changes.
' Button17 runs the queries and fills the grid, while Button19 and Button18 only read what the
' grid already holds. Printing shares the class fields with the print events: Button18 sizes the
' column arrays, BeginPrint resets the counters, and each PrintPage call resumes from nRowPos,
' which the Excel export also uses as its row counter.
Imports System.Data.SQLite
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Excel = Microsoft.Office.Interop.Excel
Partial Friend Class Form25
    Inherits System.Windows.Forms.Form
    '-----Begin of Print Process for the user form------

    Dim oStringFormat As StringFormat
    ''' <summary>
    ''' Used only for the value text drawn over rendered combo box cells; NoWrap keeps a long value
    ''' on one line, cut with an ellipsis instead of wrapping under the drawn control.
    ''' </summary>
    Dim oStringFormatComboBox As StringFormat

    ''' <summary>
    ''' Offscreen controls created in BeginPrint and reused for every button, check box and combo
    ''' box cell; each is resized and drawn into a bitmap rather than shown on the form.
    ''' </summary>
    Dim oButton As Button
    Dim oCheckbox As CheckBox
    Dim oComboBox As ComboBox

    ''' <summary>
    ''' Sum of the visible column widths in screen pixels, computed in BeginPrint; PrintPage divides
    ''' each width by it to get a proportional share of the printable width. Int16 holds at most
    ''' 32767, so the visible columns together must stay below that.
    ''' </summary>
    Dim nTotalWidth As Int16
    ''' <summary>
    ''' Index of the next grid row to output. It keeps its value between PrintPage calls so each
    ''' page resumes where the last stopped, and Button19 reuses it as its loop counter after
    ''' resetting it to zero; BeginPrint also resets it.
    ''' </summary>
    Dim nRowPos As Int16
    ''' <summary>
    ''' True when the next printed row must be preceded by the column header band; set in BeginPrint
    ''' and whenever a page break is taken, and cleared once the header is drawn.
    ''' </summary>
    Dim NewPage As Boolean

    ''' <summary>
    ''' Current page number, set to 1 in BeginPrint; page 1 is where column geometry is measured and
    ''' where DrawFooter fixes the total page count.
    ''' </summary>
    Dim nPageNo As Int16
    ''' <summary>
    ''' Total page count as text, computed once by DrawFooter on page 1 and reused in every later
    ''' footer of the same job.
    ''' </summary>
    Dim ToPage As String

    ''' <summary>
    ''' Per visible column, in display order: the left edge and width in page units, filled on page
    ''' 1 and read for every later row and page. Button18 ReDims these arrays to the visible column
    ''' count before printing, which leaves one spare slot at the end.
    ''' </summary>
    Dim oColumnLefts() As Integer
    Dim oColumnWidths() As Integer
    ''' <summary>
    ''' Runtime type of each visible column, compared with GetType in PrintPage to choose how that
    ''' column's cells are rendered.
    ''' </summary>
    Dim oColumnTypes() As Object
    '-----End of Printing Process of User Form------

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        ' Prints the grid through PrintDocument1 on the device that SharePrinter.Printer names, in
        ' landscape, after sizing the column arrays that PrintPage fills on its first page.
        Dim nCount As Integer
        Dim cb As DataGridViewColumn


        ' Nudges the button down one pixel, waits through Pause, then moves it back, giving a
        ' short pressed motion; the same three lines open each button handler in this form.
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        ' ReportsPrintSet runs before the printer name is copied, so whatever device
        ' SharePrinter.Printer names after that call is the one PrintDocument1 targets.
        ReportsPrintSet()
        PrintDocument1.PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName


        ' The printer font takes the grid's font name and size; PrintPage itself draws headers
        ' with the grid's DefaultCellStyle font and cells with each cell's inherited font.
        SharePrinter.Printer.Font = VB6.FontChangeName(SharePrinter.Printer.Font, DataGridView1.Font.Name)
        SharePrinter.Printer.Font = VB6.FontChangeSize(SharePrinter.Printer.Font, DataGridView1.Font.SizeInPoints)

        ' Landscape gives a wider MarginBounds, and since PrintPage scales columns to the margin
        ' width, each column gets more room on paper.
        PrintDocument1.DefaultPageSettings.Landscape = True

        ' Counts only visible columns, because PrintPage stores geometry only for visible ones.
        ' ReDim with nCount gives upper bound nCount, so with 4 visible columns indices 0 to 4
        ' exist and 0 to 3 are used.
        nCount = 0
        For Each cb In DataGridView1.Columns
            If cb.Visible Then nCount = nCount + 1
        Next

        ReDim oColumnLefts(nCount)
        ReDim oColumnWidths(nCount)
        ReDim oColumnTypes(nCount)
        ' Print runs BeginPrint and then PrintPage once per page until HasMorePages is False; the
        ' three arrays must be sized before this call because page 1 writes into them.
        PrintDocument1.Print()

        ' Closes the SharePrinter document once PrintDocument1 has finished all of its pages.
        SharePrinter.Printer.EndDoc()
    End Sub

    ''' <summary>
    ''' Resets the form to its start state: items subject, summary mode, an empty hidden Combo1,
    ''' both dates set to today and the grid emptied. Unlike a click on ImgUnOpt1 it does not reload
    ''' Combo1, which stays hidden in summary mode anyway.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1

        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        ImgOpt5.Visible = True
        ImgUnOpt5.Visible = False
        ImgOpt6.Visible = False
        ImgUnOpt6.Visible = True

        Combo1.Text = ""
        Combo1.Visible = False
        Label1.Visible = False


        ' Today is turned into text in the current culture's short date form, which IsDate in
        ' Button17 parses back into a Date.
        Text2.Text = Today
        Text3.Text = Today
        If (DataGridView1.RowCount > 0) Then
            DataGridView1.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Closes this report form and brings Form1 back to the front.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1

        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub


    Private Sub Form25_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Frm As Form
        Frm = Me
        ' Centres the form, then selects the items subject through its click handler so Combo1 is
        ' filled with item ids before the user sees the form.
        CenterForm(Frm)
        Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())

        Text2.Text = Today
        Text3.Text = Today
        ' RefreshLabel1 runs again after the click handler, so Combo1.Text, which the handler left
        ' as its prompt, ends up empty on load.
        Call RefreshLabel1()

        ' Both calendars start hidden; clicking a date box shows the calendar that writes into it.
        MonthView1.Visible = False
        MonthView2.Visible = False
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        ' Copies the visible grid columns and rows into a new, visible Excel workbook through
        ' late-bound COM automation: today's date in row 1, headers in row 3 and grid rows from
        ' row 4. Only visible cells are written, so the sheet matches what the grid shows and what
        ' printing outputs.
        Dim todaytime As String
        Dim appExcel As Object
        Dim ColumnNo As Integer
        Dim cv As DataGridViewColumn

        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        ' nRowPos is shared with printing, so it must be reset here before it serves as the row
        ' counter.
        nRowPos = 0

        todaytime = Today

        ' CreateObject starts Excel through COM and fails if Excel is not installed. Making it
        ' visible before filling lets the user watch the cells being written.
        appExcel = CreateObject("Excel.application")
        appExcel.Visible = True
        appExcel.Workbooks.Add()

        appExcel.Cells(1, 1).Formula = "Date and time: "
        appExcel.cells(1, 1).Borders.Value = Excel.XlLineStyle.xlContinuous

        appExcel.Cells(1, 2).Formula = todaytime
        appExcel.Cells(1, 2).Borders.Value = Excel.XlLineStyle.xlContinuous
        ColumnNo = 1
        ' ColumnNo advances only for visible columns, so hidden grid columns leave no gaps between
        ' sheet columns.
        For Each cv In DataGridView1.Columns
            If cv.Visible _
            Then
                ' NumberFormat "@" marks the header cell as text, so Excel keeps the header as
                ' typed instead of converting text that looks like a number or date.
                appExcel.Cells(3, ColumnNo).NumberFormat = "@"
                appExcel.Cells(3, ColumnNo).Formula = cv.HeaderText
                appExcel.Cells(3, ColumnNo).Borders.Value = Excel.XlLineStyle.xlContinuous
                appExcel.Cells(3, ColumnNo).Interior.ColorIndex = 15

                ColumnNo = ColumnNo + 1
            End If
        Next

        ' Grid row nRowPos goes to sheet row nRowPos + 4. For example, row 0 lands on sheet row 4,
        ' just below the header row 3 and the empty row 2.
        Do While nRowPos < DataGridView1.Rows.Count
            Dim r As DataGridViewRow
            Dim c As DataGridViewCell
            Dim sCellVal As String
            r = DataGridView1.Rows.Item(nRowPos)
            ColumnNo = 1
            For Each c In r.Cells
                If (c.Visible) Then
                    ' Empty cells still get an empty, bordered sheet cell and still advance
                    ' ColumnNo, so later values in the row stay under their own headers.
                    If (c.Value <> Nothing) Then
                        sCellVal = c.Value.ToString
                        appExcel.Cells(nRowPos + 4, ColumnNo).Formula = sCellVal
                        appExcel.Cells(nRowPos + 4, ColumnNo).Borders.Value = Excel.XlLineStyle.xlContinuous
                        ColumnNo = ColumnNo + 1
                    Else
                        sCellVal = ""
                        appExcel.Cells(nRowPos + 4, ColumnNo).Formula = sCellVal
                        appExcel.Cells(nRowPos + 4, ColumnNo).Borders.Value = Excel.XlLineStyle.xlContinuous
                        ColumnNo = ColumnNo + 1
                    End If
                End If
            Next

            nRowPos = nRowPos + 1
        Loop


        ' AutoFit widens every sheet column to its longest value once all cells are written.
        appExcel.Columns.EntireColumn.AutoFit()
    End Sub


    ''' <summary>
    ''' MonthView1 feeds Text3, the from date, and MonthView2 feeds Text2, the to date. Picking a
    ''' date writes it into its box and hides the calendar again.
    ''' </summary>
    Private Sub MonthView1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
        Text3.Text = MonthView1.SelectionStart.Date
        MonthView1.Visible = False
    End Sub

    Private Sub MonthView2_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView2.DateSelected
        Text2.Text = MonthView2.SelectionStart.Date
        MonthView2.Visible = False
    End Sub

    ''' <summary>
    ''' Selects the items subject. It shows the selected image of pair 1 and the unselected images
    ''' of pairs 2 to 4, leaving ImgOpt1 as the visible selected image that RefreshLabel1 and
    ''' Button17 test first. Combo1 is then refilled with every itemid the query returns.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        ' RefreshLabel1 runs after the visibility change so Label1 takes the items caption and
        ' Combo1.Text is cleared.
        Call RefreshLabel1()

        Combo1.Items.Clear()
        ' Combo1 is filled with SQLConnectionString and SqlCommandString as they stand right after
        ' OpenInventory, the same globals Button17 reads after the same call.
        OpenInventory()
        Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

        Connection.Open()
        Dim Rd As SQLiteDataReader = Command.ExecuteReader()

        ' BeginUpdate holds off repainting while items are added one by one; EndUpdate repaints
        ' once at the end.
        Combo1.BeginUpdate()
        While Rd.Read()
            Combo1.Items.Add(Rd("itemid"))
        End While

        Combo1.EndUpdate()
        Rd.Close()
        Connection.Close()
        ' The prompt is placed after loading. Button17 sends Combo1.Text as a query parameter, so
        ' a detail report run with the prompt still showing finds rows only if a record holds that
        ' same text; a detail query with no rows leaves the grid empty without a message.
        Combo1.Text = "Select Item"

    End Sub

    ''' <summary>
    ''' Selects the customers subject and fills Combo1 with FName and Lname joined by one space. The
    ''' customer detail report matches that exact text against fname || ' ' || lname, so the two
    ''' must keep the same form.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        Call RefreshLabel1()

        Combo1.Items.Clear()
        OpenCustomer()
        Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

        Connection.Open()
        Dim Rd As SQLiteDataReader = Command.ExecuteReader()

        Combo1.BeginUpdate()
        While Rd.Read()
            Combo1.Items.Add(Rd("FName") & " " & Rd("Lname"))
        End While

        Combo1.EndUpdate()
        Rd.Close()
        Connection.Close()
        Combo1.Text = "Select Item"
    End Sub

    ''' <summary>
    ''' Selects the employees subject and fills Combo1 with empFN and empLn joined by one space, the
    ''' same form the employee detail query builds with empfn || ' ' || empln.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        Call RefreshLabel1()

        Combo1.Items.Clear()
        OpenEmployee()
        Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

        Connection.Open()
        Dim Rd As SQLiteDataReader = Command.ExecuteReader()

        Combo1.BeginUpdate()
        While Rd.Read()
            Combo1.Items.Add(Rd("empFN") & " " & Rd("empLn"))
        End While

        Combo1.EndUpdate()
        Rd.Close()
        Connection.Close()
        Combo1.Text = "Select Item"

    End Sub

    ''' <summary>
    ''' Selects the classes subject and fills Combo1 with the Class column as read after OpenMarkup;
    ''' the class detail report compares the chosen text with inventory.class.
    ''' </summary>
    Private Sub ImgUnOpt4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt4.Click
        ImgOpt4.Visible = True
        ImgUnOpt4.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True

        Call RefreshLabel1()

        Combo1.Items.Clear()
        OpenMarkup()
        Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

        Connection.Open()
        Dim Rd As SQLiteDataReader = Command.ExecuteReader()

        Combo1.EndUpdate()
        While Rd.Read()
            Combo1.Items.Add(Rd("Class"))
        End While

        Combo1.EndUpdate()
        Rd.Close()
        Connection.Close()
        Combo1.Text = "Select Item"

    End Sub

    ''' <summary>
    ''' Switches to summary mode, which reports every entry of the subject, so the entry picker and
    ''' its caption are hidden.
    ''' </summary>
    Private Sub ImgUnOpt5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt5.Click
        ImgOpt5.Visible = True
        ImgUnOpt5.Visible = False
        ImgOpt6.Visible = False
        ImgUnOpt6.Visible = True

        Label1.Visible = False
        Combo1.Visible = False

    End Sub

    ''' <summary>
    ''' Switches to detail mode, shows the picker and reruns the handler of the currently selected
    ''' subject so Combo1 is refilled. ImgOpt4's handler runs when none of the first three selected
    ''' images is visible.
    ''' </summary>
    Private Sub ImgUnOpt6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt6.Click
        ImgOpt6.Visible = True
        ImgUnOpt6.Visible = False
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True

        Label1.Visible = True
        Combo1.Visible = True
        If (ImgOpt1.Visible) Then
            ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
        ElseIf (ImgOpt2.Visible) Then
            ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
        ElseIf (ImgOpt3.Visible) Then
            ImgUnOpt3_Click(ImgUnOpt3, New System.EventArgs())
        Else
            ImgUnOpt4_Click(ImgUnOpt4, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Copies the caption of the selected subject into Label1, the caption beside Combo1: Label4 to
    ''' Label7 for subjects 1 to 4. Subject 4 is the fallback, matching the If chain Button17 uses,
    ''' and Combo1.Text is cleared each time.
    ''' </summary>
    Private Sub RefreshLabel1()
        If (ImgOpt1.Visible) Then
            Label1.Text = Label4.Text
        ElseIf (ImgOpt2.Visible) Then
            Label1.Text = Label5.Text
        ElseIf (ImgOpt3.Visible) Then
            Label1.Text = Label6.Text
        Else
            Label1.Text = Label7.Text
        End If
        Combo1.Text = ""
    End Sub

    ''' <summary>
    ''' Clicking a date box opens its calendar so a date can be picked instead of typed.
    ''' </summary>
    Private Sub Text3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.Click
        MonthView1.Visible = True
    End Sub

    ''' <summary>
    ''' Leaving the box hides the calendar unless focus moved into that calendar, so the user can
    ''' still click a date in it.
    ''' </summary>
    Private Sub Text3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.Leave
        If MonthView1.Focused = False Then
            MonthView1.Visible = False
        End If
    End Sub

    Private Sub Text2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.Click
        MonthView2.Visible = True
    End Sub

    Private Sub Text2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.Leave
        If MonthView2.Focused = False Then
            MonthView2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the report for the selected subject and mode into DataGridView1. Summary mode loads
    ''' every entry of the subject into parallel arrays and adds up counts and prices of sale lines
    ''' in the date range. Detail mode lists every sale line for the entry named in Combo1, followed
    ''' by total rows. Both dates must parse and the to date must not be earlier than the from date;
    ''' otherwise only an error box appears.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        ' Rows are cleared before validation, so a rejected range still leaves the grid empty.
        If (DataGridView1.RowCount > 0) Then
            DataGridView1.Rows.Clear()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' A box that fails IsDate leaves its Date at the default value. The combined test below
        ' also requires both IsDate checks, so a default can never pass it. Equal dates pass and
        ' report a single day.
        Dim dateone, datetwo As Date
        If IsDate(Text3.Text) Then dateone = Text3.Text
        If IsDate(Text2.Text) Then datetwo = Text2.Text

        If (IsDate(Text2.Text) And IsDate(Text3.Text) And (datetwo >= dateone)) Then
            ' ImgOpt5 selects summary mode and ImgOpt6 detail mode; inside each mode the subject
            ' is chosen by ImgOpt1 to ImgOpt3, with the last branch taken for any other state.
            If (ImgOpt5.Visible) Then
                If (ImgOpt1.Visible) Then
                    Dim HeaderString1, HeaderString2 As String

                    HeaderString1 = "Quantity"
                    HeaderString2 = "Sales"

                    Dim itemcount As Long
                    Dim intRowCount As Long
                    Dim itemid() As String
                    Dim itemdescription() As String
                    Dim sale() As Single
                    Dim subtotal() As Single
                    ' Items summary, stage one: every row read after OpenInventory goes into
                    ' itemid and itemdescription. The arrays are sized by a COUNT(*) over
                    ' TableString, both taken on the same open connection.
                    Call OpenInventory()
                    Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

                    Dim CmdCount As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Connection)

                    Connection.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    intRowCount = CmdCount.ExecuteScalar()

                    If intRowCount > 0 Then
                        ' itemcount starts at -1 and is raised before each store, so after n rows
                        ' it holds n - 1, the last filled index, and the loops below run 0 To
                        ' itemcount.
                        itemcount = -1
                        ReDim itemid(intRowCount - 1)
                        ReDim itemdescription(intRowCount - 1)
                        ReDim sale(intRowCount - 1)
                        ReDim subtotal(intRowCount - 1)
                        While Rd.Read()
                            itemcount = itemcount + 1
                            itemid(itemcount) = Rd("itemid")
                            itemdescription(itemcount) = Rd("itemdescription")
                        End While
                    End If

                    Rd.Close()
                    Connection.Close()

                    ' Stage two: collect the ids of invoices dated within the range. BETWEEN
                    ' includes both ends, and the two dates go in as parameters rather than being
                    ' joined into the SQL text.
                    If intRowCount > 0 Then
                        Dim InvoiceCount As Long
                        Dim InvoiceID() As Integer
                        Call OpenInvoice()
                        Connection = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                        Command = New System.Data.SQLite.SQLiteCommand("SELECT * FROM Invoice WHERE [Date] BETWEEN @datetime1 and @datetime2 order by [Date]", Connection)
                        Dim Command2 As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM Invoice WHERE [Date] BETWEEN @datetime1 and @datetime2 order by [Date]", Connection)
                        Command.Parameters.AddWithValue("@datetime1", dateone)
                        Command.Parameters.AddWithValue("@datetime2", datetwo)
                        Command2.Parameters.AddWithValue("@datetime1", dateone)
                        Command2.Parameters.AddWithValue("@datetime2", datetwo)
                        Connection.Open()

                        Rd = Command.ExecuteReader()
                        InvoiceCount = Command2.ExecuteScalar()
                        If InvoiceCount > 0 Then
                            ' InvoiceID gets exactly InvoiceCount slots, indices 0 to InvoiceCount
                            ' - 1, which the matching loop below walks.
                            ReDim InvoiceID(InvoiceCount - 1)
                            Dim InvoiceCount1 As Long
                            InvoiceCount1 = 0
                            While Rd.Read()
                                InvoiceID(InvoiceCount1) = Rd("invoiceid")
                                InvoiceCount1 = InvoiceCount1 + 1
                            End While
                        End If
                        Rd.Close()
                        Connection.Close()

                        ' Stage three: each row read after OpenCross is checked against every
                        ' in-range invoice id and then every item id, so the work grows with sale
                        ' lines times invoices times items.
                        If InvoiceCount > 0 Then
                            Dim kk1 As Long
                            Dim kk2 As Long

                            Call OpenCross()
                            Dim Connection1 As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                            Dim Command1 As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection1)

                            Connection1.Open()
                            Dim Rd1 As SQLiteDataReader = Command1.ExecuteReader()

                            While Rd1.Read()
                                For kk1 = 0 To InvoiceCount - 1
                                    If InvoiceID(kk1) = Rd1("invoiceid") Then
                                        For kk2 = 0 To itemcount
                                            If itemid(kk2) = Rd1("itemid") Then
                                                ' A line with a negative price takes its quantity
                                                ' off the total instead of adding it, while the
                                                ' price itself is always added. Example: lines of
                                                ' qty 3 at 30 and qty 1 at -10 give sale 2 and
                                                ' subtotal 20.
                                                If (FormatNumber(Rd1("price"), Decimals1) >= 0) Then
                                                    sale(kk2) = sale(kk2) + Rd1("qty")
                                                Else
                                                    sale(kk2) = sale(kk2) - Rd1("qty")
                                                End If
                                                subtotal(kk2) = subtotal(kk2) + Rd1("price")
                                            End If
                                        Next
                                    End If
                                Next
                            End While
                            Rd1.Close()
                            Connection1.Close()
                            '------------------------------------------
                            DataGridView1.ColumnCount = 4
                            ' Four columns hold id, description, quantity and amount; setting
                            ' ColumnCount replaces the previous report's column layout.
                            DataGridView1.Columns(0).HeaderText = "ItemID"
                            DataGridView1.Columns(1).HeaderText = "Description"
                            DataGridView1.Columns(2).HeaderText = HeaderString1
                            DataGridView1.Columns(3).HeaderText = HeaderString2
                            DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            '-----------------------------------------------
                            Dim ii As Long
                            For ii = 0 To itemcount
                                ' Only items with a nonzero net quantity get a row, so items
                                ' unsold in the range, or whose sales and returns cancel out, are
                                ' left out.
                                If sale(ii) <> 0 Then
                                    DataGridView1.Rows.Add()
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = itemid(ii)
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = itemdescription(ii)
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = sale(ii)
                                    ' The amount is stored as the text FormatNumber returns,
                                    ' rounded to Decimals1 places; the F2 or F3 format set below
                                    ' belongs to the same column.
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = FormatNumber(subtotal(ii), Decimals1)
                                End If
                            Next
                            ' Sorting by quantity in descending order puts the best sellers first;
                            ' it runs after all rows are in, so the row indices used while filling
                            ' are not disturbed.
                            DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Descending)

                            DataGridView1.RowHeadersVisible = False
                            DataGridView1.AutoResizeColumns()
                            DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            ' Setting CurrentCell to the first cell scrolls the grid to the top,
                            ' and ClearSelection then removes the highlight so no row appears
                            ' chosen.
                            If DataGridView1.RowCount > 0 Then DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                            DataGridView1.ClearSelection()
                            ' Decimals1 chooses two decimals when it is 2 and three for any other
                            ' value.
                            If Decimals1 = 2 Then
                                DataGridView1.Columns(3).DefaultCellStyle.Format = "F2"
                            Else
                                DataGridView1.Columns(3).DefaultCellStyle.Format = "F3"
                            End If
                        Else
                            ' Shown when no invoice falls in the range; the outer Else covers an
                            ' empty item table.
                            MsgBox("No data matches your request.", vbInformation, "Information")
                        End If
                    Else
                        MsgBox("No data matches your request.", vbInformation, "Information")
                    End If
                ElseIf (ImgOpt2.Visible) Then
                    Dim HeaderString1, HeaderString2 As String

                    HeaderString1 = "Items"
                    HeaderString2 = "Purchases"

                    Dim itemcount As Long
                    Dim intRowCount As Long
                    Dim customerid() As Integer
                    Dim fname() As String
                    Dim lname() As String
                    Dim InvoiceID() As Integer
                    Dim subtotal() As Single
                    Dim sale() As Long
                    ' Customers summary, same three-stage pattern keyed by customerid: sale counts
                    ' matching sale lines, each line once whatever its qty, and subtotal adds
                    ' their prices.
                    Call OpenCustomer()
                    Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

                    Dim CmdCount As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Connection)

                    Connection.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    intRowCount = CmdCount.ExecuteScalar()

                    If intRowCount > 0 Then
                        itemcount = -1
                        ReDim customerid(intRowCount - 1)
                        ReDim fname(intRowCount - 1)
                        ReDim lname(intRowCount - 1)
                        ReDim InvoiceID(intRowCount - 1)
                        ReDim subtotal(intRowCount - 1)
                        ReDim sale(intRowCount - 1)
                        While Rd.Read()
                            itemcount = itemcount + 1
                            customerid(itemcount) = Rd("customerid")
                            fname(itemcount) = Rd("FName")
                            lname(itemcount) = Rd("Lname")
                        End While
                    End If

                    Rd.Close()
                    Connection.Close()

                    If intRowCount > 0 Then
                        Dim InvoiceCount As Long
                        Call OpenInvoice()
                        Connection = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                        Command = New System.Data.SQLite.SQLiteCommand("SELECT * FROM Invoice WHERE [Date] BETWEEN @datetime1 and @datetime2 order by [Date]", Connection)
                        Dim Command2 As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM Invoice WHERE [Date] BETWEEN @datetime1 and @datetime2 order by [Date]", Connection)
                        Command.Parameters.AddWithValue("@datetime1", dateone)
                        Command.Parameters.AddWithValue("@datetime2", datetwo)
                        Command2.Parameters.AddWithValue("@datetime1", dateone)
                        Command2.Parameters.AddWithValue("@datetime2", datetwo)
                        Connection.Open()

                        Rd = Command.ExecuteReader()
                        InvoiceCount = Command2.ExecuteScalar()
                        ' Once InvoiceCount is known, InvoiceID is resized to exactly that many
                        ' slots before the reader is walked.
                        If InvoiceCount > 0 Then
                            ReDim InvoiceID(InvoiceCount - 1)
                            Dim InvoiceCount1 As Long
                            ' Here the index starts at -1 and is raised before storing, which
                            ' fills the same slots 0 to InvoiceCount - 1 as the items branch does
                            ' with its increment after storing.
                            InvoiceCount1 = -1
                            While Rd.Read()
                                InvoiceCount1 = InvoiceCount1 + 1
                                InvoiceID(InvoiceCount1) = Rd("invoiceid")
                            End While
                        End If
                        Rd.Close()
                        Connection.Close()

                        If InvoiceCount > 0 Then
                            Dim kk1 As Long
                            Dim kk2 As Long

                            Call OpenCross()
                            Dim Connection1 As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                            Dim Command1 As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection1)

                            Connection1.Open()
                            Dim Rd1 As SQLiteDataReader = Command1.ExecuteReader()

                            While Rd1.Read()
                                For kk1 = 0 To InvoiceCount - 1
                                    If InvoiceID(kk1) = Rd1("invoiceid") Then
                                        For kk2 = 0 To itemcount
                                            ' The customer is taken from the sale line's own
                                            ' customerid column, not from the invoice row.
                                            If customerid(kk2) = Rd1("customerid") Then
                                                subtotal(kk2) = subtotal(kk2) + Rd1("price")
                                                sale(kk2) = sale(kk2) + 1
                                            End If
                                        Next
                                    End If
                                Next
                            End While
                            Rd1.Close()
                            Connection1.Close()
                            '------------------------------------------
                            DataGridView1.ColumnCount = 3
                            ' Column 0 uses Label5's caption as its header, the same text
                            ' RefreshLabel1 shows for this subject.
                            DataGridView1.Columns(0).HeaderText = Label5.Text
                            DataGridView1.Columns(1).HeaderText = HeaderString1
                            DataGridView1.Columns(2).HeaderText = HeaderString2
                            DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            '-----------------------------------------------
                            Dim ii As Long
                            For ii = 0 To itemcount
                                ' Customers with no matching lines are skipped; sorting on column
                                ' 1 ranks the rest by their line count.
                                If sale(ii) <> 0 Then
                                    DataGridView1.Rows.Add()
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = fname(ii) & " " & lname(ii)
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = sale(ii)
                                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = FormatNumber(subtotal(ii), Decimals1)
                                End If
                            Next
                            DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Descending)

                            DataGridView1.RowHeadersVisible = False
                            DataGridView1.AutoResizeColumns()
                            DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            If Decimals1 = 2 Then
                                DataGridView1.Columns(2).DefaultCellStyle.Format = "F2"
                            Else
                                DataGridView1.Columns(2).DefaultCellStyle.Format = "F3"
                            End If
                        Else
                            MsgBox("No data matches your request.", vbInformation, "Information")
                        End If
                    Else
                        MsgBox("No data matches your request.", vbInformation, "Information")
                    End If
                ElseIf (ImgOpt3.Visible) Then
                    Dim HeaderString1, HeaderString2 As String

                    HeaderString1 = "Items"
                    HeaderString2 = "Sales"

                    Dim itemcount As Long
                    Dim intRowCount As Long
                    Dim empnumber() As String
                    Dim empfn() As String
                    Dim empln() As String
                    Dim sale() As Long
                    Dim subtotal() As Single
                    ' Employees summary: loads every employee's number and names, then uses one
                    ' joined query over invoice and cross for the range, so no separate invoice id
                    ' list is built.
                    Call OpenEmployee()
                    Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

                    Dim CmdCount As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Connection)

                    Connection.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    intRowCount = CmdCount.ExecuteScalar()

                    If intRowCount > 0 Then
                        itemcount = -1
                        ReDim empnumber(intRowCount - 1)
                        ReDim empfn(intRowCount - 1)
                        ReDim empln(intRowCount - 1)
                        ReDim subtotal(intRowCount - 1)
                        ReDim sale(intRowCount - 1)

                        While Rd.Read()
                            itemcount = itemcount + 1
                            empnumber(itemcount) = Rd("empnumber")
                            empfn(itemcount) = Rd("empfn")
                            empln(itemcount) = Rd("empln")
                        End While
                    End If

                    Rd.Close()
                    Connection.Close()

                    If intRowCount > 0 Then
                        ' SQLConnectionString is overwritten with a connection string built from
                        ' dbpath. Because it is shared, later code that reads it without resetting
                        ' it uses this value.
                        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                        Connection = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                        ' Each sale line in range yields invoice.salesperson and the line price;
                        ' joining on invoiceid repeats an invoice's salesperson for every line on
                        ' that invoice.
                        Command = New System.Data.SQLite.SQLiteCommand("select invoice.[Date] , invoice.salesperson , [cross].price from invoice,[cross] where invoice.invoiceid=[cross].invoiceid and invoice.[Date] BETWEEN @datetime1 and @datetime2", Connection)

                        Command.Parameters.AddWithValue("@datetime1", dateone)
                        Command.Parameters.AddWithValue("@datetime2", datetwo)
                        Connection.Open()

                        Rd = Command.ExecuteReader()

                        While Rd.Read()
                            Dim c1 As Long
                            For c1 = 0 To itemcount
                                ' A line is credited to each employee whose empnumber equals
                                ' salesperson; sale counts lines and subtotal adds prices.
                                ' Example: an invoice with three lines totalling 90 adds 3 to sale
                                ' and 90 to subtotal for its salesperson.
                                If empnumber(c1) = Rd("salesperson") Then
                                    subtotal(c1) = subtotal(c1) + Rd("price")
                                    sale(c1) = sale(c1) + 1
                                End If
                            Next
                        End While
                        Rd.Close()
                        Connection.Close()
                        '------------------------------------------
                        DataGridView1.ColumnCount = 3
                        ' Column 0 takes Label6's caption, the employees caption RefreshLabel1
                        ' copies into Label1.
                        DataGridView1.Columns(0).HeaderText = Label6.Text
                        DataGridView1.Columns(1).HeaderText = HeaderString1
                        DataGridView1.Columns(2).HeaderText = HeaderString2
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        '-----------------------------------------------
                        Dim ii As Long
                        For ii = 0 To itemcount
                            If sale(ii) <> 0 Then
                                DataGridView1.Rows.Add()
                                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = empfn(ii) & " " & empln(ii)
                                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = sale(ii)
                                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = FormatNumber(subtotal(ii), Decimals1)
                            End If
                        Next
                        DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Descending)

                        DataGridView1.RowHeadersVisible = False
                        DataGridView1.AutoResizeColumns()
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(2).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(2).DefaultCellStyle.Format = "F3"
                        End If
                    Else
                        MsgBox("No data matches your request.", vbInformation, "Information")
                    End If
                Else
                    Dim HeaderString1, HeaderString2 As String

                    HeaderString1 = "Items"
                    HeaderString2 = "Sales"
                    Dim itemcount As Long
                    Dim intRowCount As Long
                    Dim className() As String
                    Dim subtotal() As Single
                    Dim subtotal1() As Long
                    ' Classes summary: loads class names read after OpenMarkup, then joins
                    ' invoice, cross and inventory for the range so each sale line carries its
                    ' item's class.
                    Call OpenMarkup()
                    Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, Connection)

                    Dim CmdCount As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Connection)

                    Connection.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    intRowCount = CmdCount.ExecuteScalar()
                    If intRowCount > 0 Then
                        itemcount = -1
                        ReDim className(intRowCount - 1)
                        ReDim subtotal(intRowCount - 1)
                        ReDim subtotal1(intRowCount - 1)
                        While Rd.Read()
                            itemcount = itemcount + 1
                            className(itemcount) = Rd("Class")
                        End While
                    End If

                    Rd.Close()
                    Connection.Close()

                    If intRowCount > 0 Then
                        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                        Connection = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                        Command = New System.Data.SQLite.SQLiteCommand("select invoice.[Date] , [cross].price, inventory.class from invoice,[cross],inventory where invoice.invoiceid=[cross].invoiceid and [cross].itemid=inventory.itemid and invoice.[Date] BETWEEN @datetime1 and @datetime2", Connection)

                        Command.Parameters.AddWithValue("@datetime1", dateone)
                        Command.Parameters.AddWithValue("@datetime2", datetwo)
                        Connection.Open()

                        Rd = Command.ExecuteReader()
                        Dim cc1 As Long
                        While Rd.Read()
                            For cc1 = 0 To itemcount
                                ' subtotal collects prices and subtotal1 counts lines per class.
                                ' The loop does not stop at the first match, so a class name
                                ' listed twice in the markup table gets the same lines in both of
                                ' its slots.
                                If className(cc1) = Rd("Class") Then
                                    subtotal(cc1) = subtotal(cc1) + Rd("price")
                                    subtotal1(cc1) = subtotal1(cc1) + 1
                                End If
                            Next
                        End While
                        Rd.Close()
                        Connection.Close()
                        '------------------------------------------
                        DataGridView1.ColumnCount = 3
                        DataGridView1.Columns(0).HeaderText = Label7.Text
                        DataGridView1.Columns(1).HeaderText = HeaderString1
                        DataGridView1.Columns(2).HeaderText = HeaderString2
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                        Dim ii As Long
                        For ii = 0 To itemcount
                            ' Only classes with at least one line in the range are shown, ranked
                            ' by line count after the sort.
                            If subtotal1(ii) <> 0 Then
                                DataGridView1.Rows.Add()
                                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = className(ii)
                                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = subtotal1(ii)
                                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = FormatNumber(subtotal(ii), Decimals1)
                            End If
                        Next
                        DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Descending)

                        DataGridView1.RowHeadersVisible = False
                        DataGridView1.AutoResizeColumns()
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(2).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(2).DefaultCellStyle.Format = "F3"
                        End If
                    Else
                        MsgBox("No data matches your request.", vbInformation, "Information")
                    End If
                End If
            ElseIf (ImgOpt6.Visible) Then
                ' Item detail: every sale line of the item id in Combo1 within the range, in date
                ' order, showing the line's date, customerid, quantity and price, then a net
                ' quantity row and a price total row.
                If (ImgOpt1.Visible) Then
                    '----------------------------------------
                    Dim hr1, HeaderString1, HeaderString2, HeaderString3 As String
                    HeaderString1 = "Date"
                    HeaderString2 = "Customer ID"
                    HeaderString3 = "Quantity"
                    hr1 = "Total"
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand("select [cross].customerid, invoice.[Date] , [cross].price , [cross].itemID, [cross].qty from invoice,[cross] where invoice.invoiceid=[cross].invoiceid and [cross].itemid = @Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection)
                    ' The COUNT query uses the same joins and filters as the reader, so its result
                    ' sizes the arrays for the rows the reader returns; Dim good(counter) gives
                    ' counter + 1 slots, one more than needed.
                    Dim Command2 As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM invoice,[cross] WHERE invoice.invoiceid=[cross].invoiceid and [cross].itemid = @Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection)
                    Command.Parameters.AddWithValue("@datetime1", dateone)
                    Command.Parameters.AddWithValue("@datetime2", datetwo)
                    Command.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Command2.Parameters.AddWithValue("@datetime1", dateone)
                    Command2.Parameters.AddWithValue("@datetime2", datetwo)
                    Command2.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Dim counter As Long
                    Dim counter1 As Single
                    Dim sco As Single
                    Connection.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    counter = Command2.ExecuteScalar()
                    If counter > 0 Then
                        Dim good(counter) As Date
                        Dim quantity(counter) As Long
                        Dim qty(counter) As Single
                        Dim price(counter) As Single
                        ' counter is reused: reset to -1 and raised per row, it ends as the last
                        ' filled index and bounds the fill loop below.
                        counter = -1
                        While Rd.Read()
                            counter = counter + 1
                            good(counter) = Rd("Date")
                            ' The array named quantity holds the customerid values shown in the
                            ' Customer ID column.
                            quantity(counter) = Rd("customerid")
                            qty(counter) = Rd("qty")
                            price(counter) = Rd("price")
                        End While
                        DataGridView1.ColumnCount = 4
                        DataGridView1.Columns(0).HeaderText = HeaderString1
                        DataGridView1.Columns(1).HeaderText = HeaderString2
                        DataGridView1.Columns(2).HeaderText = HeaderString3
                        DataGridView1.Columns(3).HeaderText = hr1
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                        Dim i As Long
                        ' Each pass adds a row and fills it at index i, which relies on the grid
                        ' being empty when the loop began; Button17 clears the rows first to
                        ' ensure that.
                        For i = 0 To counter
                            DataGridView1.Rows.Add()
                            DataGridView1.Rows(i).Cells(0).Value = Trim(good(i))
                            DataGridView1.Rows(i).Cells(1).Value = Trim(quantity(i))
                            DataGridView1.Rows(i).Cells(2).Value = Trim(qty(i))
                            DataGridView1.Rows(i).Cells(3).Value = FormatNumber(price(i), Decimals1)
                            ' Net quantity follows the same rule as the summary, with
                            ' negative-price lines subtracting their qty; sco adds every price, so
                            ' returns lower it.
                            If (FormatNumber(price(i), Decimals1) >= 0) Then
                                counter1 = counter1 + qty(i)
                            Else
                                counter1 = counter1 - qty(i)
                            End If
                            sco = sco + price(i)
                        Next
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(3).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(3).DefaultCellStyle.Format = "F3"
                        End If
                        ' Sorting by quantity happens before the total rows are added, so the
                        ' totals stay at the bottom.
                        DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Descending)

                        DataGridView1.Rows.Add()
                        ' After the loop i is counter + 1, one past the last detail row, so the
                        ' two totals land on rows i and i + 1. Example: three lines fill rows 0 to
                        ' 2 and the totals go to rows 3 and 4.
                        DataGridView1.Rows(i).Cells(0).Value = HeaderString3 & ": "
                        DataGridView1.Rows(i).Cells(1).Value = counter1
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i + 1).Cells(0).Value = hr1 & ": "
                        ' sign is placed as text in front of the formatted price total.
                        DataGridView1.Rows(i + 1).Cells(1).Value = sign & FormatNumber(sco, Decimals1)

                        DataGridView1.RowHeadersVisible = False
                        DataGridView1.AutoResizeColumns()
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    ' Reader and connection are closed whether or not any rows matched; with no
                    ' match the grid stays empty and no message is shown.
                    Rd.Close()
                    Connection.Close()
                    '------------------------------------------
                ElseIf (ImgOpt2.Visible) Then

                    ' Customer detail: lists all sale lines for the customer whose first and last
                    ' name, joined by one space, equal Combo1.Text, showing date, item id,
                    ' description, quantity and price under a first row that holds the name.
                    Dim hr1, HeaderString1, HeaderString2, HeaderString3, HeaderString4 As String
                    HeaderString1 = "Date"
                    HeaderString2 = "ItemID"
                    HeaderString3 = "Item Description"
                    HeaderString4 = "Quantity"
                    hr1 = "Total"
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    SqlCommandString = " order by invoice.[Date]"

                    Dim Connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    ' The reader filters on its FullName alias, while the count query repeats the
                    ' concatenation because it has no alias; both must express the same name match
                    ' for the count to size the arrays correctly.
                    Dim Command As New System.Data.SQLite.SQLiteCommand("select (customer.fname || ' ' || customer.lname) AS FullName, customer.fname, customer.lname,[cross].itemid,[cross].qty,[cross].price,invoice.[Date], inventory.itemdescription from invoice,[cross],customer, inventory where [cross].itemid=inventory.itemid and invoice.invoiceid=[cross].invoiceid and [cross].customerid=customer.customerid and FullName=@Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection)
                    Dim Command2 As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM invoice,[cross],customer WHERE invoice.invoiceid=[cross].invoiceid and [cross].customerid=customer.customerid and (customer.fname || ' ' || customer.lname)=@Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection)
                    Command.Parameters.AddWithValue("@datetime1", dateone)
                    Command.Parameters.AddWithValue("@datetime2", datetwo)
                    Command.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Command2.Parameters.AddWithValue("@datetime1", dateone)
                    Command2.Parameters.AddWithValue("@datetime2", datetwo)
                    Command2.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Dim counter As Long
                    Dim counter1 As Single
                    Dim sco As Single
                    Connection.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    counter = Command2.ExecuteScalar()
                    ' When counter is zero no columns or rows are set up, so the grid stays as
                    ' Button17 cleared it.
                    If counter > 0 Then
                        Dim good(counter) As Date
                        ' Here quantity holds item ids and qty holds descriptions as text, while
                        ' qty1 holds the numeric quantities that are summed.
                        Dim quantity(counter) As String
                        Dim qty(counter) As String
                        Dim qty1(counter) As Single
                        Dim price(counter) As Single
                        counter = -1
                        While Rd.Read()
                            counter = counter + 1
                            good(counter) = Rd("Date")
                            quantity(counter) = Rd("itemid")
                            qty(counter) = Rd("itemdescription")
                            qty1(counter) = Rd("qty")
                            price(counter) = Rd("price")
                        End While
                        DataGridView1.ColumnCount = 5
                        DataGridView1.Columns(0).HeaderText = HeaderString1
                        DataGridView1.Columns(1).HeaderText = HeaderString2
                        DataGridView1.Columns(2).HeaderText = HeaderString3
                        DataGridView1.Columns(3).HeaderText = HeaderString4
                        DataGridView1.Columns(4).HeaderText = hr1
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        '----------------------------------------------
                        DataGridView1.Rows.Add()
                        ' Row 0 carries the customer name and row 1 is left empty, so details
                        ' start at row 2, and source index i - 2 maps row 2 to record 0.
                        DataGridView1.Rows(0).Cells(0).Value = Combo1.Text

                        DataGridView1.Rows.Add()
                        Dim i As Long
                        ' The loop runs 2 To counter + 2, with counter the last record index.
                        ' Three records give rows 2 to 4 and leave i at 5 for the first total row.
                        For i = 2 To counter + 2
                            DataGridView1.Rows.Add()
                            DataGridView1.Rows(i).Cells(0).Value = Trim(good(i - 2))
                            DataGridView1.Rows(i).Cells(1).Value = Trim(quantity(i - 2))
                            DataGridView1.Rows(i).Cells(2).Value = Trim(qty(i - 2))
                            DataGridView1.Rows(i).Cells(3).Value = Trim(qty1(i - 2))
                            DataGridView1.Rows(i).Cells(4).Value = FormatNumber(price(i - 2), Decimals1)
                            ' Here every quantity is added, without the negative-price rule the
                            ' item and class detail branches apply.
                            counter1 = counter1 + qty1(i - 2)
                            sco = sco + price(i - 2)
                        Next
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(4).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(4).DefaultCellStyle.Format = "F3"
                        End If
                        DataGridView1.Sort(DataGridView1.Columns(3), System.ComponentModel.ListSortDirection.Descending)
                        DataGridView1.Rows.Add()
                        ' The quantity total and the price total go on rows i and i + 1, directly
                        ' after the last detail row.
                        DataGridView1.Rows(i).Cells(0).Value = HeaderString4 & ": "
                        DataGridView1.Rows(i).Cells(1).Value = counter1


                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i + 1).Cells(0).Value = hr1 & ": "
                        DataGridView1.Rows(i + 1).Cells(1).Value = sign & FormatNumber(sco, Decimals1)

                        DataGridView1.RowHeadersVisible = False
                        DataGridView1.AutoResizeColumns()
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    Rd.Close()
                    Connection.Close()
                    '----------------------------------------
                ElseIf (ImgOpt3.Visible) Then
                    ' Employee detail: lists sale lines on invoices whose salesperson is the
                    ' employee named in Combo1, with a commission per line, then totals for
                    ' quantity, price, commission and lines whose item id is TIP.
                    Dim HeaderString1, HeaderString2, HeaderString3, HeaderString4, HeaderString5 As String
                    HeaderString1 = "Date"
                    HeaderString2 = "ItemID"
                    HeaderString3 = "Quantity"
                    HeaderString4 = "Price"
                    HeaderString5 = "Commission"
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    SqlCommandString = " order by invoice.[Date]"

                    Dim Connection1 As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand("select (employee.empfn || ' ' || employee.empln) AS FullName, employee.empfn, employee.empln, employee.commision, [cross].itemid, [cross].price, [cross].qty, invoice.[Date], inventory.comm from invoice,[cross],inventory,employee where invoice.invoiceid=[cross].invoiceid and [cross].itemid=inventory.itemid and invoice.salesperson=employee.empnumber and FullName=@Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection1)
                    Dim Command2 As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM invoice,[cross],inventory,employee WHERE invoice.invoiceid=[cross].invoiceid and [cross].itemid=inventory.itemid and invoice.salesperson=employee.empnumber and (employee.empfn || ' ' || employee.empln)=@Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection1)
                    Command.Parameters.AddWithValue("@datetime1", dateone)
                    Command.Parameters.AddWithValue("@datetime2", datetwo)
                    Command.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Command2.Parameters.AddWithValue("@datetime1", dateone)
                    Command2.Parameters.AddWithValue("@datetime2", datetwo)
                    Command2.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Dim counter As Long
                    Dim counter1, tpc As Single
                    Dim sco As Single
                    Dim tips As Single
                    Connection1.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    counter = Command2.ExecuteScalar()
                    If counter > 0 Then
                        Dim good(counter) As Date
                        Dim quantity(counter) As String
                        Dim qty(counter) As Single
                        Dim price(counter) As Single
                        Dim commision(counter) As Single
                        ' Filled slots run 0 To counter once the reader is done, with commission
                        ' slots left at 0 where no commission applies.
                        counter = -1
                        While Rd.Read()
                            counter = counter + 1
                            good(counter) = Rd("Date")
                            quantity(counter) = Rd("itemid")
                            qty(counter) = Rd("qty")
                            price(counter) = Rd("price")
                            ' Commission applies only when the employee's commision field converts
                            ' to True; it is the line price times the item's comm percentage.
                            ' Example: price 80 with comm 5 gives 80 * 5 / 100 = 4.
                            If Rd("commision") Then
                                commision(counter) = Rd("price") * Rd("comm") / 100
                            End If
                        End While
                        DataGridView1.ColumnCount = 5
                        DataGridView1.Columns(0).HeaderText = HeaderString1
                        DataGridView1.Columns(1).HeaderText = HeaderString2
                        DataGridView1.Columns(2).HeaderText = HeaderString3
                        DataGridView1.Columns(3).HeaderText = HeaderString4
                        DataGridView1.Columns(4).HeaderText = HeaderString5
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                        ' Same layout as the customer detail: the employee name on row 0, an empty
                        ' row 1, and details from row 2.
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(0).Cells(0).Value = Combo1.Text

                        DataGridView1.Rows.Add()
                        Dim i As Long
                        For i = 2 To counter + 2
                            DataGridView1.Rows.Add()
                            DataGridView1.Rows(i).Cells(0).Value = Trim(good(i - 2))
                            DataGridView1.Rows(i).Cells(1).Value = Trim(quantity(i - 2))
                            DataGridView1.Rows(i).Cells(2).Value = Trim(qty(i - 2))
                            DataGridView1.Rows(i).Cells(3).Value = FormatNumber(price(i - 2), Decimals1)
                            DataGridView1.Rows(i).Cells(4).Value = FormatNumber(commision(i - 2), Decimals1)
                            ' Lines whose item id, trimmed and upper-cased, is TIP add their price
                            ' to tips; those prices are counted in sco as well.
                            If (UCase(Trim(quantity(i - 2))) = "TIP") Then
                                tips = tips + price(i - 2)
                            End If
                            counter1 = counter1 + qty(i - 2)
                            sco = sco + price(i - 2)
                            tpc = tpc + commision(i - 2)
                        Next
                        ' The price and commission columns both follow Decimals1: F2 for 2 and F3
                        ' otherwise.
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(3).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(3).DefaultCellStyle.Format = "F3"
                        End If
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(4).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(4).DefaultCellStyle.Format = "F3"
                        End If
                        DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Descending)
                        ' Four summary rows follow from index i: quantity, price total, commission
                        ' total and tips, with sign placed in front of each amount but not the
                        ' quantity.
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i).Cells(0).Value = HeaderString3 & ": "
                        DataGridView1.Rows(i).Cells(1).Value = counter1

                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i + 1).Cells(0).Value = HeaderString4 & ": "
                        DataGridView1.Rows(i + 1).Cells(1).Value = sign & FormatNumber(sco, Decimals1)
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i + 2).Cells(0).Value = HeaderString5 & ": "
                        DataGridView1.Rows(i + 2).Cells(1).Value = sign & FormatNumber(tpc, Decimals1)
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i + 3).Cells(0).Value = "TIPs: "
                        DataGridView1.Rows(i + 3).Cells(1).Value = sign & FormatNumber(tips, Decimals1)
                        DataGridView1.RowHeadersVisible = False
                        DataGridView1.AutoResizeColumns()
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    Rd.Close()
                    Connection1.Close()
                    '------------------------------------------

                Else

                    ' Class detail: lists sale lines whose item belongs to the class in Combo1,
                    ' with the customer detail's row layout minus the description, and the item
                    ' detail's negative-price rule for net quantity.
                    Dim hr1, HeaderString1, HeaderString2, HeaderString3 As String
                    HeaderString1 = "Date"
                    HeaderString2 = "ItemID"
                    HeaderString3 = "Quantity"
                    hr1 = "Total"
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    Dim Connection2 As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                    Dim Command As New System.Data.SQLite.SQLiteCommand("select [cross].itemid,[cross].qty,[cross].price,invoice.[Date], inventory.class from invoice,[cross],inventory where invoice.invoiceid=[cross].invoiceid and [cross].itemid=inventory.itemid and inventory.class=@Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection2)
                    Dim Command2 As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM invoice,[cross],inventory WHERE invoice.invoiceid=[cross].invoiceid and [cross].itemid=inventory.itemid and inventory.class=@Combo1 and invoice.[Date] BETWEEN @datetime1 and @datetime2 order by invoice.[Date]", Connection2)
                    Command.Parameters.AddWithValue("@datetime1", dateone)
                    Command.Parameters.AddWithValue("@datetime2", datetwo)
                    Command.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Command2.Parameters.AddWithValue("@datetime1", dateone)
                    Command2.Parameters.AddWithValue("@datetime2", datetwo)
                    Command2.Parameters.AddWithValue("@Combo1", Combo1.Text)
                    Dim counter As Long
                    Dim counter1 As Single
                    Dim sco As Single
                    Connection2.Open()

                    Dim Rd As SQLiteDataReader = Command.ExecuteReader()
                    counter = Command2.ExecuteScalar()
                    If counter > 0 Then
                        Dim good(counter) As Date
                        Dim quantity(counter) As String
                        Dim qty(counter) As Single
                        Dim price(counter) As Single
                        counter = -1
                        While Rd.Read()
                            counter = counter + 1
                            good(counter) = Rd("Date")
                            quantity(counter) = Rd("itemid")
                            qty(counter) = Rd("qty")
                            price(counter) = Rd("price")
                        End While
                        DataGridView1.ColumnCount = 4
                        DataGridView1.Columns(0).HeaderText = HeaderString1
                        DataGridView1.Columns(1).HeaderText = HeaderString2
                        DataGridView1.Columns(2).HeaderText = HeaderString3
                        DataGridView1.Columns(3).HeaderText = hr1
                        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                        ' Row 0 shows the chosen class and row 1 stays empty, so detail row i
                        ' reads record i - 2.
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(0).Cells(0).Value = Combo1.Text

                        DataGridView1.Rows.Add()
                        Dim i As Long
                        For i = 2 To counter + 2
                            DataGridView1.Rows.Add()
                            DataGridView1.Rows(i).Cells(0).Value = Trim(good(i - 2))
                            DataGridView1.Rows(i).Cells(1).Value = Trim(quantity(i - 2))
                            DataGridView1.Rows(i).Cells(2).Value = Trim(qty(i - 2))
                            DataGridView1.Rows(i).Cells(3).Value = FormatNumber(price(i - 2), Decimals1)
                            If (FormatNumber(price(i - 2), Decimals1) >= 0) Then
                                counter1 = counter1 + qty(i - 2)
                            Else
                                counter1 = counter1 - qty(i - 2)
                            End If
                            sco = sco + price(i - 2)
                        Next
                        '----------------------------------------------
                        If Decimals1 = 2 Then
                            DataGridView1.Columns(3).DefaultCellStyle.Format = "F2"
                        Else
                            DataGridView1.Columns(3).DefaultCellStyle.Format = "F3"
                        End If
                        DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Descending)

                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i).Cells(0).Value = HeaderString3 & ": "
                        DataGridView1.Rows(i).Cells(1).Value = counter1

                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(i + 1).Cells(0).Value = hr1 & ": "
                        DataGridView1.Rows(i + 1).Cells(1).Value = sign & FormatNumber(sco, Decimals1)

                        DataGridView1.RowHeadersVisible = False
                        DataGridView1.AutoResizeColumns()
                        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    Rd.Close()
                    Connection2.Close()
                    '------------------------------------------
                End If
            End If

            ' Clears any selection the refill left, so no row appears chosen after the report is
            ' built.
            If (DataGridView1.RowCount > 0) Then
                DataGridView1.ClearSelection()
            End If

        Else
            ' Reached when either box fails to parse as a date or the to date is earlier than the
            ' from date.
            MsgBox("Please make sure ""from date"" is earlier date than ""to date""", MsgBoxStyle.Critical, "Error")
        End If
        ' Restores the cursor on both paths; an exception thrown by a query skips this line and
        ' leaves the wait cursor showing.
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub


    ''' <summary>
    ''' Runs once per print job, before the first PrintPage: it builds the string formats, creates
    ''' the offscreen controls, sums the visible column widths and resets the page number, header
    ''' flag and row cursor so each job starts from the first row.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, _
                  ByVal e As System.Drawing.Printing.PrintEventArgs) _
                  Handles PrintDocument1.BeginPrint

        Dim oColumn As DataGridViewColumn
        oStringFormat = New StringFormat()
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        ' EllipsisCharacter trims text that does not fit its cell rectangle and ends it with an
        ' ellipsis.
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter

        oStringFormatComboBox = New StringFormat()
        oStringFormatComboBox.LineAlignment = StringAlignment.Center
        oStringFormatComboBox.FormatFlags = StringFormatFlags.NoWrap
        oStringFormatComboBox.Trimming = StringTrimming.EllipsisCharacter

        oButton = New Button()
        oCheckbox = New CheckBox()
        oComboBox = New ComboBox()

        ' nTotalWidth is a field and would keep the previous job's sum, so it must be reset before
        ' adding.
        nTotalWidth = 0
        For Each oColumn In DataGridView1.Columns
            If oColumn.Visible Then
                nTotalWidth += oColumn.Width
            End If
        Next
        nPageNo = 1
        NewPage = True
        nRowPos = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono prints text in points whatever the page unit; points scaled to 1/100 inch keep text and lines together.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' 0.72 points equal one hundredth of an inch, so 100 units map to 72 points, one inch, and
        ' MarginBounds values land where the page expects them.
        e.Graphics.ScaleTransform(0.72F, 0.72F)

        Dim oColumn As DataGridViewColumn
        Dim oRow As DataGridViewRow
        Dim oCell As DataGridViewCell
        Dim nTopOffset As Int16
        ' Static keeps the row height measured on page 1 for every later page; BeginPrint does not
        ' reset it, but page 1 of each job measures it again.
        Static nRowHeight As Int16
        Dim nLeftOffset As Int16
        Dim nColumnPos As Int16
        Dim nColumnWidth As Int16
        ' nRowsPerPage is a plain local, so it restarts at 0 on each page and counts only the rows
        ' printed on this page.
        Dim nRowsPerPage As Int16
        Dim sCellContents As String

        Dim cb As Bitmap
        Dim cb2 As Graphics
        Dim cmb As Bitmap
        Dim oCellHeader As Rectangle
        Dim oHalfSize As Size


        'Starting Position of Print Page
        nTopOffset = e.MarginBounds.Top
        nLeftOffset = e.MarginBounds.Left
        nColumnPos = 0

        ' Column geometry is computed once per job, on page 1, and reused on every page.
        If nPageNo = 1 Then
            For Each oColumn In DataGridView1.Columns
                If oColumn.Visible Then
                    ' Each visible column gets its share of the printable width in proportion to
                    ' its screen width. Example: widths 100, 100 and 200 (total 400) on a
                    ' 1000-unit margin give 250, 250 and 500. The result is rounded into Int16.
                    nColumnWidth = oColumn.Width / nTotalWidth * e.MarginBounds.Width
                    ' The height is recomputed for each visible column and overwritten, so the
                    ' last visible column's header, measured at that column's width plus 11 units,
                    ' sets the single row height used for header and data rows.
                    nRowHeight = CShort(e.Graphics.MeasureString(oColumn.HeaderText, _
                             DataGridView1.DefaultCellStyle.Font, nColumnWidth).Height + 11)
                    oColumnLefts(nColumnPos) = nLeftOffset
                    oColumnWidths(nColumnPos) = nColumnWidth
                    oColumnTypes(nColumnPos) = oColumn.GetType
                    nLeftOffset += nColumnWidth
                    nColumnPos = nColumnPos + 1
                End If
            Next
        End If

        ' Rows print from nRowPos, so a call for a following page resumes at the first row not yet
        ' printed.
        Do While nRowPos < DataGridView1.Rows.Count

            oRow = DataGridView1.Rows(nRowPos)
            ' The row is printed only if two row heights still fit above the bottom margin, one to
            ' move past the previous row and one for this row. Example: top 100, height 650 and
            ' row height 30 let printing continue while nTopOffset is at most 690. Otherwise the
            ' row waits for the next page, as nRowPos is not advanced before Exit Sub.
            If nTopOffset + 2 * nRowHeight > e.MarginBounds.Height + e.MarginBounds.Top Then

                DrawFooter(e, nRowsPerPage)
                NewPage = True
                nPageNo += 1
                e.HasMorePages = True
                Exit Sub
            Else
                ' On a new page the header band is drawn first at the top margin, each visible
                ' column filled and framed with its header text inside.
                If NewPage Then

                    'Draw Header
                    nTopOffset = e.MarginBounds.Top
                    nColumnPos = 0
                    For Each oColumn In DataGridView1.Columns
                        If oColumn.Visible Then
                            oStringFormat.Alignment = StringAlignment.Near
                            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight))
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(nColumnPos), nTopOffset, _
                             oColumnWidths(nColumnPos), nRowHeight))
                            e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.DefaultCellStyle.Font, _
                            New SolidBrush(DataGridView1.DefaultCellStyle.ForeColor), _
                            New RectangleF(oColumnLefts(nColumnPos), nTopOffset, _
                            oColumnWidths(nColumnPos), nRowHeight), oStringFormat)
                            nColumnPos = nColumnPos + 1
                        End If
                    Next
                    NewPage = False
                End If

                ' nTopOffset moves down one row before the cells are drawn, so the first data row
                ' sits just below the header.
                nTopOffset += nRowHeight
                nColumnPos = 0
                'Draw Columns Contents
                For Each oCell In oRow.Cells

                    ' Only visible cells use a geometry slot, which keeps nColumnPos aligned with
                    ' the visible-column arrays built on page 1.
                    If oCell.Visible Then
                        If oCell.Value IsNot Nothing Then
                            sCellContents = oCell.Value.ToString
                        Else
                            sCellContents = ""
                        End If
                        ' The cell is drawn according to the column type recorded for its slot;
                        ' text and link columns print their value as text clipped to the cell
                        ' rectangle.
                        If oColumnTypes(nColumnPos) Is GetType(DataGridViewTextBoxColumn) OrElse _
                                oColumnTypes(nColumnPos) Is GetType(DataGridViewLinkColumn) Then
                            Using oBrush As New SolidBrush(oCell.InheritedStyle.ForeColor)
                                e.Graphics.DrawString(sCellContents, oCell.InheritedStyle.Font, oBrush, _
                                    New RectangleF(oColumnLefts(nColumnPos), nTopOffset, _
                                        oColumnWidths(nColumnPos), nRowHeight), oStringFormat)
                            End Using
                        ElseIf oColumnTypes(nColumnPos) Is GetType(DataGridViewButtonColumn) Then
                            ' Button cells are rendered by sizing the offscreen Button to the
                            ' cell, drawing it into a bitmap and placing that bitmap at the cell's
                            ' top-left corner.
                            oButton.Text = oCell.Value.ToString
                            oButton.Size = New Size(oColumnWidths(nColumnPos), nRowHeight)
                            cb = New Bitmap(oButton.Width, oButton.Height)
                            oButton.DrawToBitmap(cb, New Rectangle(0, 0, cb.Width, cb.Height))
                            e.Graphics.DrawImage(cb, New Point(oColumnLefts(nColumnPos), nTopOffset))
                        ElseIf oColumnTypes(nColumnPos) Is GetType(DataGridViewCheckBoxColumn) Then
                            ' Check box cells draw a 14 by 14 check box centred on a white bitmap
                            ' the size of the cell. Example: a 60 by 30 cell places it at 23, 8,
                            ' from 46 / 2 and 16 / 2.
                            oCheckbox.Size = New Size(14, 14)
                            oCheckbox.Checked = CBool(oCell.Value)
                            cb = New Bitmap(oColumnWidths(nColumnPos), nRowHeight)
                            cb2 = Graphics.FromImage(cb)
                            cb2.FillRectangle(Brushes.White, New Rectangle(0, 0, cb.Width, cb.Height))
                            oCheckbox.DrawToBitmap(cb, New Rectangle( _
                                 CInt((cb.Width - oCheckbox.Width) / 2), _
                                 CInt((cb.Height - oCheckbox.Height) / 2), _
                                 oCheckbox.Width, oCheckbox.Height))
                            e.Graphics.DrawImage(cb, New Point(oColumnLefts(nColumnPos), nTopOffset))
                        ElseIf oColumnTypes(nColumnPos) Is GetType(DataGridViewComboBoxColumn) Then
                            ' Combo box cells draw an empty combo control as background, then
                            ' write the value over it in a rectangle that starts 1 unit in and is
                            ' 16 units narrower than the column.
                            oComboBox.Size = New Size(oColumnWidths(nColumnPos), nRowHeight)
                            cmb = New Bitmap(oComboBox.Width, oComboBox.Height)
                            oComboBox.DrawToBitmap(cmb, New Rectangle(0, 0, cmb.Width, cmb.Height))
                            e.Graphics.DrawImage(cmb, New Point(oColumnLefts(nColumnPos), nTopOffset))
                            e.Graphics.DrawString(oCell.Value.ToString, oCell.InheritedStyle.Font, _
                                                  New SolidBrush(oCell.InheritedStyle.ForeColor), _
                                                  New RectangleF(oColumnLefts(nColumnPos) + 1, nTopOffset, oColumnWidths(nColumnPos) - 16, nRowHeight), _
                                                  oStringFormatComboBox)
                        ElseIf oColumnTypes(nColumnPos) Is GetType(DataGridViewImageColumn) Then


                            ' Image cells draw the image at its own size, centred in the cell.
                            ' Example: a 40-wide image in a 100-wide column starts 30 units from
                            ' the column's left edge.
                            oCellHeader = New Rectangle(oColumnLefts(nColumnPos), nTopOffset, oColumnWidths(nColumnPos), nRowHeight)
                            oHalfSize = CType(oCell.Value, Image).Size
                            e.Graphics.DrawImage(oCell.Value, New Rectangle(oColumnLefts(nColumnPos) + CInt((oCellHeader.Width - oHalfSize.Width) / 2), nTopOffset + CInt((oCellHeader.Height - oHalfSize.Height) / 2), CType(oCell.Value, Image).Width, CType(oCell.Value, Image).Height))


                        End If
                        ' Every visible cell gets a black frame, whatever its type, so the
                        ' printout reads as a grid.
                        e.Graphics.DrawRectangle(Pens.Black, _
                                   New Rectangle(oColumnLefts(nColumnPos), nTopOffset, _
                                                 oColumnWidths(nColumnPos), nRowHeight))
                        nColumnPos = nColumnPos + 1
                    End If
                Next

            End If
            ' Both counters advance only after a row has been drawn, so a row deferred by a page
            ' break is counted on the page that prints it.
            nRowPos += 1
            nRowsPerPage += 1
        Loop

        ' Reached once all rows are printed: the last footer is drawn and HasMorePages False ends
        ' the job.
        DrawFooter(e, nRowsPerPage)
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Draws the footer under the bottom margin: the current date and time on the left and the page
    ''' number, as n of total, centred below them.
    ''' </summary>
    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
          ByVal RowsPerPage As Int32)

        Dim sPageNo As String

        ' The total is fixed on page 1 by dividing the grid's row count by the rows that fit on
        ' page 1 and rounding up. Example: 45 rows with 20 on page 1 give Ceiling(2.25) = 3, so
        ' pages read 1 of 3 to 3 of 3. When everything fits on page 1 the result is 1.
        If nPageNo = 1 Then
            ToPage = Math.Ceiling(DataGridView1.Rows.Count / RowsPerPage).ToString()
        End If
        ' The page number is centred by adding half the leftover width to the left margin: a
        ' 1000-wide margin and 80-wide text give left + 460. It sits 31 units below the margin,
        ' under the date line drawn 7 units below.
        sPageNo = nPageNo.ToString + " of " + ToPage

        'Left Align - Date/Time
        e.Graphics.DrawString(Now.ToLongDateString + " " + Now.ToShortTimeString, _
              DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, _
              e.MarginBounds.Top + e.MarginBounds.Height + 7)

        'Center  - Page No. Info
        e.Graphics.DrawString(sPageNo, DataGridView1.Font, Brushes.Black, _
           e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(sPageNo, _
           DataGridView1.Font, e.MarginBounds.Width).Width) / 2, _
           e.MarginBounds.Top + e.MarginBounds.Height + 31)

    End Sub

End Class
