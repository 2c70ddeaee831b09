' Refunds the invoice rows picked in DataGridView1 and puts the refunded goods back in stock.
' After a confirmation, the handler reads printer and tax settings and loads the invoice's lines
' twice: once to count them and once to fill parallel arrays. It refuses the whole refund if any
' selected item has fewer units left than the quantity being refunded. Otherwise it writes a
' negated copy of each selected line, adds the quantity back to inventory, serial numbers and
' variation stock, and records the total in the refunds table. The Open* helpers supply the shared
' SQLConnectionString, SqlCommandString and TableString that the following connection and commands
' read, so each helper has to run just before the statements that use its table. The money then
' goes back through the processor form chosen by CCProcessing or through the cash drawer, and a
' receipt is printed unless the setup row turns printing off.
Imports System.Data.SQLite
Imports System.IO.Ports

Partial Friend Class Form15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler for the refund button. It needs the class-level index to be nonzero, meaning a row
    ''' was chosen, and it clears index after any attempt that gets past the row-selection check.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' The button moves down one pixel for a short Pause and then back up, which gives it a
        ' pressed look before any work starts.
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Dim NN, NNN As Int16
        Dim PrinterOn As Boolean
        Dim wwZ As Integer
        Dim row As DataGridViewRow
        Dim sqlConnection1 As SQLiteConnection
        Dim sqlCmd As SQLiteCommand
        Dim sqlReader As SQLiteDataReader
        Dim dTable As DataTable
        Dim LineItemIds() As String
        Dim LineIds() As Int16
        Dim LineTotals() As Single
        Dim LinePrices(), LineSupplies(), LineQtys(), LineWarranties() As Single
        Dim LineSpecialOrders() As String
        Dim myrow As DataRowView
        Dim LineSerials() As String
        Dim SqLcommand As SQLite.SQLiteCommand
        Dim qq As Int16
        Dim RoundedTaxes(), RoundedTaxes2() As Single
        Dim LineShippings() As Single
        Dim NoRefund As Boolean
        Dim LineIndex As Int16
        Dim SelectedLineNumbers() As String
        Dim LineTaxes(), LineTaxes2() As Single
        Button17.Top = Button17.Top - 1


        ' Nothing happens unless msgboxYN returns the text "vbYes". Answering No leaves the form
        ' and the database untouched.
        If msgboxYN("Are you sure you want to refund ?", "Yes", "No", False) = "vbYes" Then
            ' Only whole selected rows count. A selection made of cells alone leads to the error
            ' message in the Else branch and an early exit.
            If (DataGridView1.SelectedRows.Count > 0) Then
                Dim selectedIDs As String = ""
                ' Builds a comma list of 1-based row numbers in the order SelectedRows yields
                ' them. For example, selecting grid rows 0 and 2 gives "1,3", and later code
                ' subtracts 1 from each number to reach its array slot.
                For Each row In DataGridView1.SelectedRows
                    If Trim(selectedIDs) = "" Then
                        selectedIDs = (row.Index + 1)
                    Else
                        selectedIDs = selectedIDs & "," & (row.Index + 1)
                    End If
                Next
                SelectedLineNumbers = Trim(selectedIDs).Split(",")
                ' RefundAmt accumulates across the selected lines, so it has to start from 0 on
                ' every click.
                RefundAmt = 0
                ' index is a class-level value. When it is 0, no row is taken as chosen and the
                ' select-a-row message is shown instead.
                If index <> 0 Then

                    Dim NR As Boolean = False
                    NNN = 1
                    ' The next lines read whatever query, table name and connection string
                    ' OpenSetup leaves in the shared strings. Only the current row of that result,
                    ' the first one, is used.
                    OpenSetup()
                    sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                    sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                    sqlConnection1.Open()
                    sqlReader = sqlCmd.ExecuteReader()
                    dTable = New DataTable(TableString)
                    dTable.Load(sqlReader)
                    Me.BindingSource1.DataSource = dTable
                    myrow = BindingSource1.Current()

                    ' printeroff takes precedence over Printer. When printeroff is set, NR becomes
                    ' True, the logo step is skipped, and the receipt handlers are not called
                    ' after the refund.
                    If myrow.Row.Item("printeroff") Then
                        NR = True
                    ElseIf myrow.Row.Item("Printer") Then
                        PrinterOn = True
                    Else
                        PrinterOn = False
                    End If
                    ' Both tax names are taken from the same setup row before its reader and
                    ' connection are closed.
                    taxname1 = myrow.Row.Item("tax1")
                    taxname2 = myrow.Row.Item("tax2")
                    sqlReader.Close()
                    sqlConnection1.Close()
                    If NR = False Then
                        If PrinterOn = True Then
                            With Form6
                                ' A logo is shown only when its path is not "none", the file
                                ' exists and ReceiptLogo is set. In every other case Image8 is
                                ' hidden.
                                If logo <> "none" And FExists(logo) And ReceiptLogo = True Then
                                    .Image8.Visible = True
                                    Dim oldLogo As Image = .Image8.Image
                                    ' The file is copied into a new Bitmap inside Using, so the
                                    ' file is released at once. The previous image is disposed
                                    ' only after the replacement is in place.
                                    Using img As Image = Image.FromFile(logo)
                                        .Image8.Image = New Bitmap(img)
                                    End Using
                                    If oldLogo IsNot Nothing Then oldLogo.Dispose()
                                Else
                                    .Image8.Visible = False
                                End If
                            End With
                        End If
                    End If


                    ' For the invoice-line queries, the shared connection and command strings are
                    ' set directly here rather than through an Open* helper.
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    ' The inner joins keep only lines whose invoice, customer and inventory rows
                    ' all exist, so a line with a missing item or customer is neither counted nor
                    ' loaded. The invoice id comes from Text1, trimmed.
                    SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
                    sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                    sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                    sqlCmd.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                    sqlConnection1.Open()
                    sqlReader = sqlCmd.ExecuteReader()
                    ' qq is a local that starts at 0, so this branch always runs and qq ends up as
                    ' the number of joined lines. wwZ also starts at 0 here and is reused later as
                    ' a loop counter.
                    If qq = 0 Then
                        While sqlReader.Read()
                            wwZ = wwZ + 1
                        End While
                        qq = wwZ
                    End If
                    sqlReader.Close()
                    sqlConnection1.Close()


                    ' Every parallel array gets qq slots, one per invoice line in lineid order.
                    ' Slot k holds the k-th line, and a selected row number n is read from slot
                    ' n-1.
                    ReDim LineIds(qq - 1), LinePrices(qq - 1), LineQtys(qq - 1), LineSupplies(qq - 1), LineSpecialOrders(qq - 1), LineWarranties(qq - 1), LineShippings(qq - 1), LineItemIds(qq - 1), LineTaxes(qq - 1), LineTaxes2(qq - 1), LineTotals(qq - 1), RoundedTaxes(qq - 1), RoundedTaxes2(qq - 1), LineSerials(qq - 1)

                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    ' Uses the same joins, filter and ordering as the counting query, with supply
                    ' and serial added, so the rows loaded here line up with the qq slots.
                    SqlCommandString = "select [cross].supply as Supply, [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
                    sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                    sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                    sqlCmd.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                    sqlConnection1.Open()
                    sqlReader = sqlCmd.ExecuteReader()
                    dTable = New DataTable(TableString)
                    dTable.Load(sqlReader)
                    Me.BindingSource1.DataSource = dTable
                    myrow = BindingSource1.Current()


                    ' Walks the loaded table through BindingSource1, copying each column of the
                    ' current row into the slot at the same position.
                    For NN = 0 To qq - 1
                        LineIds(NN) = myrow.Row.Item("lineid")
                        LinePrices(NN) = myrow.Row.Item("price")
                        LineSupplies(NN) = myrow.Row.Item("supply")
                        LineQtys(NN) = myrow.Row.Item("qty")
                        LineSpecialOrders(NN) = myrow.Row.Item("SO")
                        LineWarranties(NN) = myrow.Row.Item("warranty")
                        LineShippings(NN) = myrow.Row.Item("shipping")
                        LineItemIds(NN) = myrow.Row.Item("itemid")
                        ' Each tax is rounded to Decimals1 places with FormatNumber and converted
                        ' back to Single. The negated rows and the refund total therefore use the
                        ' rounded value.
                        LineTaxes(NN) = FormatNumber(CSng(myrow.Row.Item("tax")), Decimals1)
                        LineTaxes2(NN) = FormatNumber(CSng(myrow.Row.Item("tax2")), Decimals1)
                        LineSerials(NN) = myrow.Row.Item("serial")
                        If PostTaxInsertion = True Then
                            ' LineTotals holds the line total and is only used for its sign in the check
                            ' below. With PostTaxInsertion it is price + warranty + shipping +
                            ' both taxes, for example 10 + 2 + 0 + 0.8 + 0 = 12.8. Otherwise it is
                            ' the price alone.
                            LineTotals(NN) = LineTotals(NN) + myrow.Row.Item("price") + myrow.Row.Item("warranty") + myrow.Row.Item("shipping") + FormatNumber(myrow.Row.Item("tax"), Decimals1) + FormatNumber(myrow.Row.Item("tax2"), Decimals1)
                        Else
                            LineTotals(NN) += myrow.Row.Item("price")
                        End If
                        ' RoundedTaxes and RoundedTaxes2 start at 0 after ReDim, so += stores the rounded tax of
                        ' each line.
                        RoundedTaxes(NN) += FormatNumber(CDbl(myrow.Row.Item("tax")), Decimals1)
                        RoundedTaxes2(NN) += FormatNumber(CDbl(myrow.Row.Item("tax2")), Decimals1)
                        ' Moving to the next row before the next pass keeps myrow in step with NN.
                        ' The loop ends on qq, not on the end of the BindingSource.
                        BindingSource1.MoveNext()
                        myrow = BindingSource1.Current()
                    Next
                    sqlReader.Close()
                    sqlConnection1.Close()


                    ' Each selected line is checked against the whole invoice. Lines with the same
                    ' item id are split by the sign of their LineTotals entry: positive lines count as
                    ' sold (QtyRE) and zero or negative lines count as already refunded (QtyADD).
                    ' For example, 3 sold and 1 refunded leaves 2, so a selected line of qty 3 is
                    ' refused. One refused line blocks the whole refund, because NoRefund is never
                    ' reset to False.
                    For wwZ = 0 To UBound(SelectedLineNumbers)
                        ' The selected row number, held as a string, is converted into the numeric
                        ' index field. index - 1 is the array slot used below.
                        index = SelectedLineNumbers(wwZ)
                        Dim QtyRE, QtyADD As Int16
                        QtyRE = 0
                        QtyADD = 0
                        ' Scans every line of the invoice, not just the selected ones, so negated
                        ' lines already stored on this invoice reduce what can still be refunded.
                        For LineIndex = 0 To qq - 1
                            If LineItemIds(index - 1) = LineItemIds(LineIndex) Then
                                If LineTotals(LineIndex) > 0 Then
                                    QtyRE = QtyRE + LineQtys(LineIndex)
                                Else
                                    QtyADD = QtyADD + LineQtys(LineIndex)
                                End If
                            End If
                        Next
                        ' No units left to refund, for example 2 sold and 2 refunded.
                        If QtyRE <= QtyADD Then
                            NoRefund = True
                        End If
                        ' Fewer units left than this line's quantity. For example, 3 sold and 2
                        ' refunded leaves 1, which is less than a selected qty of 2.
                        If QtyRE - QtyADD < LineQtys(index - 1) Then
                            NoRefund = True
                        End If
                    Next


                    If NoRefund = False Then

                        ' The refund total is summed before anything is written, so RefundAmt is
                        ' complete when the refunds row is inserted and when a processor form is
                        ' filled.
                        For wwZ = 0 To UBound(SelectedLineNumbers)
                            index = SelectedLineNumbers(wwZ)
                            If PostTaxInsertion = True Then
                                ' Price plus each tax taken as a percent of the price, plus warranty
                                ' and shipping, rounded to Decimals1. For example, price 20 with LineTaxes 8,
                                ' LineTaxes2 0 and warranty 2 adds 23.6.
                                RefundAmt = RefundAmt + (FormatNumber(((LinePrices(index - 1) + LinePrices(index - 1) * LineTaxes(index - 1) / 100) + (LinePrices(index - 1) * LineTaxes2(index - 1) / 100)) + LineWarranties(index - 1) + LineShippings(index - 1), Decimals1))
                            Else
                                RefundAmt = RefundAmt + LinePrices(index - 1)
                            End If
                        Next
                        ' For each selected line, the negated insert and the restock steps open
                        ' and close their own connections on every pass.
                        For wwZ = 0 To UBound(SelectedLineNumbers)
                            index = SelectedLineNumbers(wwZ)
                            ' The grid is hidden before the database writes begin.
                            DataGridView1.Visible = False
                            ' OpenCross supplies the table name and connection string used for the
                            ' negated line insert below.
                            OpenCross()
                            sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                            sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                            sqlConnection1.Open()
                            SqLcommand = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,customerid,qty,supply,price,tax,tax2,warranty,shipping,specialorder) VALUES (@invoiceid,@lineid,@itemid,@customerid,@qty,@supply,@price,@tax,@tax2,@warranty,@shipping,@specialorder)", sqlConnection1)
                            ' The refund lines are filed under the invoice id in Text12 and the
                            ' customer id in Text4, while the lines themselves were read using the
                            ' id in Text1.
                            SqLcommand.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                            ' Refund line ids carry on after the qq lines of the invoice that was
                            ' read. With qq = 4 and two selected rows they are 5 and 6. Qty stays
                            ' positive and every money field is negated, so these rows count as
                            ' refunded (LineTotals <= 0) in the check above.
                            SqLcommand.Parameters.AddWithValue("@lineid", qq + 1 + wwZ)
                            SqLcommand.Parameters.AddWithValue("@itemid", LineItemIds(index - 1))
                            SqLcommand.Parameters.AddWithValue("@customerid", Text4.Text)
                            ' Qty, supply and the special-order value are copied unchanged. Only
                            ' the money fields are negated.
                            SqLcommand.Parameters.AddWithValue("@qty", LineQtys(index - 1))
                            SqLcommand.Parameters.AddWithValue("@supply", LineSupplies(index - 1))
                            SqLcommand.Parameters.AddWithValue("@price", (LinePrices(index - 1) * -1))
                            SqLcommand.Parameters.AddWithValue("@tax", (LineTaxes(index - 1) * -1))
                            SqLcommand.Parameters.AddWithValue("@tax2", (LineTaxes2(index - 1) * -1))
                            SqLcommand.Parameters.AddWithValue("@warranty", LineWarranties(index - 1) * -1)
                            SqLcommand.Parameters.AddWithValue("@shipping", LineShippings(index - 1) * -1)
                            SqLcommand.Parameters.AddWithValue("@specialorder", LineSpecialOrders(index - 1))
                            SqLcommand.ExecuteNonQuery()
                            sqlConnection1.Close()
                            ' OpenInventory switches the shared strings to the inventory table.
                            ' Its rows are loaded into BindingSource1, and the same open
                            ' connection then runs the stock update.
                            OpenInventory()
                            sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                            sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                            sqlConnection1.Open()
                            sqlReader = sqlCmd.ExecuteReader()
                            dTable = New DataTable(TableString)
                            dTable.Load(sqlReader)
                            Me.BindingSource1.DataSource = dTable
                            myrow = BindingSource1.Current()
                            ' The returned quantity is added only to inventory rows for this item
                            ' id whose dtq is 0.
                            SqLcommand = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET stock = stock + @stock WHERE dtq = @dtq and itemid = @itemid", sqlConnection1)
                            SqLcommand.Parameters.AddWithValue("@stock", LineQtys(index - 1))
                            SqLcommand.Parameters.AddWithValue("@dtq", 0)
                            SqLcommand.Parameters.AddWithValue("@itemid", LineItemIds(index - 1))
                            SqLcommand.ExecuteNonQuery()

                            ' A serial is put back into the serial-number table only when it is
                            ' neither blank nor "none". OpenSerialNumbers changes TableString, and
                            ' the insert runs on the connection that is already open.
                            If Not Trim(LineSerials(index - 1)) = "" And Not Trim(LineSerials(index - 1)) = "none" Then
                                OpenSerialNumbers()
                                Dim SqL2command As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (ItemID,Serial) VALUES (@ItemID,@Serial)", sqlConnection1)
                                SqL2command.Parameters.AddWithValue("@ItemID", LineItemIds(index - 1))
                                SqL2command.Parameters.AddWithValue("@Serial", LineSerials(index - 1))
                                SqL2command.ExecuteNonQuery()
                            End If

                            ' The count sizes the variation array. The column is compared through
                            ' upper(itemid), so a row matches only when the line's item id equals
                            ' the upper-case form of the stored id.
                            Dim SqlCommand2 As New SQLiteCommand("SELECT COUNT(*) FROM Matrix WHERE upper(itemid) = @Text1", sqlConnection1)
                            SqlCommand2.Parameters.AddWithValue("@Text1", LineItemIds(index - 1))
                            Dim SqlCommand2D As New SQLiteCommand("SELECT * FROM Matrix WHERE upper(itemid) = @Text1", sqlConnection1)
                            SqlCommand2D.Parameters.AddWithValue("@Text1", LineItemIds(index - 1))
                            Dim count As Integer = CInt(SqlCommand2.ExecuteScalar())
                            If (count > 0) Then
                                ' Each matching variation row becomes "Variation1~Variation2", for
                                ' example "Red~Large", and the user picks one of these from the
                                ' drop-down.
                                Dim VariationsAr(count - 1) As String
                                Dim VariationR As SQLiteDataReader
                                VariationR = SqlCommand2D.ExecuteReader()
                                Dim VCount3 As Int16 = 0
                                While VariationR.Read()
                                    VariationsAr(VCount3) = VariationR("Variation1") & "~" & VariationR("Variation2")
                                    VCount3 = VCount3 + 1
                                End While
                                Dim varDropdown1, ARVariation(1) As String
                                varDropdown1 = DropDownInputBox1("Select the correct product variations for " & Chr(34) & LineItemIds(index - 1) & Chr(34) & ", from the drop-down menu below:", VariationsAr)
                                ' Splitting the pick on "~" gives the two parts used in the
                                ' UPDATE. The Split result replaces the array ARVariation was
                                ' declared with.
                                ARVariation = Trim(varDropdown1).Split("~")

                                ' Adds the refunded quantity back to the one variation row that
                                ' matches the item and both chosen parts.
                                SqLcommand = New SQLite.SQLiteCommand("UPDATE Matrix SET qty = qty + @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", sqlConnection1)
                                SqLcommand.Parameters.AddWithValue("@qty", LineQtys(index - 1))
                                SqLcommand.Parameters.AddWithValue("@itemID", LineItemIds(index - 1))
                                SqLcommand.Parameters.AddWithValue("@Variation1", ARVariation(0))
                                SqLcommand.Parameters.AddWithValue("@Variation2", ARVariation(1))
                                SqLcommand.ExecuteNonQuery()
                                VariationR.Close()
                            End If
                            ' The inventory reader and connection are closed at the end of each
                            ' pass, so the next selected line opens fresh ones.
                            sqlReader.Close()
                            sqlConnection1.Close()
                        Next
                    End If


                    ' One refunds row is written for the whole click, carrying the summed
                    ' RefundAmt.
                    If NoRefund = False Then
                        OpenRefunds()
                        sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                        sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                        sqlConnection1.Open()
                        sqlReader = sqlCmd.ExecuteReader()
                        dTable = New DataTable(TableString)
                        dTable.Load(sqlReader)
                        Me.BindingSource1.DataSource = dTable
                        myrow = BindingSource1.Current()

                        SqLcommand = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " ([Date],Amount,invoiceid) VALUES (@Date,@Amount,@invoiceid)", sqlConnection1)
                        ' Today's date passes through its short string form and back to a Date,
                        ' which drops the time of day.
                        SqLcommand.Parameters.AddWithValue("@Date", CDate(Today.ToShortDateString()))
                        SqLcommand.Parameters.AddWithValue("@Amount", RefundAmt)
                        SqLcommand.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                        SqLcommand.ExecuteNonQuery()

                        sqlReader.Close()
                        sqlConnection1.Close()
                        ' A payment text that begins with "CC:" marks a card payment. The user can
                        ' then send the refund back to the card instead of paying it out in cash.
                        If Microsoft.VisualBasic.Left(Text6.Text, 3) = "CC:" Then
                            Dim CC_Ys_No As String = "This was a Charge payment." & vbCrLf &
                                "Would you like to credit this refund back" & vbCrLf &
                                "to the same charge card?" & vbCrLf &
                                "[Select " & Chr(34) & "NO" & Chr(34) & ", for cash refund]"
                            If msgboxYN(CC_Ys_No, "Yes", "No", False) = "vbYes" Then
                                ' Refund is a class-level flag, and it is set before any processor
                                ' form opens.
                                Refund = True
                                ' Each processor branch fills its form with the rounded refund
                                ' amount and the invoice id from Text12. It also copies the
                                ' reference found after that processor's marker in Text6, hides
                                ' some of the form's buttons, and shows the form modally, so this
                                ' handler waits until the form is closed.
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
                                        .Button5.Visible = False
                                        ' The processor reference is the text after its marker in
                                        ' Text6, taken as element 1 of the Split. If the marker is
                                        ' absent, the Split returns one element and the field is
                                        ' left empty.
                                        Dim txtrefnum As Object = Split(Text6.Text, "Approval:")
                                        .txtRefNum.Text = If(UBound(txtrefnum) >= 1, CStr(txtrefnum(1)), "")
                                        .ShowDialog()
                                    End With
                                ElseIf CCProcessing = "MerchantWARE" Then
                                    With MerchantWARE
                                        .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                        .Text3.Text = Trim(Text12.Text)
                                        Dim txtrefnum As Object = Split(Text6.Text, "RefNum:")
                                        .txtRefNum.Text = If(UBound(txtrefnum) >= 1, CStr(txtrefnum(1)), "")
                                        .Button17.Visible = False
                                        .Button5.Visible = False
                                        .Button19.Visible = False
                                        .Button10.Visible = False
                                        .ShowDialog()
                                    End With
                                ElseIf CCProcessing = "PCCharge" Then
                                    With PCCharge
                                        .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                        .Text3.Text = Trim(Text12.Text)
                                        Dim txtrefnum As Object = Split(Text6.Text, "TroutD:")
                                        .txtTroutD.Text = If(UBound(txtrefnum) >= 1, CStr(txtrefnum(1)), "")
                                        .Button17.Visible = False
                                        .Button18.Visible = False
                                        .Button21.Visible = False
                                        .ShowDialog()
                                    End With
                                ElseIf CCProcessing = "ChargeItPro" Then
                                    With ChargeItPro
                                        .TextAmount.Text = FormatNumber(RefundAmt, Decimals1)
                                        .Text3.Text = Trim(Text12.Text)
                                        Dim txtrefnum As Object = Split(Text6.Text, "UniqueTransID:")
                                        .TextBox_UniqueTransRef.Text = If(UBound(txtrefnum) >= 1, CStr(txtrefnum(1)), "")
                                        .Button5.Visible = False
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
                                        Dim txtrefnum As Object = Split(Text6.Text, "Auth:")
                                        .txtRefNum.Text = If(UBound(txtrefnum) >= 1, CStr(txtrefnum(1)), "")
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
                                        Dim txtrefnum As Object = Split(Text6.Text, "Ref#:")
                                        .txtRefNum.Text = If(UBound(txtrefnum) >= 1, CStr(txtrefnum(1)), "")
                                        .ShowDialog()
                                    End With
                                Else
                                    ' An unrecognised CCProcessing value only shows the completion
                                    ' message. The drawer is not kicked in this case.
                                    MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                                End If
                            Else
                                ' For a cash refund of a card payment, the drawer opens unless
                                ' drawer is "none".
                                If Not drawer = "none" Then KickDrawer()
                                MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                            End If
                        Else
                            ' For a payment without the "CC:" prefix, the drawer likewise opens
                            ' unless drawer is "none".
                            If Not drawer = "none" Then KickDrawer()
                            MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                        End If
                        ' RefundPrint is True only while the two handlers below run.
                        RefundPrint = True
                        ' The reads above rebound BindingSource1, the grid's source, to other tables;
                        ' the invoice is found again so that the receipt print sees its lines.
                        If NR = False Then Button8_Click(Nothing, New System.EventArgs())
                        ' Button19_Click runs after Button8_Click, so it sees the reloaded
                        ' invoice. Both calls are skipped when the setup row had printeroff set.
                        If NR = False Then Button19_Click(Button19, New System.EventArgs())
                        RefundPrint = False
                        MsgBox("Transaction completed!", MsgBoxStyle.Information, "Information")
                        ' Button20_Click runs after the success message whatever the print
                        ' setting.
                        Button20_Click(Button20, New System.EventArgs())
                    Else
                        ' A single refused line blocks the whole refund, and in that case no rows
                        ' were written and no stock was changed.
                        MsgBox("This item was already refunded!", MsgBoxStyle.Critical, "Information")
                    End If
                Else
                    MsgBox("You need to select a row from the table first!", MsgBoxStyle.Critical, "Error")
                End If
                ' index is cleared so that the next click needs a fresh row choice.
                index = 0
            Else
                ' A cell-only selection exits here without clearing index.
                MsgBox("Please select a row (not just a single cell), from this invoice, first!" & vbCrLf _
                       & "To select an entire row, you must click on the" & vbCrLf _
                       & "very first cell of the row in question.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        End If

    End Sub

End Class
