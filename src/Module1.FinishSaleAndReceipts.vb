' Shared state and routines that close out a sale: they write the invoice header and its line rows
' to SQLite, print the receipt, and reset the sale grid afterwards. Almost every query first calls
' one of the Open* routines, which only set the shared SQLConnectionString, SqlCommandString and
' TableString. The connection and command built right after read those strings, so another Open*
' call in between redirects them. Receipts take one of two routes: a paged layout filled into
' Form6's list boxes and printed through the single SharePrinter.Printer, or a PrintDocument on
' Form1 whose PrintPage handler draws the content. Modal dialog wrappers hand their answers back
' through shared fields such as inputbox1Result, and RawPrinterHelper pushes raw bytes through the
' Windows spooler for KickDrawer.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility.VB6

Module Module1
    ''' <summary>
    ''' The upper bound of lTabStops is MAX_TAB_STOPS - 1, so the fixed array holds 32 entries
    ''' (indexes 0 to 31), the tab-stop count the Win32 PARAFORMAT2 layout reserves.
    ''' </summary>
    Public Const MAX_TAB_STOPS As Int16 = 32
    ''' <summary>
    ''' These are the rich edit message number and the dwMask bit that marks dyLineSpacing and
    ''' bLineSpacingRule as valid in a PARAFORMAT2 sent with that message.
    ''' </summary>
    Public Const EM_SETPARAFORMAT As Integer = 1095
    Public Const PFM_LINESPACING As Integer = &H100

    Public Event UnhandledException As System.UnhandledExceptionEventHandler


    ''' <summary>
    ''' The members follow the Win32 PARAFORMAT2 layout field for field, so their order and widths
    ''' must not change if the structure is handed to a rich edit control. By the Win32 convention,
    ''' cbSize must then carry the structure's byte size.
    ''' </summary>
    Public Structure PARAFORMAT2 ' Properties of user-defined data type 
        Dim cbSize As Short
        Dim wPad1 As Short
        Dim dwMask As Integer
        Dim wNumbering As Short
        Dim wReserved As Short
        Dim dxStartIndent As Integer
        Dim dxRightIndent As Integer
        Dim dxOffset As Integer
        Dim wAlignment As Short
        Dim cTabCount As Short
        ''' <summary>
        ''' VBFixedArray only records the length for the VB file functions. The array itself stays
        ''' Nothing until Initialize allocates it.
        ''' </summary>
        <VBFixedArray(MAX_TAB_STOPS - 1)> Dim lTabStops() As Integer
        Dim dySpaceBefore As Integer
        Dim dySpaceAfter As Integer
        Dim dyLineSpacing As Integer
        Dim sStyle As Short
        Dim bLineSpacingRule As Byte
        Dim bCRC As Byte
        Dim wShadingWeight As Short
        Dim wShadingStyle As Short
        Dim wNumberingStart As Short
        Dim wNumberingStyle As Short
        Dim wNumberingTab As Short
        Dim wBorderSpace As Short
        Dim wBorderWidth As Short
        Dim wBorders As Short

        ''' <summary>
        ''' Allocates the 32 tab-stop slots. Call it on each new instance before touching lTabStops,
        ''' because a Structure cannot allocate the array in a field initializer.
        ''' </summary>
        Public Sub Initialize()
            ReDim lTabStops(MAX_TAB_STOPS - 1)
        End Sub
    End Structure ' PARAFORMAT2


    ''' <summary>
    ''' dbpath names the database file used by most Open* routines. invoiceid keys the Invoice
    ''' header and every Cross line that FinishSale writes, and CreditReprint hands it to Form15.
    ''' register is trimmed before it is stored.
    ''' </summary>
    Public register, dbpath, invoiceid As String
    Public location1 As String

    ''' <summary>
    ''' charge1, charge2 and charge3 pick which Form50 amount chargeit sends to the card form. They
    ''' are tested in that order, so when more than one is True the lowest-numbered one wins.
    ''' </summary>
    Public charge1, charge3, charge2, AutoComplete As Boolean
    Public dscnt As String

    ''' <summary>
    ''' The literal "none" makes FinishSale skip KickDrawer. Any other value is passed as the
    ''' printer name to RawPrinterHelper.SendBytesToPrinter.
    ''' </summary>
    Public drawer As String

    ''' <summary>
    ''' FinishSale reads this tender text three ways. Exactly "Cash" adds collected and change
    ''' lines, "CC" anywhere adds a signature line, and "CC" at the start or at characters 11 to 12
    ''' can start CreditReprint.
    ''' </summary>
    Public payment As String

    ''' <summary>
    ''' Placed, followed by a space, before the total, tax and change amounts on the Form6 receipt.
    ''' The price column does not use it.
    ''' </summary>
    Public sign As String
    ''' <summary>
    ''' Path of the receipt logo image, or the literal "none". PrntTblRcpt shows the logo only when
    ''' the file exists and ReceiptLogo is True.
    ''' </summary>
    Public logo As String

    Public currency1 As String

    Public db As DAO.Database
    Public table As DAO.Recordset

    Public salesperson As String

    Public sn As String

    ''' <summary>
    ''' Stamped on every Cross line of the sale. CustomerInfo sets it just before calling
    ''' FinishSale.
    ''' </summary>
    Public customerid As Int32
    ''' <summary>
    ''' CreditReprint sets this to True, and nothing in this module clears it.
    ''' </summary>
    Public creprint As Boolean
    Public ibv As Object
    Public bii As Int32


    ''' <summary>
    ''' msgboxYN returns whatever this holds after Form44 closes. It is not cleared beforehand, so
    ''' Form44 has to set it on every exit path for the answer to be current.
    ''' </summary>
    Public msgboxYNresult As String
    ''' <summary>
    ''' These three fields are the shared target of every Open* routine. Read them right after the
    ''' Open* call, because any later Open* call, including one made inside a called routine,
    ''' overwrites all three.
    ''' </summary>
    Public SQLConnectionString As String
    Public SqlCommandString As String
    Public TableString As String

    ''' <summary>
    ''' When True, the Form6 receipt hides the price column and the total labels, and the cash
    ''' collected and change amounts print as asterisks.
    ''' </summary>
    Public gift As Boolean

    ''' <summary>
    ''' Amount the customer handed over. Change is amtcol minus the sale total: amtcol 20 against
    ''' 17.50 gives 2.50 when Decimals1 is 2. A value of 0 suppresses the collected and change lines
    ''' on the Form6 receipt.
    ''' </summary>
    Public amtcol As Single

    Public cashdrawerstring As String
    Public ReceiptLogo As Boolean

    Public DEMO As Boolean

    Public DateFormat As String
    ''' <summary>
    ''' Answer slot shared by inputbox1, ActivationInputBox, PassInputBox1, CashCollectionBox and
    ''' DropDownInputBox1. None of them clears it first, so a dialog that closes without writing it
    ''' returns the previous dialog's answer.
    ''' </summary>
    Public inputbox1Result As String
    ''' <summary>
    ''' Prints the receipt for the rows held in the local SalesGrid table. It reads the tax names
    ''' from the first Setup row, then chooses between the paged Form6 layout and PrintDocument2.
    ''' The paged path consumes the table: each pass reads the first remaining row, deletes it by
    ''' itemno and recounts, and the loop stops once the count reaches zero, which leaves SalesGrid
    ''' empty. Descriptions come from Inventory. Both paths end by running Form1.Button5_Click.
    ''' </summary>
    Public Sub PrntTblRcpt()


        Dim row As Int16 = Nothing
        Dim CCPage As Boolean = False
        Dim tblfinshed As Boolean = False
        ' The module-wide totals are reset before either printing path runs, so nothing from an
        ' earlier receipt carries into this one.
        gt = 0
        tx = 0
        tx2 = 0
        Dim command As SQLite.SQLiteCommand
        Dim reader As SQLite.SQLiteDataReader
        Dim reader2 As SQLite.SQLiteDataReader
        Dim i As Int16
        Dim i3 As Int16 = 1


        ' Setup lives in PM.db3 in the application folder, not in dbpath. OpenSetup must come
        ' before the connection because the connection string is read from the shared field.
        OpenSetup()
        Dim conn As New SQLite.SQLiteConnection(SQLConnectionString)

        command = New SQLite.SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        reader = command.ExecuteReader()
        Dim price As Single
        Dim bc As String = Nothing
        Dim partid As String = Nothing
        Dim ds As String = Nothing
        Dim qty As Single

        Dim Prnter1 As Boolean = Nothing

        ' Only the first Setup row is used. Exit While stops after it, and taxname1 and taxname2
        ' are copied from that row.
        While reader.Read()
            If reader("printeroff").ToString Then
                Prnter1 = True

            ElseIf reader("Printer").ToString Then
                CCPage = True
            Else
                CCPage = False

            End If
            taxname1 = reader.Item("tax1").ToString
            taxname2 = reader.Item("tax2").ToString
            Exit While

        End While
        reader.Close()
        conn.Close()
        ' ReceiptPrintSet selects the receipt printer and font first. That way, the ScaleWidth and
        ' ScaleHeight tested below describe that printer, not whichever device SharePrinter last
        ' pointed at.
        ReceiptPrintSet()
        Dim screenRes As System.Drawing.Rectangle

        screenRes = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        ' The paged Form6 layout is used only under two conditions: the primary screen height,
        ' converted to twips and divided by 15, is at least 975, and the selected printer reports
        ' at least 11000 by 14625 in its scale units. Otherwise the PrintDocument2 branch prints.
        If (PixelsToTwipsY(screenRes.Height) / 15) >= 975 Then
            If SharePrinter.Printer.ScaleWidth >= 11000 And _
                SharePrinter.Printer.ScaleHeight >= 14625 Then
                CCPage = True
            Else
                CCPage = False
            End If
        Else
            CCPage = False
        End If
        If CCPage = True Then
            ' Called again right before paging to re-apply the printer index and font. On a bad
            ' index it shows its error box and returns normally, so this routine carries on.
            ReceiptPrintSet()
            With Form6
                Dim records As Int16
                Dim currentpage As Int16 = 1
                ' Points the shared strings at SalesGrid, so the COUNT below and the per-line
                ' queries reach the local PM.db3 table.
                OpenSalesGrid()
                conn = New SQLite.SQLiteConnection(SQLConnectionString)
                command = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, conn)
                conn.Open()
                Dim l As Object
                l = command.ExecuteScalar
                records = CType(l, Int16)

                conn.Close()
                ' BeginUpdate holds off repainting the five lists while lines are added. Each list
                ' gets a matching EndUpdate after the loop.
                .List1.BeginUpdate()
                .List2.BeginUpdate()
                .List3.BeginUpdate()
                .List7.BeginUpdate()
                .List8.BeginUpdate()
                QtyTotal = 0
                ' Drains SalesGrid one row per pass. OpenSalesGrid is repeated on every pass
                ' because the OpenInventory call at the end of the previous pass replaced the
                ' shared strings.
                Do Until tblfinshed = True
                    OpenSalesGrid()
                    Dim conn2 As New SQLite.SQLiteConnection(SQLConnectionString)
                    Dim command2 As New SQLite.SQLiteCommand(SqlCommandString, conn2)

                    conn2.Open()
                    reader2 = command2.ExecuteReader()
                    ' Exit While keeps only the first row the SELECT returns. itemno converts
                    ' implicitly to the Int16 row, so a non-numeric item number, or one above
                    ' 32767, throws here.
                    While reader2.Read()
                        row = reader2.Item("itemno").ToString
                        price = reader2.Item("price").ToString
                        qty = reader2.Item("qty").ToString
                        partid = reader2.Item("ItemID").ToString
                        ' gt is re-read from Form1.Text5 on each pass, rounded to Decimals1 places
                        ' by FormatNumber and converted back to Single. Its value does not depend
                        ' on the row just read.
                        gt = FormatNumber(CSng(Form1.Text5.Text), Decimals1)
                        Exit While
                    End While

                    'Delete line from sales grid after creating line object
                    Dim command3 As New SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE itemno = @itemno", conn2)
                    ' The delete runs on the same connection after the reader has fetched its row.
                    ' Every SalesGrid row sharing that itemno is removed, not just the one read.
                    command3.Parameters.AddWithValue("@itemno", row)
                    command3.ExecuteNonQuery()
                    reader2.Close()
                    conn2.Close()
                    conn2 = New SQLite.SQLiteConnection(SQLConnectionString)
                    ' A fresh connection counts what is left. At zero the flag ends the loop only
                    ' after this row is laid out, so the last row still reaches the page.
                    command3 = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, conn2)
                    Dim v As Int32

                    conn2.Open()
                    v = CType(command3.ExecuteScalar, Int32)
                    If v = 0 Then
                        tblfinshed = True
                    End If
                    conn2.Close()
                    tx = FormatNumber(CSng(Form1.Text2.Text), Decimals1)
                    tx2 = FormatNumber(CSng(Form1.Text8.Text), Decimals1)
                    ' OpenInventory redirects the shared strings to Inventory in dbpath, and the
                    ' whole table is scanned for each line. The comparison trims and uppercases
                    ' both sides, so "ab12 " matches "AB12". When several rows match, the last one
                    ' read supplies the description.
                    OpenInventory()
                    conn = New SQLite.SQLiteConnection(SQLConnectionString)
                    command = New SQLite.SQLiteCommand(SqlCommandString, conn)

                    conn.Open()
                    reader = command.ExecuteReader()

                    While reader.Read()
                        If UCase(Trim(partid)) = UCase(Trim(reader.Item("ItemID").ToString)) Then
                            ds = reader.Item("itemdescription").ToString
                        End If
                    End While

                    reader.Close()
                    conn.Close()

                    If .List1.Items.Count < 21 Then
                        ' The logo is loaded from disk only on the first line that finds Image8
                        ' empty. Later pages reuse the same Image, which is disposed after the
                        ' last page.
                        If Not logo = "none" And FExists(logo) = True And ReceiptLogo = True Then
                            .Image8.Visible = True
                            If .Image8.Image Is Nothing Then .Image8.Image = Image.FromFile(logo)
                        Else
                            .Image8.Visible = False
                        End If
                        .List1.Items.Add(CType(row, String))

                        .List2.Items.Add(ds)
                        .List3.Items.Add(partid)

                        .List7.Items.Add(CType(qty, String))
                        .List8.Items.Add(FormatNumber(price, Decimals1))



                    Else
                        ' i3 starts at 1 and is bumped before the label is written, so the second
                        ' sheet reads "Page # 2".
                        i3 += 1
                        'Print the form 6 with a full page of data
                        .PrintForm6()
                        ' EndDoc after each full page sends it to the spooler as its own print job
                        ' before the lists are cleared.
                        SharePrinter.Printer.EndDoc()

                        'Empty all of the fields on Form 6 so they are blank for the next page
                        .List1.Items.Clear()
                        .List2.Items.Clear()
                        .List3.Items.Clear()


                        .List7.Items.Clear()
                        .List8.Items.Clear()


                        .Label7.Text = "Page # " & i3

                        'Add the current line item to Form 6's Sales Grid

                        .List1.Items.Add(CType(row, String))

                        .List2.Items.Add(ds)
                        .List3.Items.Add(partid)

                        .List7.Items.Add(CType(qty, String))
                        .List8.Items.Add(FormatNumber(price, Decimals1))


                    End If

                Loop


                .List1.EndUpdate()
                .List2.EndUpdate()
                .List3.EndUpdate()
                .List7.EndUpdate()
                .List8.EndUpdate()


                ' Totals appear only on the final page, after the loop. The second tax line stays
                ' hidden when taxname2, trimmed, is "none".
                .Label10.Visible = True
                .Label11.Visible = True

                If Not Trim(taxname2) = "none" Then
                    .Label12.Visible = True
                    .Label12.Text = taxname2 & ": " & sign & " " & FormatNumber(tx2, Decimals1)
                End If

                .Label11.Text = taxname1 & ": " & sign & " " & FormatNumber(tx, Decimals1)
                .Label10.Text = "TOTAL: " & sign & " " & FormatNumber(gt, Decimals1)
                .PrintForm6()

                SharePrinter.Printer.EndDoc()
                ' Image.FromFile keeps the logo file locked until the Image is disposed, so it is
                ' released here before Form6 closes.
                If .Image8.Image IsNot Nothing Then .Image8.Image.Dispose() : .Image8.Image = Nothing
                .Close()
            End With

        Else
            ' A numeric ReceiptPrinterData is used as an index into InstalledPrinters. Any other
            ' value leaves PrintDocument2 on its current printer.
            If IsNumeric(ReceiptPrinterData) Then
                Form1.PrintDocument2.PrinterSettings.PrinterName = _
                    PrinterSettings.InstalledPrinters(Val(ReceiptPrinterData))
            End If

            ' Margins are zero and the page is portrait. Print raises PrintDocument2's PrintPage
            ' event, whose handler draws the receipt.
            Dim ReceiptPageSettings As New Printing.PageSettings
            With ReceiptPageSettings
                .Margins.Left = 0
                .Margins.Right = 0
                .Margins.Top = 0
                .Margins.Bottom = 0
                .Landscape = False

            End With
            Form1.PrintDocument2.DefaultPageSettings = ReceiptPageSettings
            Form1.PrintDocument2.Print()
        End If

        ' Runs after both printing paths, with Button5 passed as the sender.
        Form1.Button5_Click(Form1.Button5, New EventArgs)
    End Sub


    ''' <summary>
    ''' Selects the receipt printer by its index in the VB6-style Printers collection when
    ''' ReceiptPrinterData is numeric, applies the receipt font, and records the printable width.
    ''' Errors go to a message box instead of propagating, and the steps after the failing line are
    ''' skipped. Error 9 (subscript out of range) gets wording that points at a missing printer.
    ''' </summary>
    Public Sub ReceiptPrintSet()
        On Error GoTo Err
        If IsNumeric(ReceiptPrinterData) Then
            SharePrinter.Printer = Printers(Val(ReceiptPrinterData))

        End If
        SharePrinter.Printer.FontName = ReceiptFontName
        SharePrinter.Printer.FontSize = ReceiptFontSize
        SharePrinter.Printer.FontBold = False
        ' ScaleWidth is read after the printer and font are set, so it reflects the device just
        ' selected.
        PrinterPaperWidthOldWay = SharePrinter.Printer.ScaleWidth

        Exit Sub
