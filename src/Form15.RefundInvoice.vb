' Refunds a whole invoice that has been looked up into DataGridView1. After confirmation it reads
' the setup flags and tax names, counts and loads the invoice's line items into parallel arrays,
' and stops if any line already has a matching negated line. Otherwise it writes a negated copy of
' every line, returns stock, serial numbers and matrix variation quantities, computes the refund
' total, records it, and then either hands it to a card-processing form or opens the cash drawer.
' Finally it marks the invoice refunded and prints. Each database block reads the shared
' SQLConnectionString, SqlCommandString and TableString fields right after one of the Open* calls,
' so moving a block away from its Open* call changes which values it uses; BindingSource1 is
' reused as a row cursor by several blocks.
#Region "Imports"

Imports System
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports Microsoft.Office
Imports System.Windows.Forms
Imports System.Data
Imports System.Management
Imports System.Data.SqlServerCe
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports System.ServiceProcess
Imports System.Data.SQLite
Imports Newtonsoft
Imports PM.Form6

#End Region

Partial Class Form15
    Inherits System.Windows.Forms.Form

#Region "Buttons 11-20"

    ''' <summary>
    ''' Handles the refund button. Nothing is written unless the grid holds at least one row and the
    ''' user answers Yes; otherwise the method only shows a message or returns.
    ''' </summary>
    Public Sub Button18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button18.Click

        ' Moves the button down one pixel for 0.04 seconds and back, so the click looks like a
        ' press before the long work starts.
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        ' An empty grid means no invoice has been found yet, which leads to the error message in
        ' the final Else branch.
        If DataGridView1.RowCount > 0 Then
            ' msgboxYN returns a string, so the answer is compared with the text "vbYes" rather
            ' than a MsgBoxResult value.
            If msgboxYN("Are you sure you want to refund ?", "Yes", "No", False) = "vbYes" Then
                Dim PrinterOff As Boolean = False
                ' tx, tx2, gt and RefundAmt are fields outside this method, so they are zeroed
                ' here; otherwise totals from an earlier refund would be added into this one.
                tx = 0
                tx2 = 0
                gt = 0
                Dim count5 As Short
                count5 = 1
                RefundAmt = 0
                OpenSetup()

                Dim XcheckCon As New SQLiteConnection(SQLConnectionString)
                Dim XcheckCmd As New SQLiteCommand(SqlCommandString, XcheckCon)
                Dim XcheckRD As SQLiteDataReader
                XcheckCon.Open()
                XcheckRD = XcheckCmd.ExecuteReader()
                Dim TXcheckTable As New DataTable(TableString)
                TXcheckTable.Load(XcheckRD)
                ' Loading the setup table into BindingSource1 makes Current the first setup row,
                ' which is the only row the flags are read from.
                BindingSource1.DataSource = TXcheckTable
                Dim CRXcheck As DataRowView = BindingSource1.Current

                Dim PrinterSetOK As Boolean
                ' printeroff takes priority: when it is set, the Printer flag is not read and
                ' PrinterSetOK stays False; printing later depends only on PrinterOff.
                If CRXcheck.Row("printeroff") Then
                    PrinterOff = True
                Else
                    If CRXcheck.Row("Printer") Then
                        PrinterSetOK = True
                    Else
                        PrinterSetOK = False
                    End If
                End If
                ' The two tax names are kept in fields for use outside this method.
                taxname1 = CRXcheck.Row("tax1")
                taxname2 = CRXcheck.Row("tax2")

                XcheckRD.Close()
                XcheckCon.Close()

                If PrinterOff = False Then
                    If PrinterSetOK = True Then
                        With Form6
                        End With
                    End If
                End If

                ' The receipt logo is shown only when all three hold: the path is not the text
                ' "none", the file exists, and ReceiptLogo is on.
                If logo <> "none" And FExists(logo) And ReceiptLogo Then
                    Form6.Image8.Visible = True
                    ' Disposes the previous logo bitmap before it is replaced, so repeated refunds
                    ' do not keep old images in memory.
                    If Form6.Image8.Image IsNot Nothing Then Form6.Image8.Image.Dispose()
                    ' The file image is copied into a new Bitmap and the loaded image is disposed
                    ' by Using, so the logo file is released rather than held open by the picture
                    ' box.
                    Using logoImg As Image = Image.FromFile(logo)
                        Form6.Image8.Image = New Bitmap(logoImg)
                    End Using
                Else
                    Form6.Image8.Visible = False
                End If

                'COUNT#######################################################################################
                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                ' The first query only counts rows so the arrays below can be sized. It
                ' inner-joins invoice, cross, customer and inventory, so a cross line without a
                ' matching customer or inventory row is not counted.
                SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "

                Dim XMANYcon As New SQLiteConnection(SQLConnectionString)
                Dim XMANYcmd As New SQLiteCommand(SqlCommandString, XMANYcon)
                ' The source invoice id comes from Text1, while the refund lines and records below
                ' are written under the id in Text12.
                XMANYcmd.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                Dim XMANYRD As SQLiteDataReader
                XMANYcon.Open()
                XMANYRD = XMANYcmd.ExecuteReader()

                ' xcount1 starts at zero; when the invoice has no joined rows, the arrays below
                ' are declared with upper bound -1, which makes them empty, and every later loop
                ' runs zero times.
                Dim xcount1 As Short
                While XMANYRD.Read()
                    xcount1 = xcount1 + 1
                End While

                XMANYRD.Close()
                XMANYcon.Close()

                ' Parallel arrays: index i in each holds one column of the i-th line in lineid
                ' order.
                Dim itemidT(xcount1 - 1) As Short
                Dim unit_Price(xcount1 - 1) As Single
                Dim qty(xcount1 - 1) As Single
                Dim SO(xcount1 - 1) As String
                Dim supply(xcount1 - 1) As Single
                Dim warranty(xcount1 - 1) As Single
                Dim shipping(xcount1 - 1) As Single
                Dim itemid(xcount1 - 1) As String
                Dim taxx(xcount1 - 1) As Single
                Dim tax2(xcount1 - 1) As Single
                Dim ttax(xcount1 - 1) As Single
                Dim ttax2(xcount1 - 1) As Single
                Dim lt(xcount1 - 1) As Single
                Dim serialNumberR(xcount1 - 1) As String

                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                ' Same joins, filter and ordering as the counting query, plus the supply and
                ' serial columns, so the rows line up one-to-one with the count taken above.
                SqlCommandString = "select [cross].supply as Supply,[cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "

                Dim XX0con As New SQLiteConnection(SQLConnectionString)
                Dim XX0cmd As New SQLiteCommand(SqlCommandString, XX0con)
                XX0cmd.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                Dim XX0RD As SQLiteDataReader
                XX0con.Open()
                XX0RD = XX0cmd.ExecuteReader()

                Dim TXX0Table As New DataTable(TableString)
                TXX0Table.Load(XX0RD)
                BindingSource1.DataSource = TXX0Table
                ' BindingSource1 acts as the cursor here: Current is read for each line and
                ' MoveNext advances it at the end of the loop.
                Dim CurXX0 As DataRowView = BindingSource1.Current

                For count As Short = 0 To xcount1 - 1 Step 1
                    itemidT(count) = CurXX0.Row("lineid")
                    unit_Price(count) = CurXX0.Row("price")
                    supply(count) = CurXX0.Row("supply")
                    qty(count) = CurXX0.Row("qty")
                    SO(count) = CurXX0.Row("SO")
                    warranty(count) = CurXX0.Row("warranty")
                    shipping(count) = CurXX0.Row("shipping")
                    itemid(count) = CurXX0.Row("itemid")
                    ' The tax rates are rounded to Decimals1 places by FormatNumber and converted
                    ' back to Single for storage.
                    taxx(count) = FormatNumber(CSng(CurXX0.Row("tax")), Decimals1)
                    tax2(count) = FormatNumber(CSng(CurXX0.Row("tax2")), Decimals1)
                    serialNumberR(count) = CurXX0.Row("serial")
                    ' gt adds price, warranty and shipping once per line, with no multiplication
                    ' by qty. For example, a line with price 10, warranty 2 and shipping 3 adds
                    ' 15.
                    gt = gt + unit_Price(count) + warranty(count) + shipping(count)
                    ' ttax is what the duplicate check tests for a negative sign. With
                    ' PostTaxInsertion it is price plus warranty, shipping and both rounded tax
                    ' columns; otherwise it is price alone.
                    If PostTaxInsertion Then
                        ttax(count) = ttax(count) + CurXX0.Row("price") + CurXX0.Row("warranty") + CurXX0.Row("shipping") + FormatNumber(CurXX0.Row("tax"), Decimals1) + FormatNumber(CurXX0.Row("tax2"), Decimals1)
                    Else
                        ttax(count) = ttax(count) + CurXX0.Row("price")
                    End If
                    ttax2(count) = ttax2(count) + FormatNumber(CDbl(CurXX0.Row("tax")), Decimals1)
                    lt(count) = lt(count) + FormatNumber(CDbl(CurXX0.Row("tax2")), Decimals1)
                    BindingSource1.MoveNext()
                    CurXX0 = BindingSource1.Current
                Next
                XX0RD.Close()
                XX0con.Close()

                'error checking#########################################################
                Dim RefundedPairs As Short
                Dim AlreadyRefunded As Boolean
                For count As Short = 0 To xcount1 - 1 Step 1
                    For count2 As Short = 0 To xcount1 - 1 Step 1
                        If count <> count2 Then
                            If itemid(count) = itemid(count2) And qty(count2) = qty(count) Then
                                If ttax(count2) < 0 Then
                                    RefundedPairs = RefundedPairs + 1
                                End If
                            End If
                        End If
                    Next
                Next

                If RefundedPairs > 0 Then
                    AlreadyRefunded = True
                End If

                ' Any counted pair blocks the whole refund and leads to the error message at the
                ' end.
                If AlreadyRefunded = False Then
                    DataGridView1.Visible = False
                    OpenCross()

                    Dim XX1con As New SQLiteConnection(SQLConnectionString)
                    Dim XX1cmd As New SQLiteCommand(SqlCommandString, XX1con)

                    XX1con.Open()

                    For count As Short = 0 To xcount1 - 1 Step 1
                        ' Writes one refund line per source line. qty, supply and specialorder are
                        ' copied unchanged; price, tax, tax2, warranty and shipping are negated;
                        ' the serial is not copied.
                        Dim XX1cmd2 As New SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,customerid,qty,supply,price,tax,tax2,warranty,shipping,specialorder) VALUES (@invoiceid,@lineid,@itemid,@customerid,@qty,@supply,@price,@tax,@tax2,@warranty,@shipping,@specialorder)", XX1con)
                        XX1cmd2.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                        ' New line ids continue after the count of source lines. With three source
                        ' lines, the refund lines get ids 4, 5 and 6.
                        XX1cmd2.Parameters.AddWithValue("@lineid", xcount1 + count + 1)
                        XX1cmd2.Parameters.AddWithValue("@itemid", itemid(count))
                        ' The customer id is taken from Text4, not from the source rows.
                        XX1cmd2.Parameters.AddWithValue("@customerid", Text4.Text)
                        XX1cmd2.Parameters.AddWithValue("@qty", qty(count))
                        XX1cmd2.Parameters.AddWithValue("@supply", supply(count))
                        XX1cmd2.Parameters.AddWithValue("@price", unit_Price(count) * (-1))
                        XX1cmd2.Parameters.AddWithValue("@tax", taxx(count) * (-1))
                        XX1cmd2.Parameters.AddWithValue("@tax2", tax2(count) * (-1))
                        XX1cmd2.Parameters.AddWithValue("@warranty", warranty(count) * (-1))
                        XX1cmd2.Parameters.AddWithValue("@shipping", shipping(count) * (-1))
                        XX1cmd2.Parameters.AddWithValue("@specialorder", SO(count))
                        XX1cmd2.ExecuteNonQuery()
                    Next
                    XX1con.Close()

                    OpenInventory()
                    Dim XX2con As New SQLiteConnection(SQLConnectionString)
                    Dim XX2cmd As New SQLiteCommand(SqlCommandString, XX2con)
                    Dim XX2RD As SQLiteDataReader
                    XX2con.Open()
                    XX2RD = XX2cmd.ExecuteReader()
                    Dim TXX2Table As New DataTable(TableString)
                    TXX2Table.Load(XX2RD)
                    BindingSource1.DataSource = TXX2Table
                    Dim CurXX2 As DataRowView = BindingSource1.Current
                    ' TableString is copied here because the loop calls OpenSerialNumbers and then
                    ' uses TableString for the serial insert. The stock update therefore keeps
                    ' using the inventory table name captured now.
                    Dim InventoryTable As String = TableString

                    Try
                    For count As Short = 0 To xcount1 - 1 Step 1
                        ' Adds the refunded qty back to stock, but only on inventory rows for that
                        ' itemid whose dtq is 0.
                        Dim XX2Bcmd As New SQLiteCommand("UPDATE " & InventoryTable & " SET stock = stock + @stock WHERE itemid = @itemid and dtq = @dtq", XX2con)
                        XX2Bcmd.Parameters.AddWithValue("@stock", qty(count))
                        XX2Bcmd.Parameters.AddWithValue("@itemid", itemid(count))
                        XX2Bcmd.Parameters.AddWithValue("@dtq", 0)
                        XX2Bcmd.ExecuteNonQuery()
                        ' A serial is re-inserted only when it is non-blank and is not the text
                        ' "none".
                        If Trim(serialNumberR(count)) <> "" And Trim(serialNumberR(count)) <> "none" Then
                            OpenSerialNumbers()
                            Dim XX2command6 As New SQLiteCommand("INSERT INTO " & TableString & " (ItemID,Serial) VALUES (@ItemID,@Serial)", XX2con)
                            XX2command6.Parameters.AddWithValue("@ItemID", itemid(count))
                            XX2command6.Parameters.AddWithValue("@Serial", serialNumberR(count))
                            XX2command6.ExecuteNonQuery()
                        End If
                        ' The count query sizes VariationsTable before the matching Matrix rows
                        ' are read; no user prompt appears when the item has no Matrix rows.
                        Dim XXXcommand1 As New SQLiteCommand("SELECT COUNT(*) FROM Matrix WHERE upper(itemid) = @Text1", XX2con)
                        XXXcommand1.Parameters.AddWithValue("@Text1", itemid(count))
                        Dim XXXcommand2 As New SQLiteCommand("SELECT * FROM Matrix WHERE upper(itemid) = @Text1", XX2con)
                        XXXcommand2.Parameters.AddWithValue("@Text1", itemid(count))
                        Dim xxxcount As Integer = XXXcommand1.ExecuteScalar()
                        If xxxcount > 0 Then
                            Dim VariationsTable(xxxcount - 1) As String
                            Dim XXXR As SQLiteDataReader = XXXcommand2.ExecuteReader()
                            Dim xxxcount2 As Short = 0
                            While XXXR.Read()
                                ' Each choice is Variation1 and Variation2 joined by "~", so the
                                ' chosen text can be split back into the two values used in the
                                ' matrix update.
                                VariationsTable(xxxcount2) = XXXR("Variation1") & "~" & XXXR("Variation2")
                                xxxcount2 += 1
                            End While
                            Dim VariationText As String = "Select the correct product variations for """ & itemid(count) & """, from the drop-down menu below:"

                            Dim MatrixVariation As String
                            ' Shows a modal drop-down and waits until the user picks the variation
                            ' whose quantity will be increased.
                            MatrixVariation = DropDownInputBox1(VariationText, VariationsTable)
                            Dim MatrixVariation2(1) As String
                            MatrixVariation2 = Trim(MatrixVariation).Split("~")

                            ' Returns qty to the one Matrix row that matches the item and both
                            ' chosen variation values.
                            Dim XXXcommand3 As New SQLiteCommand("UPDATE Matrix SET qty = qty + @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", XX2con)
                            XXXcommand3.Parameters.AddWithValue("@qty", qty(count))
                            XXXcommand3.Parameters.AddWithValue("@itemID", itemid(count))
                            XXXcommand3.Parameters.AddWithValue("@Variation1", MatrixVariation2(0))
                            XXXcommand3.Parameters.AddWithValue("@Variation2", MatrixVariation2(1))
                            XXXcommand3.ExecuteNonQuery()
                            XXXR.Close()
                        End If
                    Next
                    Finally
                    ' Runs even if a stock, serial or matrix step throws, so the reader and the
                    ' shared connection are always closed.
                    XX2RD.Close()
                    XX2con.Close()
                    End Try

                    Dim xcount2 As Short
                    ' t1 groups line prices by tax-rate pair: column 0 holds the tax rate, column
                    ' 1 the tax2 rate, and column 2 the summed unit price, with xcount2 distinct
                    ' groups in use.
                    Dim t1(,) As String
                    If xcount1 > 0 Then
                        xcount2 = 0
                        Dim increment As Boolean = False
                        ReDim t1(xcount1 - 1, 2)
                        For count As Short = 0 To xcount1 - 1 Step 1
                            If xcount2 = 0 Then
                                t1(0, 0) = taxx(count)
                                t1(0, 1) = tax2(count)
                                t1(0, 2) = FormatNumber(unit_Price(count), Decimals1)
                                xcount2 += 1
                            Else
                                ' Scans from the next free slot down to 0 for a group with the
                                ' same two rates. Example: rates 8/0 price 10, then 8/0 price 5,
                                ' then 6/0 price 4. The second line adds into row 0 (giving 15);
                                ' xcount2 is decremented and then incremented, so it stays 1. The
                                ' third line finds no match and fills row 1, leaving xcount2 at 2.
                                For count2 As Short = xcount2 To 0 Step -1
                                    If Trim(taxx(count)) = Trim(t1(count2, 0)) And Trim(tax2(count)) = Trim(t1(count2, 1)) Then
                                        t1(count2, 2) = FormatNumber(CType(t1(count2, 2), Double) + unit_Price(count), Decimals1)
                                        increment = True
                                    End If
                                Next
                                If increment Then
                                    xcount2 = xcount2 - 1
                                Else
                                    t1(xcount2, 0) = taxx(count)
                                    t1(xcount2, 1) = tax2(count)
                                    t1(xcount2, 2) = FormatNumber(unit_Price(count), Decimals1)
                                End If
                                increment = False
                                xcount2 += 1
                            End If
                        Next
                    End If

                    ' With PostTaxInsertion, each group's tax is its summed price times its rate /
                    ' 100, rounded per group. For example, a group of 15 at 8 gives 1.20, and with
                    ' gt 15 the refund is 16.20. Without it, the refund is gt alone.
                    If PostTaxInsertion Then
                        For count2 As Short = 0 To xcount2 - 1 Step 1
                            tx = tx + FormatNumber(CType(t1(count2, 2), Double) * CType(t1(count2, 0), Double) / 100, Decimals1)
                            tx2 = tx2 + FormatNumber(CType(t1(count2, 2), Double) * CType(t1(count2, 1), Double) / 100, Decimals1)
                        Next
                        RefundAmt = FormatNumber(gt + tx + tx2, Decimals1)
                    Else
                        RefundAmt = FormatNumber(gt, Decimals1)
                    End If

                    OpenRefunds()

                    Dim XX4con As New SQLiteConnection(SQLConnectionString)
                    Dim XX4cmd As New SQLiteCommand(SqlCommandString, XX4con)

                    XX4con.Open()
                    ' The refund record stores the positive amount under the Text12 invoice id.
                    ' Converting through the short date string keeps only today's date with no
                    ' time part.
                    Dim XX4cmd1 As New SQLiteCommand("INSERT INTO " & TableString & " ([Date],Amount,invoiceid) VALUES (@Date,@Amount,@invoiceid)", XX4con)
                    XX4cmd1.Parameters.AddWithValue("@Date", CDate(Today.ToShortDateString))
                    XX4cmd1.Parameters.AddWithValue("@Amount", RefundAmt)
                    XX4cmd1.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                    XX4cmd1.ExecuteNonQuery()
                    XX4con.Close()

                    ' RefundPrint stays True while any card form runs and while printing happens
                    ' below, and is cleared before Button20's handler is called.
                    RefundPrint = True

                    ' A payment text starting with "CC:" marks a card sale. Each processor branch
                    ' takes the reference found after its own marker; without that marker in
                    ' Text6 the reference field is left empty.
                    If Microsoft.VisualBasic.Left(Text6.Text, 3) = "CC:" Then
                        ' Yes sends the refund back to the card through the form for the
                        ' configured CCProcessing value, and No falls through to a cash refund.
                        ' Each form gets the amount and the invoice id and is shown modally, with
                        ' some of its buttons hidden first.
                        If msgboxYN("This was a Charge payment." & vbNewLine & _
                        "Would you like to credit this refund back" & vbNewLine & _
                        "to the same charge card?" & vbNewLine & _
                        "[Select ""NO"", for cash refund]", _
                         "Yes", "No", False) = "vbYes" Then
                            Refund = True
                            If CCProcessing = "X-Charge" Then
                                With XCHARGE
                                    .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                    .Text3.Text = Trim(Text12.Text)
                                    .Text2.Text = Text9.Text
                                    .Button17.Visible = False
                                    .Button10.Visible = False
                                    .Button18.Visible = False
                                    .Button8.Visible = False
                                    .Button21.Visible = False
                                    Dim RefString As Object
                                    ' Split on the marker text: for a payment text of "CC: ...
                                    ' Approval:123", element 1 is "123". When the marker is absent
                                    ' there is no element 1, so the reference box is set to empty
                                    ' instead.
                                    RefString = Split(Text6.Text, "Approval:")
                                    .txtRefNum.Text = If(UBound(RefString) >= 1, CStr(RefString(1)), "")
                                    .ShowDialog()
                                End With
                            ElseIf CCProcessing = "MerchantWARE" Then
                                With MerchantWARE
                                    .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                    .Text3.Text = Trim(Text12.Text)
                                    Dim RefString As Object
                                    RefString = Split(Text6.Text, "RefNum:")
                                    .txtRefNum.Text = If(UBound(RefString) >= 1, CStr(RefString(1)), "")
                                    .Button17.Visible = False
                                    .Button19.Visible = False
                                    .Button10.Visible = False
                                    .ShowDialog()
                                End With
                            ElseIf CCProcessing = "PCCharge" Then
                                With PCCharge
                                    .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                    .Text3.Text = Trim(Text12.Text)
                                    Dim RefString As Object
                                    RefString = Split(Text6.Text, "TroutD:")
                                    .txtTroutD.Text = If(UBound(RefString) >= 1, CStr(RefString(1)), "")
                                    .Button17.Visible = False
                                    .Button21.Visible = False
                                    .ShowDialog()
                                End With
                            ElseIf CCProcessing = "ChargeItPro" Then
                                With ChargeItPro
                                    .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                    .Text3.Text = Trim(Text12.Text)
                                    Dim RefString As Object

                                    RefString = Split(Text6.Text, "UniqueTransID:")

                                    .TextBox_UniqueTransRef.Text = If(UBound(RefString) >= 1, CStr(RefString(1)), "")
                                    .Button17.Visible = False
                                    .Button18.Visible = False
                                    .Button21.Visible = False
                                    .ShowDialog()
                                End With
                            ElseIf CCProcessing = "Mercury" Then
                                With MercuryPay
                                    .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                    .Text3.Text = Trim(Text12.Text)
                                    .Text2.Text = Text9.Text
                                    .Button17.Visible = False
                                    .Button18.Visible = False
                                    .Button8.Visible = False
                                    .Button21.Visible = False
                                    .Button1.Visible = False
                                    .Button6.Visible = False
                                    .Button4.Visible = False
                                    dim refstring as object
                                    RefString = Split(Text6.Text, "Auth:")
                                    .txtRefNum.Text = If(UBound(RefString) >= 1, CStr(RefString(1)), "")
                                    .ShowDialog()
                                End With
                            ElseIf CCProcessing = "Mercury2" Then
                                With MercuryPay2
                                    .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                    .TextBox1.Text = Trim(Text12.Text)
                                    .Text2.Text = Text9.Text
                                    .Button17.Visible = False
                                    .Button13.Visible = False
                                    .Button8.Visible = False
                                    .Button21.Visible = False
                                    .Button1.Visible = False
                                    .Button6.Visible = False
                                    .Button4.Visible = False
                                    Dim RefString As Object
                                    RefString = Split(Text6.Text, "Ref#:")
                                    .txtRefNum.Text = If(UBound(RefString) >= 1, CStr(RefString(1)), "")
                                    .ShowDialog()
                                End With
                            Else
                                ' An unrecognised CCProcessing value only shows the message; no
                                ' card form opens, and the drawer is not opened either.
                                MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                            End If
                        Else
                            ' A cash refund opens the drawer unless the drawer setting is the text
                            ' "none".
                            If drawer <> "none" Then
                                KickDrawer()
                            End If
                            MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                        End If
                    Else
                        If drawer <> "none" Then
                            KickDrawer()
                        End If
                        MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                    End If

                    OpenInvoice()

                    Dim XX5con As New SQLiteConnection(SQLConnectionString)
                    Dim XX5cmd As New SQLiteCommand(SqlCommandString, XX5con)

                    XX5con.Open()

                    ' Flags the invoice in Text12 as refunded; this runs after the card or cash
                    ' step, whatever that form did.
                    Dim XX5bcmd As New SQLiteCommand("UPDATE " & TableString & " SET refunded = @refunded WHERE invoiceid = @invoiceid", XX5con)
                    XX5bcmd.Parameters.AddWithValue("@refunded", CType(True, Boolean))
                    XX5bcmd.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                    XX5bcmd.ExecuteNonQuery()

                    XX5con.Close()

                    ' Button19's handler runs only when the setup row did not turn the printer
                    ' off, and it runs while RefundPrint is still True.
                    If PrinterOff = False Then
                        Button19_Click(Button19, New System.EventArgs)
                    End If

                    RefundPrint = False
                    ' Button20's handler is called last, after RefundPrint has been reset.
                    Button20_Click(Button20, New System.EventArgs)
                Else
                    ' Reached only when the pair check found an item already refunded line by
                    ' line; nothing has been written at this point.
                    MsgBox("This invoice already has some items refunded individually!", MsgBoxStyle.Critical, "Error")
                End If
            End If
        Else
            MsgBox("You must select an Invoice first (by entering the invoice number and clicking 'Find')!", MsgBoxStyle.Critical, "Error")
        End If

    End Sub
#End Region

End Class