Err:
        If Err.Number = "9" Then
            MsgBox("The receipt printer you have designated on this machine in Hardware Setup, cannot be found at the moment. Please check your Hardware Setup settings and check your printers and networks to make sure they are accessible to this PC." & vbCrLf & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number)
        Else
            MsgBox("There was an error in trying to print to your receipt Printer. Please check your Hardware Setup settings, your Receipt Settings and check your printers and networks." & vbCrLf & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number)

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as ReceiptPrintSet, but the index comes from the ReportsPrinter
    ''' column of Setup. The loop reads to the end, so with several Setup rows the last one decides.
    ''' Reports use bold Courier New at the receipt font size.
    ''' </summary>
    Public Sub ReportsPrintSet()
        On Error GoTo Err
        Dim ReportsPrinter As String
        OpenSetup()

        Dim conn As New SQLite.SQLiteConnection(SQLConnectionString)
        conn.Open()

        Dim command As New SQLite.SQLiteCommand("SELECT * FROM " & TableString, conn)
        Dim reader As SQLite.SQLiteDataReader
        reader = command.ExecuteReader()

        While reader.Read()
            ReportsPrinter = reader.Item("ReportsPrinter").ToString
        End While
        reader.Close()
        conn.Close()
        If IsNumeric(ReportsPrinter) Then
            SharePrinter.Printer = Printers(Val(ReportsPrinter))
        End If
        SharePrinter.Printer.FontName = "Courier New"
        SharePrinter.Printer.FontSize = ReceiptFontSize
        SharePrinter.Printer.FontBold = True

        Exit Sub
Err:
        If Err.Number = "9" Then
            MsgBox("The report printer you have designated on this machine in Hardware Setup, cannot be found at the moment. Please check your Hardware Setup settings and check your printers and networks to make sure they are accessible to this PC." & vbCrLf & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number)
        Else
            MsgBox("There was an error in trying to print to your reports Printer. Please check your Hardware Setup settings, your Report Settings and check your printers and networks." & vbCrLf & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number)

        End If
    End Sub

    ''' <summary>
    ''' Like every Open* routine, this only sets the shared connection string, query and table name.
    ''' It opens nothing and needs dbpath set first.
    ''' </summary>
    Public Sub OpenQuickButtons()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM QuickButtons"
        TableString = "QuickButtons"
    End Sub

    Public Sub OpenQuickSubMenuButtons()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM QuickSubMenuButtons"
        TableString = "QuickSubMenuButtons"
    End Sub

    Public Sub OpenRefunds()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Refunds"
        TableString = "Refunds"
    End Sub

    Public Sub OpenInventory()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Inventory"
        TableString = "Inventory"
    End Sub

    Public Sub OpenMatrix()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Matrix"
        TableString = "Matrix"
    End Sub
    Public Sub OpenMarkup()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Markup"
        TableString = "Markup"
    End Sub
    Public Sub OpenSupplier()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Supplier"
        TableString = "Supplier"
    End Sub

    Public Sub OpenemailSetup()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM emailSetup"
        TableString = "emailSetup"
    End Sub
    Public Sub OpenEmployee()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Employee"
        TableString = "Employee"
    End Sub

    ''' <summary>
    ''' SalesGrid, like Setup, lives in PM.db3 in the application folder rather than in dbpath, so
    ''' each installation keeps its own grid.
    ''' </summary>
    Public Sub OpenSalesGrid()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM SalesGrid"
        TableString = "SalesGrid"


    End Sub

    Public Sub OpenCustomer()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Customer"
        TableString = "Customer"
    End Sub

    ''' <summary>
    ''' CROSS is an SQL keyword, so the table is bracketed in both strings. TableString keeps the
    ''' brackets because callers splice it straight into INSERT and DELETE text.
    ''' </summary>
    Public Sub OpenCross()

        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM [cross]"
        TableString = "[Cross]"
    End Sub
    Public Sub OpenAppointments()


        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Appointments"
        TableString = "Appointments"

    End Sub
    Public Sub OpenTimeClock()


        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM TimeClock"
        TableString = "TimeClock"

    End Sub
    Public Sub OpenInvoice()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Invoice"
        TableString = "Invoice"
    End Sub

    Public Sub OpenSerialNumbers()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM SerialNumbers"
        TableString = "SerialNumbers"
    End Sub
    ''' <summary>
    ''' Records and prints a completed sale. First it inserts an Invoice header row; then, when
    ''' Form1.ImgOpt1 is visible, it runs the pole display, cash drawer and change message. Each
    ''' Form1.DataGridView1 row is written to Cross while the receipt is paged through Form6, or
    ''' with no printing when printeroff is True. Afterwards SalesGrid quantities are zeroed, a card
    ''' reprint may start, sold serials are removed, Form1.Button5_Click runs and MultiPayAmnts is
    ''' cleared.
    ''' </summary>
    Public Sub FinishSale()
        gt = 0
        tx = 0
        tx2 = 0

        Dim command As SQLite.SQLiteCommand
        Dim reader As SQLite.SQLiteDataReader
        Dim ps As Single
        Dim linetx As Single
        Dim ds As String
        Dim partid As String
        Dim linetx2 As Single
        Dim ws As Single
        Dim qty As Single
        Dim df As String
        Dim i As Int32
        Dim pos As Int16
        Dim i3 As Int16 = 1
        Dim row As Int16 = 0
        Dim sp As Single
        Dim price As Single
        Dim sn As String
        Dim bc As String = Nothing
        Dim cstr1 As String = "Collected: "
        Dim cstr2 As String = "Change Due: "
        Dim Prnter1 As Boolean = Nothing
        ' OpenInvoice points the shared strings at Invoice in dbpath. The header is inserted
        ' before any line or printing step.
        OpenInvoice()

        Dim conn As New SQLite.SQLiteConnection(SQLConnectionString)
        command = New SQLite.SQLiteCommand(SqlCommandString, conn)
        conn.Open()

        ' The MultiPayAmnts column is filled only when that text is non-blank. A blank value takes
        ' the shorter INSERT, which leaves the column out.
        If Not Trim(MultiPayAmnts) = "" Then
            Dim command9 As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,[Date],[Time],salesperson,register,locationorsource,payment,MultiPayAmnts) VALUES (@invoiceid, @Date, @Time, @salesperson, @register, @locationorsource, @payment, @MultiPayAmnts)", conn)

            command9.Parameters.AddWithValue("@invoiceid", invoiceid)
            ' Date and time are stored as DateTime values parsed back from the short date and
            ' short time strings. Their precision follows those formats, and a short time string
            ' commonly has no seconds.
            command9.Parameters.AddWithValue("@Date", CDate(Today.ToShortDateString))
            command9.Parameters.AddWithValue("@Time", CDate(TimeOfDay.ToShortTimeString))
            command9.Parameters.AddWithValue("@salesperson", salesperson)
            command9.Parameters.AddWithValue("@register", Trim(register))
            command9.Parameters.AddWithValue("@locationorsource", Trim(location1))
            command9.Parameters.AddWithValue("@payment", payment)
            command9.Parameters.AddWithValue("@MultiPayAmnts", Trim(MultiPayAmnts))
            command9.ExecuteNonQuery()
        Else
            Dim command9 As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,[Date],[Time],salesperson,register,locationorsource,payment) VALUES (@invoiceid, @Date, @Time, @salesperson, @register, @locationorsource, @payment)", conn)

            command9.Parameters.AddWithValue("@invoiceid", invoiceid)
            command9.Parameters.AddWithValue("@Date", CDate(Today.ToShortDateString))
            command9.Parameters.AddWithValue("@Time", CDate(TimeOfDay.ToShortTimeString))
            command9.Parameters.AddWithValue("@salesperson", salesperson)
            command9.Parameters.AddWithValue("@register", Trim(register))
            command9.Parameters.AddWithValue("@locationorsource", Trim(location1))
            command9.Parameters.AddWithValue("@payment", payment)
            command9.ExecuteNonQuery()
        End If
        conn.Close()
        ' The drawer, pole display and change prompt run only while Form1.ImgOpt1 is visible. The
        ' pole display is skipped when PolePORT, trimmed and lowercased, is "none".
        If Form1.ImgOpt1.Visible = True Then
            If Not LCase(Trim(PolePORT)) = "none" Then
                Form1.ShowChangeDueonPoleDisplay()


            End If
            If Not drawer = "none" Then
                KickDrawer()
            End If
            ' Change is amtcol minus Form1.Text5, which converts implicitly. amtcol 50 and Text5
            ' "42.25" give CHANGE: 7.75 at two decimals, and a non-numeric Text5 throws here.
            MsgBox("Transaction done! CHANGE: " & FormatNumber(amtcol - Form1.Text5.Text, Decimals1), MsgBoxStyle.Information, "Thank you!")
        End If
        Dim j As Int16
        j = Form1.DataGridView1.RowCount
        i = 0
        QtyTotal = 0
        ' printeroff set to True skips the receipt entirely and goes straight to the Cross inserts
        ' in the final branch.
        If printeroff = False Then
            ReceiptPrintSet()
            Dim screenRes As System.Drawing.Rectangle

            screenRes = System.Windows.Forms.Screen.PrimaryScreen.Bounds
            ' Applies the same screen and printer size test as PrntTblRcpt, with the result kept
            ' in the shared printing flag.
            If (PixelsToTwipsY(screenRes.Height) / 15) >= 975 Then
                If SharePrinter.Printer.ScaleWidth >= 11000 And _
                    SharePrinter.Printer.ScaleHeight >= 14625 Then
                    printing = True
                Else
                    printing = False
                End If
            Else
                printing = False
            End If

            If printing = True Then
                ReceiptPrintSet()
                With Form6
                    .List1.BeginUpdate()
                    .List2.BeginUpdate()
                    .List3.BeginUpdate()
                    .List4.BeginUpdate()
                    .List5.BeginUpdate()
                    .List7.BeginUpdate()
                    .List8.BeginUpdate()
                    ' Opens Cross in dbpath once for the whole loop. The connection stays open
                    ' until after the final page prints.
                    OpenCross()

                    conn = New SQLite.SQLiteConnection(SQLConnectionString)
                    command = New SQLite.SQLiteCommand(SqlCommandString, conn)

                    conn.Open()


                    ' One pass per grid row, reading cells by column name. CType on a numeric
                    ' column throws if the cell holds text that cannot be converted.
                    While i <= Form1.DataGridView1.RowCount - 1


                        row = CType(Form1.DataGridView1.Rows(i).Cells("itemno").Value, Int16)
                        price = CType(Form1.DataGridView1.Rows(i).Cells("price").Value, Single)
                        qty = CType(Form1.DataGridView1.Rows(i).Cells("qty").Value, Single)
                        partid = CType(Form1.DataGridView1.Rows(i).Cells("itemid").Value, String)


                        df = CType(Form1.DataGridView1.Rows(i).Cells("specialorder").Value, String)
                        ws = CType(Form1.DataGridView1.Rows(i).Cells("warranty").Value, Single)
                        ps = CType(Form1.DataGridView1.Rows(i).Cells("shipping").Value, Single)
                        ds = CType(Form1.DataGridView1.Rows(i).Cells("description").Value, String)
                        linetx = CType(Form1.DataGridView1.Rows(i).Cells("tax").Value, Single)
                        linetx2 = CType(Form1.DataGridView1.Rows(i).Cells("tax2").Value, Single)
                        sp = CType(Form1.DataGridView1.Rows(i).Cells("supply").Value, Single)

                        sn = CType(Form1.DataGridView1.Rows(i).Cells("Serial").Value, String)
                        ' i advances here, before the insert, so the loop test on the next pass
                        ' already sees the next row index.
                        i = i + 1
                        ' The tax and total figures come from Form1 text boxes and stay the same
                        ' from row to row. Re-reading them here only repeats the same values.
                        tx = FormatNumber(CSng(Form1.Text2.Text), Decimals1)
                        tx2 = FormatNumber(CSng(Form1.Text8.Text), Decimals1)
                        gt = FormatNumber(CSng(Form1.Text5.Text), Decimals1)

                        ' Calling OpenCross again only rewrites the shared strings with the same
                        ' Cross values. command9 uses the connection already open, and TableString
                        ' must still name Cross here.
                        OpenCross()
                        ' Each grid row becomes one Cross row keyed by invoiceid and lineid, with
                        ' lineid taken from the itemno cell. Tax, tax2, warranty, shipping and
                        ' supply amounts are stored as read from the grid.
                        Dim command9 As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,qty,supply,price,tax,tax2,warranty,shipping,specialorder,customerid,serial) VALUES (@invoiceid, @lineid, @itemid, @qty, @supply, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid, @serial)", conn)

                        command9.Parameters.AddWithValue("@invoiceid", invoiceid)
                        command9.Parameters.AddWithValue("@lineid", row)
                        command9.Parameters.AddWithValue("@itemid", partid)
                        command9.Parameters.AddWithValue("@qty", qty)
                        command9.Parameters.AddWithValue("@supply", sp)
                        command9.Parameters.AddWithValue("@price", price)
                        command9.Parameters.AddWithValue("@tax", linetx)
                        command9.Parameters.AddWithValue("@tax2", linetx2)
                        command9.Parameters.AddWithValue("@warranty", ws)
                        command9.Parameters.AddWithValue("@shipping", ps)
                        command9.Parameters.AddWithValue("@specialorder", df)
                        command9.Parameters.AddWithValue("@customerid", customerid)
                        command9.Parameters.AddWithValue("@serial", sn)
                        command9.ExecuteNonQuery()
                        ' Same 21-line paging as PrntTblRcpt. List4 and List5 also carry each
                        ' line's warranty and shipping amounts.
                        If .List1.Items.Count < 21 Then
                            .List1.Items.Add(CType(row, String))
                            .List2.Items.Add(ds)
                            .List3.Items.Add(partid)
                            .List4.Items.Add(CType(ws, String))
                            .List5.Items.Add(CType(ps, String))
                            .List7.Items.Add(CType(qty, String))
                            .List8.Items.Add(FormatNumber(price, Decimals1))
                        Else
                            i3 += 1

                            ' On a gift receipt the price column and total labels are hidden
                            ' before each full page prints, not only the last page.
                            If gift = True Then
                                .List8.Visible = False
                                .Label10.Visible = False
                                .Label11.Visible = False
                                .Label12.Visible = False
                            End If

                            ' Each full page goes out as its own print job. Then the lists are
                            ' cleared and the current line starts the new page.
                            .PrintForm6()
                            SharePrinter.Printer.EndDoc()

                            'Empty all of the fields on Form 6 so they are blank for the next page
                            .List1.Items.Clear()

                            .List2.Items.Clear()
                            .List3.Items.Clear()
                            .List4.Items.Clear()
                            .List5.Items.Clear()

                            .List7.Items.Clear()
                            .List8.Items.Clear()

                            .Label7.Text = "Page # " & i3

                            .List1.Items.Add(CType(row, String))
                            .List2.Items.Add(ds)
                            .List3.Items.Add(partid)
                            .List4.Items.Add(CType(ws, String))
                            .List5.Items.Add(CType(ps, String))
                            .List7.Items.Add(CType(qty, String))
                            .List8.Items.Add(FormatNumber(price, Decimals1))


                        End If

                    End While


                    ' These are the final-page totals. Label11 and Label12 get their text
                    ' replaced, but Label10 has the amount appended to the caption it already
                    ' carries.
                    .Label10.Visible = True
                    .Label11.Visible = True

                    If Not Trim(taxname2) = "none" Then
                        .Label12.Visible = True
                        .Label12.Text = taxname2 & ": " & sign & " " & FormatNumber(tx2, Decimals1)
                    End If

                    .Label11.Text = taxname1 & ": " & sign & " " & FormatNumber(tx, Decimals1)
                    .Label10.Text = .Label10.Text & sign & " " & FormatNumber(gt, Decimals1)

                    ' A cash sale adds a collected and change pair only when amtcol is above 0.
                    ' amtcol 50 against gt 42.25 prints "Collected: 50.00" and "Change Due: 7.75"
                    ' after the sign. For a refund only Label19 shows, worded "Change Due", with
                    ' RefundAmt.
                    If payment = "Cash" Then
                        If RefundPrint = False Then
                            If amtcol > 0 Then
                                .Label19.Visible = True
                                .Label20.Visible = True
                                If gift = True Then

                                    .Label19.Text = cstr1 & sign & " " & "*****"
                                    .Label20.Text = cstr2 & sign & " " & "*****"

                                Else
                                    .Label19.Text = cstr1 & sign & " " & FormatNumber(amtcol, Decimals1)
                                    .Label20.Text = cstr2 & sign & " " & FormatNumber((amtcol - gt), Decimals1)

                                End If

                            End If
                        Else

                            .Label19.Visible = True

                            .Label19.Text = cstr2 & sign & " " & FormatNumber(RefundAmt, Decimals1)

                        End If

                    End If
                    ' Runs again after the totals are filled in, so the last page of a gift
                    ' receipt also hides prices and totals.
                    If gift = True Then

                        .List8.Visible = False
                        .Label10.Visible = False
                        .Label11.Visible = False
                        .Label12.Visible = False

                    End If

                    ' Adds a signature line when "CC" appears in payment. The scan tests every
                    ' position where two characters start, so a payment shorter than two characters
                    ' never gets the line. After a match, pos jumps to the limit to end the loop.
                    Dim last As Int16 = Len(payment) - 1

                    For pos = 1 To last

                        If Trim(UCase(Mid(payment, pos, 2))) = "CC" Then

                            .Label13.Text = "X____________________________"
                            pos = last

                        End If

                    Next pos
                    ' Prints and ends the last page, which carries the totals and any signature
                    ' line. EndUpdate, Close and the connection close follow.
                    .PrintForm6()
                    SharePrinter.Printer.EndDoc()

                    .List1.EndUpdate()
                    .List2.EndUpdate()
                    .List3.EndUpdate()
                    .List4.EndUpdate()
                    .List5.EndUpdate()
                    .List7.EndUpdate()
                    .List8.EndUpdate()
                    .Close()

                    conn.Close()
                End With
            Else
                ' Applies the same printer index rule and zero-margin portrait settings as
                ' PrntTblRcpt's PrintDocument2 branch, here on PrintDocument1.
                If IsNumeric(ReceiptPrinterData) Then
                    Form1.PrintDocument1.PrinterSettings.PrinterName = _
                        PrinterSettings.InstalledPrinters(Val(ReceiptPrinterData))
                End If

                Dim ReceiptPageSettings As New Printing.PageSettings
                With ReceiptPageSettings
                    .Margins.Left = 0
                    .Margins.Right = 0
                    .Margins.Top = 0
                    .Margins.Bottom = 0
                    .Landscape = False

                End With
                Form1.PrintDocument1.DefaultPageSettings = ReceiptPageSettings
                Form1.PrintDocument1.Print()
            End If
        Else
            ' With the printer off, only the Cross rows are written, using the same cell reads and
            ' INSERT as the printing loop.
            OpenCross()
            conn = New SQLite.SQLiteConnection(SQLConnectionString)
            command = New SQLite.SQLiteCommand(SqlCommandString, conn)

            conn.Open()
            While i <= Form1.DataGridView1.RowCount - 1

                row = CType(Form1.DataGridView1.Rows(i).Cells("itemno").Value, Int16)
                price = CType(Form1.DataGridView1.Rows(i).Cells("price").Value, Single)

                qty = CType(Form1.DataGridView1.Rows(i).Cells("qty").Value, Single)
                partid = CType(Form1.DataGridView1.Rows(i).Cells("itemid").Value, String)


                df = CType(Form1.DataGridView1.Rows(i).Cells("specialorder").Value, String)
                ws = CType(Form1.DataGridView1.Rows(i).Cells("warranty").Value, Single)
                ps = CType(Form1.DataGridView1.Rows(i).Cells("shipping").Value, Single)
                ds = CType(Form1.DataGridView1.Rows(i).Cells("description").Value, String)
                linetx = CType(Form1.DataGridView1.Rows(i).Cells("tax").Value, Single)
                linetx2 = CType(Form1.DataGridView1.Rows(i).Cells("tax2").Value, Single)
                sp = CType(Form1.DataGridView1.Rows(i).Cells("supply").Value, Single)
                sn = CType(Form1.DataGridView1.Rows(i).Cells("Serial").Value, String)

                i = i + 1
                tx = FormatNumber(CSng(Form1.Text2.Text), Decimals1)
                tx2 = FormatNumber(CSng(Form1.Text8.Text), Decimals1)
                gt = FormatNumber(CSng(Form1.Text5.Text), Decimals1)
                Dim command9 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,qty,supply,price,tax,tax2,warranty,shipping,specialorder,customerid,serial) VALUES (@invoiceid, @lineid, @itemid, @qty, @supply, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid, @serial)", conn)

                command9.Parameters.AddWithValue("@invoiceid", invoiceid)
                command9.Parameters.AddWithValue("@lineid", row)
                command9.Parameters.AddWithValue("@itemid", partid)
                command9.Parameters.AddWithValue("@qty", qty)
                command9.Parameters.AddWithValue("@supply", sp)
                command9.Parameters.AddWithValue("@price", price)
                command9.Parameters.AddWithValue("@tax", linetx)
                command9.Parameters.AddWithValue("@tax2", linetx2)
                command9.Parameters.AddWithValue("@warranty", ws)
                command9.Parameters.AddWithValue("@shipping", ps)
                command9.Parameters.AddWithValue("@specialorder", df)
                command9.Parameters.AddWithValue("@customerid", customerid)
                command9.Parameters.AddWithValue("@serial", sn)
                command9.ExecuteNonQuery()

            End While
        End If

        OpenSalesGrid()
        conn = New SQLite.SQLiteConnection(SQLConnectionString)
        command = New SQLite.SQLiteCommand(SqlCommandString, conn)

        conn.Open()

        ' Every SalesGrid row is kept with its qty set to 0, rather than deleted.
        Dim command5 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET qty = 0", conn)
        command5.ExecuteNonQuery()
        conn.Close()

        ' A card reprint starts in two cases. One is a trimmed payment that begins with "CC" while
        ' CCProcessing is not "none" and SignatureCaptureDevice is False; the other is a payment
        ' whose characters 11 and 12 read "CC". Otherwise SignatureCaptureDevice is reset so it
        ' does not carry into the next sale.
        If (Left(Trim(payment), 2) = "CC" And Not CCProcessing = "none" And Not SignatureCaptureDevice = True) Or Mid(Trim(payment), 11, 2) = "CC" Then
            CreditReprint()
        Else
            SignatureCaptureDevice = False
        End If

        ' PreAuthorization is cleared after the sale, whichever branch ran above.
        PreAuthorization = False
        OpenSerialNumbers()
        conn = New SQLite.SQLiteConnection(SQLConnectionString)

        conn.Open()
        i = 0
        ' Each sold serial is removed from SerialNumbers, and blank or "none" serials are skipped.
        ' Matching trims and uppercases both the stored columns and the grid values, so "ab-1 " in
        ' the grid deletes "AB-1". Every row with that item and serial pair goes.
        While i <= Form1.DataGridView1.RowCount - 1
            If Not Trim(CType(Form1.DataGridView1.Rows(i).Cells("Serial").Value, String)) = "" And Not Trim(CType(Form1.DataGridView1.Rows(i).Cells("Serial").Value, String)) = "none" Then
            Dim command8 As New SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE UPPER(TRIM(itemid)) = @itemid and UPPER(TRIM(serial)) = @serial", conn)
            command8.Parameters.AddWithValue("@itemid", Trim(UCase(Form1.DataGridView1.Rows(i).Cells("itemid").Value)))
            command8.Parameters.AddWithValue("@serial", Trim(UCase(Form1.DataGridView1.Rows(i).Cells("Serial").Value)))
            command8.ExecuteNonQuery()
            End If
            i = i + 1
        End While
        conn.Close()

        ' Button5_Click runs with a Nothing sender, so the handler cannot rely on sender.
        ' MultiPayAmnts is cleared only after the call, so the handler still sees this sale's
        ' value.
        Form1.Button5_Click(Nothing, New System.EventArgs)

        MultiPayAmnts = ""

    End Sub

    ''' <summary>
    ''' Settles which customer the sale belongs to. When the first Setup row's custinfo is True,
    ''' Form5 is shown modally and this routine does nothing more. Otherwise it reuses the first
    ''' customer whose last name is "none", in any case, or creates a placeholder customer from the
    ''' CustNum counter. It then sets customerid and runs FinishSale.
    ''' </summary>
    Public Sub CustomerInfo()
        Dim RecordCounter1 As Int16 = Nothing
        Dim result1 As Boolean = False
        Dim i As Int16
        Dim emailx As Boolean
        Dim emailaddress As String
        Dim Currency1 As String
        Dim CompanyName1 As String
        Dim CompanyAddress As String
        Dim CompanyCSZ As String
        Dim charge As String = Nothing

        Dim CustNum As Int32
        OpenSetup()
        Dim conn As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim reader As SQLite.SQLiteDataReader

        conn.Open()
        Dim command As New SQLite.SQLiteCommand("SELECT * FROM " & TableString, conn)
        reader = command.ExecuteReader()
        While reader.Read()
            If (reader("custinfo") = True) Then
                emailx = True
            Else
                emailx = False
            End If
            Exit While

        End While

        reader.Close()
        conn.Close()
        If emailx = True Then
            With Form5
                .ShowDialog()
                ' Form5 only closes itself: a form disposed inside its own ShowDialog leaves
                ' Mono's modal loop waiting and its owner disabled.
                .Dispose()
            End With
        Else
            OpenCustomer()
            conn = New SQLite.SQLiteConnection(SQLConnectionString)

            command = New SQLite.SQLiteCommand("SELECT * FROM " & TableString, conn)

            conn.Open()
            reader = command.ExecuteReader()


            While reader.Read()


                ' The placeholder is recognised by Lname alone, trimmed and lowercased, and the
                ' first such row ends the scan.
                If "none" = LCase(Trim(reader.Item("Lname").ToString)) Then

                    result1 = True
                    charge = reader.Item("customerid").ToString

                    Exit While

                End If

            End While
            reader.Close()
            conn.Close()
            ' OpenSetupNT reads Setup from dbpath, or from the hosted server, instead of the local
            ' PM.db3, so the counter lives alongside the Customer table.
            If result1 = False Then
                OpenSetupNT()
                conn = New SQLite.SQLiteConnection(SQLConnectionString)

                command = New SQLite.SQLiteCommand(SqlCommandString, conn)

                conn.Open()
                reader = command.ExecuteReader()

                '-------------------------Customer Account Numbers
                While reader.Read()
                    CustNum = reader.Item("CustNum").ToString
                    Exit While
                End While


                ' The new id is the stored counter plus one, and the UPDATE then stores that same
                ' value. With CustNum 1041, the placeholder customer gets 1042 and the counter
                ' becomes 1042 for the next request.
                charge = CustNum + 1

                Dim command2 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET CustNum = CustNum + 1", conn)
                command2.ExecuteNonQuery()
                reader.Close()
                conn.Close()

                OpenCustomer()
                conn = New SQLite.SQLiteConnection(SQLConnectionString)
                command = New SQLite.SQLiteCommand(SqlCommandString, conn)
                conn.Open()


                ' Only customerid and a fixed comment are written to the new row.
                Dim command11 As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (customerid,Comments) VALUES (@customerid, @Comments)", conn)
                command11.Parameters.AddWithValue("@customerid", charge)
                command11.Parameters.AddWithValue("@Comments", "This is a blank record - management did not want to collect customer info")
                command11.ExecuteNonQuery()

                conn.Close()
            End If
            ' charge holds the id as text on both paths and is converted here. FinishSale then
            ' stamps it on every Cross line.
            customerid = CType(charge, Int32)
            FinishSale()


        End If
    End Sub

    ''' <summary>
    ''' Changes only the window's z-order, because SWP_NOMOVE and SWP_NOSIZE make SetWindowPos
    ''' ignore the zero position and size. Making the window topmost returns the SetWindowPos
    ''' result; clearing topmost returns 0 regardless.
    ''' </summary>
    Public Function SetTopMostWindow(ByRef hwnd As Integer, ByRef Topmost As Boolean) As Integer
        If Topmost Then
            Return SetWindowPos(hwnd, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
        Else
            SetWindowPos(hwnd, HWND_NOTOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Shows Form43 modally with the prompt and starting text, then returns inputbox1Result. A
    ''' non-empty starting text is preselected from its first character for the length of its
    ''' trimmed text, so typing replaces it.
    ''' </summary>
    Public Function inputbox1(ByRef prompt As String, ByRef textbox1 As String) As String
        With Form43
            .Label1.Text = prompt
            .Text1.Text = textbox1
            If Not Form43.Text1.Text = "" Then
                Form43.Text1.SelectionStart = 0
                Form43.Text1.SelectionLength = Len(Trim(.Text1.Text))

            End If

            .ShowDialog()
            Return inputbox1Result

        End With
    End Function
    ''' <summary>
    ''' Shows Form44 with custom captions on its two buttons, Yes and No by default, and with Image3
    ''' visible only when ExitControl is True. The answer comes back through msgboxYNresult.
    ''' </summary>
    Public Function msgboxYN(ByRef prompt As String, Optional ByRef Button1Text As String = "Yes", Optional ByRef Button2Text As String = "No", Optional ByRef ExitControl As Boolean = False) As String
        With Form44
            .Label1.Text = prompt
            .Button3.Text = Button1Text
            .Button4.Text = Button2Text
            .Image3.Visible = ExitControl
            .Focus()
            .ShowDialog()

            Return msgboxYNresult

        End With
    End Function
    ''' <summary>
    ''' Same preselect-and-return pattern as inputbox1, on the Activation form and without a prompt
    ''' label.
    ''' </summary>
    Public Function ActivationInputBox(ByRef textbox1 As String) As String
        With Activation
            .Text1.Text = textbox1
            If Not Activation.Text1.Text = "" Then
                Activation.Text1.SelectionStart = 0
                Activation.Text1.SelectionLength = Len(Trim(.Text1.Text))

            End If

            .ShowDialog()
            Return inputbox1Result

        End With
    End Function

    ''' <summary>
    ''' Centers F on the primary screen. It converts the widths and heights to twips, halves the
    ''' leftover space with integer division and converts back. A 1920-pixel screen and an 800-pixel
    ''' form put the left edge near 560 pixels. BoundsSpecified.Location makes SetBounds ignore the
    ''' zero width and height.
    ''' </summary>
    Public Sub CenterForm(ByRef F As Form)
        F.SetBounds(TwipsToPixelsX((PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - PixelsToTwipsX(F.Width)) \ 2), _
                  TwipsToPixelsY((PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - PixelsToTwipsY(F.Height)) \ 2), 0, 0, BoundsSpecified.Location)
    End Sub


    ''' <summary>
    ''' Busy-waits NbSec seconds on a Stopwatch. Messages are pumped only once, before the loop, so
    ''' the UI does not respond while the loop spins. Zero or a negative value returns at once.
    ''' </summary>
    Public Sub Pause(ByRef NbSec As Single)
        Dim Start As Diagnostics.Stopwatch

        Start = Diagnostics.Stopwatch.StartNew()

        Application.DoEvents()
        Do While Start.Elapsed.TotalSeconds < NbSec
        Loop

    End Sub
    Public Function FExists(ByRef OrigFile As String) As Boolean
        FExists = System.IO.File.Exists(OrigFile)
    End Function

    ''' <summary>
    ''' Opens the file for read/write with FileShare.None, which fails while any other handle is
    ''' open. Any exception counts as "in use", so a missing file or a permission error also returns
    ''' True.
    ''' </summary>
    Public Function IsFileInUse(ByVal sFile As String) As Boolean
        Try
            Using f As New System.IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            End Using
        Catch ex As Exception
            Return True
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Makes a late-bound call to the Scripting.FileSystemObject COM object and returns its result
    ''' as Object. CreateObject throws where that component is not registered.
    ''' </summary>
    Public Function DirExists(ByRef OrigFile As String)
        Dim fs1 As Object = CreateObject("Scripting.FileSystemObject")
        Return fs1.folderexists(OrigFile)
    End Function

    ''' <summary>
    ''' Builds a string from network adapter MAC addresses read through WMI. Addresses are joined
    ''' with "*", stripped of "-" and ":", deduplicated keeping first occurrences, and cut to at
    ''' most four. AA-BB-CC-DD-EE-01, AA:BB:CC:DD:EE:01 and AA-BB-CC-DD-EE-02 become
    ''' AABBCCDDEE01*AABBCCDDEE02. With no qualifying adapter the result is an empty string.
    ''' </summary>
    Public Function GetMACs_AdaptInfo() As String
        Dim tempmac As String
        Dim procesedmac As String
        Dim mac As String

        Dim moc As System.Management.ManagementClass = New System.Management.ManagementClass("Win32_NetworkAdapter")
        Dim m As System.Management.ManagementObject
        Dim allmacs As System.Management.ManagementObjectCollection = moc.GetInstances

        For Each m In allmacs
            Dim excl As Boolean = False
            If Not m.Item("MacAddress") Is Nothing Then

                ' GetOSMajorVerNum returns text, which converts implicitly for this comparison.
                ' From major version 6 the PhysicalAdapter property decides; older systems fall
                ' back to Ethernet adapters whose description does not contain MINIPORT.
                If GetOSMajorVerNum() >= 6 Then
                    If CBool(m.Item("PhysicalAdapter")) Then
                        If Trim(tempmac) = "" Then
                            tempmac = m.Item("MacAddress").ToString
                        Else
                            tempmac = tempmac & "*" & m.Item("MacAddress").ToString
                        End If

                    End If
                ElseIf Not m.Item("AdapterType") Is Nothing Then


                    If UCase(Left(m.Item("AdapterType").ToString, 8)) = "ETHERNET" Then

                        ' Together these two checks flag any description containing MINIPORT in
                        ' any case. The first handles a description of exactly eight characters,
                        ' and the second slides an eight-character window across longer ones.
                        If 8 = Len(Trim(m.Item("Description").ToString)) Then

                            If "MINIPORT" = Trim(UCase(m.Item("Description").ToString)) Then

                                excl = True

                            End If

                        End If
                        If 8 < Len(Trim(m.Item("Description").ToString)) Then
                            For i = 1 To Len(Trim(m.Item("Description").ToString)) - 8 + 1

                                If "MINIPORT" = Trim(UCase((Mid(m.Item("Description").ToString, i, 8)))) Then

                                    excl = True

                                End If
                            Next
                        End If

                        If excl = False Then

                            If Trim(tempmac) = "" Then
                                tempmac = m.Item("MacAddress").ToString
                            Else
                                tempmac = tempmac & "*" & m.Item("MacAddress").ToString
                            End If
                        End If
                    End If
                End If
            End If
            ' Each ManagementObject is disposed as soon as it has been examined.
            m.Dispose()
        Next

        ' Separators are removed one character at a time, so "AA-BB" and "AA:BB" both become
        ' "AABB". Addresses that differ only in separator then collapse in the duplicate step.
        For i5 As Integer = 1 To Len(tempmac)

            If Not ((Mid(tempmac, i5, 1) = "-") Or (Mid(tempmac, i5, 1) = ":")) Then

                procesedmac = procesedmac & Mid(tempmac, i5, 1)


            End If
        Next

        Dim tempcolla As Object = Trim(procesedmac).Split("*")

        ' An entry is kept only if no earlier entry equals it, checked by scanning back to index
        ' 0. The element at index 0 is always kept.
        For i2 = LBound(tempcolla) To UBound(tempcolla)

            Dim temp3 As Boolean = False
            Dim myj2 As Int16
            If i2 > 0 Then
                For myj2 = (i2 - 1) To 0 Step -1
                    If tempcolla(i2) = tempcolla(myj2) Then
                        temp3 = True
                    End If
                Next
                If temp3 = False Then
                    mac = mac & "*" & tempcolla(i2)
                End If
            Else
                mac = tempcolla(i2)
            End If
        Next

        Dim mylist86 As Object
        Dim mkj64 As Integer
        mylist86 = Trim(mac).Split("*")
        mac = ""
        ' Keeps indexes 0 to 3, so at most four addresses survive, in discovery order.
        For mkj64 = LBound(mylist86) To UBound(mylist86)

            If mkj64 > 0 Then
                If mkj64 <= 3 Then
                    mac = mac & "*" & mylist86(mkj64)
                End If


            Else
                mac = mylist86(mkj64)
            End If


        Next

        Return mac
    End Function

    ''' <summary>
    ''' Closes every open form except the one at index 0. The loop runs from the last index down
    ''' because Close removes the form from OpenForms, which would shift the indexes under a forward
    ''' loop. Declared as a Function, it returns Nothing.
    ''' </summary>
    Public Function CloseAllForms()

        'Process all the open forms from the last to the first, leaving the first one open.
        For intCounter = System.Windows.Forms.Application.OpenForms.Count - 1 To 1 Step -1
             System.Windows.Forms.Application.OpenForms(intCounter).Close()
        Next

    End Function

    ''' <summary>
    ''' Works like CloseAllForms, but also leaves open any form whose Name is "Form1".
    ''' </summary>
    Public Function CloseAllFormsBut1()
        'Process all the open forms from the last to the first, leaving the first one and Form1 open.
        For intCounter = System.Windows.Forms.Application.OpenForms.Count - 1 To 1 Step -1
            If Not System.Windows.Forms.Application.OpenForms.Item(intCounter).Name = "Form1" Then
                System.Windows.Forms.Application.OpenForms.Item(intCounter).Close()
            End If
        Next
    End Function

    ''' <summary>
    ''' Same preselect-and-return pattern as inputbox1, on PassInputForm.
    ''' </summary>
    Public Function PassInputBox1(ByRef prompt As String, ByRef textbox1 As String) As String
        With PassInputForm
            .Label1.Text = prompt
            .Text1.Text = textbox1
            If Not PassInputForm.Text1.Text = "" Then
                PassInputForm.Text1.SelectionStart = 0
                PassInputForm.Text1.SelectionLength = Len(Trim(.Text1.Text))

            End If

            .ShowDialog()
            Return inputbox1Result

        End With
    End Function

    ''' <summary>
    ''' Returns the OS major version as text, such as "6" or "10". Callers compare it with numbers
    ''' through implicit conversion.
    ''' </summary>
    Public Function GetOSMajorVerNum() As String
        Dim OSVer As Integer
        OSVer = Environment.OSVersion.Version.Major

        Return OSVer
    End Function


    ''' <summary>
    ''' Same preselect-and-return pattern as inputbox1, on the CashCollection form.
    ''' </summary>
    Public Function CashCollectionBox(ByRef prompt As String, ByRef textbox1 As String) As String
        With CashCollection
            .Label1.Text = prompt
            .Text1.Text = textbox1
            If Not CashCollection.Text1.Text = "" Then
                CashCollection.Text1.SelectionStart = 0
                CashCollection.Text1.SelectionLength = Len(Trim(.Text1.Text))

            End If

            .ShowDialog()
            Return inputbox1Result

        End With
    End Function

    ''' <summary>
    ''' Returns the trimmed text between the first FirstString and the next LastString after it. For
    ''' "&lt;A&gt;12.50&lt;/A&gt;" with "&lt;A&gt;" and "&lt;/A&gt;", iPos1 = 0 + 3 = 3 and iPos2 =
    ''' 8, giving "12.50". An empty gap or a missing LastString yields "", except that a FirstString
    ''' of "&lt;AmountApproved&gt;" yields "0.00".
    ''' </summary>
    Public Function GetStringBetween(ByRef EntireString As String, ByRef FirstString As String, ByRef LastString As String) As String
        ' When FirstString is absent, IndexOf gives -1, so the search starts at Len(FirstString) -
        ' 1 instead of failing.
        Dim iPos1 As Integer = EntireString.IndexOf(FirstString) + Len(FirstString)
        Dim iPos2 As Integer = EntireString.IndexOf(LastString, iPos1)
        Dim sBuilder As String

        If iPos2 - iPos1 > 0 Then
            sBuilder = EntireString.Substring(iPos1, iPos2 - iPos1).Trim
            Return sBuilder
        Else
            GetStringBetween = ""
            If FirstString = "<AmountApproved>" Then GetStringBetween = "0.00"
        End If

    End Function

    ''' <summary>
    ''' Adds each PassedArray element to Combo1 in order, shows DropDownInputBox modally and returns
    ''' inputbox1Result. The items are appended to whatever Combo1 already holds.
    ''' </summary>
    Public Function DropDownInputBox1(ByRef prompt As String, PassedArray() As String) As String
        With DropDownInputBox
            .Label1.Text = prompt

            For j4AR = LBound(PassedArray) To UBound(PassedArray)

                .Combo1.BeginUpdate()
                .Combo1.Items.Add(PassedArray(j4AR))
                .Combo1.EndUpdate()
            Next
            .ShowDialog()
            Return inputbox1Result

        End With
    End Function

    ''' <summary>
    ''' A single VB6-style Printer shared by the whole program. ReceiptPrintSet, ReportsPrintSet and
    ''' BarcodePrintSet each retarget it, so its device and font are whatever the last of them set.
    ''' The EndDoc calls after PrintForm6 finish jobs on it.
    ''' </summary>
    Public Class SharePrinter
        Public Shared Printer As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
    End Class

    ''' <summary>
    ''' Sends a byte buffer to a named printer as a RAW spooler job, bypassing the driver's
    ''' rendering. KickDrawer uses it for the drawer bytes.
    ''' </summary>
    Public Class RawPrinterHelper

        ''' <summary>
        ''' Uses a sequential layout with ANSI strings, matching the DOC_INFO_1A structure that the
        ''' A entry points expect. Leaving pOutputFile as Nothing sends the output to the printer
        ''' rather than to a file.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Class DOCINFOA
            <MarshalAs(UnmanagedType.LPStr)> Public pDocName As String
            <MarshalAs(UnmanagedType.LPStr)> Public pOutputFile As String
            <MarshalAs(UnmanagedType.LPStr)> Public pDataType As String
        End Class

        ''' <summary>
        ''' Each import names its entry point exactly, and SetLastError lets
        ''' Marshal.GetLastWin32Error report the failing call.
        ''' </summary>
        <DllImport("winspool.Drv", EntryPoint:="OpenPrinterA", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function OpenPrinter(<MarshalAs(UnmanagedType.LPStr)> ByVal szPrinter As String, ByRef hPrinter As IntPtr, ByVal pd As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="ClosePrinter", SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="StartDocPrinterA", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Int32, <[In](), MarshalAs(UnmanagedType.LPStruct)> ByVal di As DOCINFOA) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="EndDocPrinter", SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="StartPagePrinter", SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="EndPagePrinter", SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.Drv", EntryPoint:="WritePrinter", SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
        Public Shared Function WritePrinter(ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Int32, ByRef dwWritten As Int32) As Boolean
        End Function

        ''' <summary>
        ''' Runs the spooler sequence OpenPrinter, StartDocPrinter, StartPagePrinter and
        ''' WritePrinter, then the matching End calls and ClosePrinter. Each End call runs only when
        ''' its Start succeeded, and the result is True only if WritePrinter succeeded. pBytes must
        ''' point to at least dwCount bytes of unmanaged memory, which the caller allocates and
        ''' frees.
        ''' </summary>
        Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr, ByVal dwCount As Int32) As Boolean
            Dim dwError As Int32 = 0
            Dim dwWritten As Int32 = 0
            Dim hPrinter As IntPtr = New IntPtr(0)
            Dim di As New DOCINFOA()
            Dim bSuccess As Boolean = False

            ' The document name shows in the print queue. "RAW" tells the spooler to pass the
            ' bytes through unchanged.
            di.pDocName = "Alexandria POS Document"
            di.pDataType = "RAW"

            ' Normalize converts the name to Unicode form C before it is marshaled as ANSI.
            If OpenPrinter(szPrinterName.Normalize(), hPrinter, IntPtr.Zero) Then
                If StartDocPrinter(hPrinter, 1, di) Then
                    If StartPagePrinter(hPrinter) Then
                        bSuccess = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                        EndPagePrinter(hPrinter)
                    End If
                    EndDocPrinter(hPrinter)
                End If
                ClosePrinter(hPrinter)
            End If

            ' The Win32 error is fetched on failure but kept only in dwError, so callers see just
            ' the Boolean.
            If bSuccess = False Then
                dwError = Marshal.GetLastWin32Error()
            End If
            Return bSuccess
        End Function
    End Class

End Module
