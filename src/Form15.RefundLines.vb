Imports System.Data.SQLite
Imports System.IO.Ports

Partial Friend Class Form15
    Inherits System.Windows.Forms.Form

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' The button drops one pixel and comes back after the pause, which shows the press.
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
        Dim CstrArray() As String
        Dim Csar() As Int16
        Dim CKar() As Single
        Dim Ukr(), TarD(), NpR(), TarO1() As Single
        Dim TarO() As String
        Dim myrow As DataRowView
        Dim SNcar() As String
        Dim SqLcommand As SQLite.SQLiteCommand
        Dim qq As Int16
        Dim TxAar(), TrAar() As Single
        Dim TrAar1() As Single
        Dim NoRefund As Boolean
        Dim KlpR As Int16
        Dim CstrArrayR() As String
        Dim Tx(), Tr() As Single
        Button17.Top = Button17.Top - 1


        ' Nothing is read or written unless the user confirms.
        If msgboxYN("Are you sure you want to refund ?", "Yes", "No", False) = "vbYes" Then
            If (DataGridView1.SelectedRows.Count > 0) Then
                Dim selectedIDs As String = ""
                For Each row In DataGridView1.SelectedRows
                    If Trim(selectedIDs) = "" Then
                        ' Grid rows are numbered from 1 here. Each number is used as index - 1
                        ' into the arrays filled in lineid order, so the grid rows must appear in
                        ' that same order.
                        selectedIDs = (row.Index + 1)
                    Else
                        selectedIDs = selectedIDs & "," & (row.Index + 1)
                    End If
                Next
                CstrArrayR = Trim(selectedIDs).Split(",")
                RefundAmt = 0
                ' index is set outside this handler. At 0 nothing is written and the user is asked
                ' to pick a row.
                If index <> 0 Then

                    Dim NR As Boolean = False
                    NNN = 1
                    OpenSetup()
                    sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                    sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                    sqlConnection1.Open()
                    sqlReader = sqlCmd.ExecuteReader()
                    dTable = New DataTable(TableString)
                    dTable.Load(sqlReader)
                    Me.BindingSource1.DataSource = dTable
                    ' Only the current row of the setup table is read.
                    myrow = BindingSource1.Current()

                    ' printeroff takes precedence. When it is set, the logo setup and the receipt
                    ' print below are skipped, and PrinterOn stays False.
                    If myrow.Row.Item("printeroff") Then
                        NR = True
                    ElseIf myrow.Row.Item("Printer") Then
                        PrinterOn = True
                    Else
                        PrinterOn = False
                    End If
                    taxname1 = myrow.Row.Item("tax1")
                    taxname2 = myrow.Row.Item("tax2")
                    sqlReader.Close()
                    sqlConnection1.Close()
                    If NR = False Then
                        If PrinterOn = True Then
                            With Form6
                                ' The receipt logo is shown only when the path is not "none", the
                                ' file exists and ReceiptLogo is on.
                                If logo <> "none" And FExists(logo) And ReceiptLogo = True Then
                                    .Image8.Visible = True
                                    Dim oldLogo As Image = .Image8.Image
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


                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
                    sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                    sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                    ' The lines to refund are read from the invoice whose id is in Text1.
                    sqlCmd.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                    sqlConnection1.Open()
                    sqlReader = sqlCmd.ExecuteReader()
                    ' qq is a fresh local starting at 0, so this count always runs. It sizes every
                    ' per-line array below.
                    If qq = 0 Then
                        While sqlReader.Read()
                            wwZ = wwZ + 1
                        End While
                        qq = wwZ
                    End If
                    sqlReader.Close()
                    sqlConnection1.Close()


                    ' These arrays run in parallel: slot n of each holds the same invoice line, in
                    ' lineid order.
                    ReDim Csar(qq - 1), Ukr(qq - 1), NpR(qq - 1), TarD(qq - 1), TarO(qq - 1), TarO1(qq - 1), TrAar1(qq - 1), CstrArray(qq - 1), Tx(qq - 1), Tr(qq - 1), CKar(qq - 1), TxAar(qq - 1), TrAar(qq - 1), SNcar(qq - 1)

                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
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


                    ' Walks the bound rows with MoveNext, relying on the same row count as the
                    ' counting query, which uses the same joins and invoice id.
                    For NN = 0 To qq - 1
                        Csar(NN) = myrow.Row.Item("lineid")
                        Ukr(NN) = myrow.Row.Item("price")
                        TarD(NN) = myrow.Row.Item("supply")
                        NpR(NN) = myrow.Row.Item("qty")
                        TarO(NN) = myrow.Row.Item("SO")
                        TarO1(NN) = myrow.Row.Item("warranty")
                        TrAar1(NN) = myrow.Row.Item("shipping")
                        CstrArray(NN) = myrow.Row.Item("itemid")
                        ' Taxes are rounded to Decimals1 by FormatNumber and converted back to
                        ' Single.
                        Tx(NN) = FormatNumber(CSng(myrow.Row.Item("tax")), Decimals1)
                        Tr(NN) = FormatNumber(CSng(myrow.Row.Item("tax2")), Decimals1)
                        SNcar(NN) = myrow.Row.Item("serial")
                        If PostTaxInsertion = True Then
                            ' CKar holds the line total and is only used for its sign in the check
                            ' below. With PostTaxInsertion it is price + warranty + shipping +
                            ' both taxes, for example 10 + 2 + 0 + 0.8 + 0 = 12.8. Otherwise it is
                            ' the price alone.
                            CKar(NN) = CKar(NN) + myrow.Row.Item("price") + myrow.Row.Item("warranty") + myrow.Row.Item("shipping") + FormatNumber(myrow.Row.Item("tax"), Decimals1) + FormatNumber(myrow.Row.Item("tax2"), Decimals1)
                        Else
                            CKar(NN) += myrow.Row.Item("price")
                        End If
                        ' TxAar and TrAar start at 0 after ReDim, so += stores the rounded tax of
                        ' each line.
                        TxAar(NN) += FormatNumber(CDbl(myrow.Row.Item("tax")), Decimals1)
                        TrAar(NN) += FormatNumber(CDbl(myrow.Row.Item("tax2")), Decimals1)
                        BindingSource1.MoveNext()
                        myrow = BindingSource1.Current()
                    Next
                    sqlReader.Close()
                    sqlConnection1.Close()


                    ' Each selected line is checked against the whole invoice. Lines with the same
                    ' item id are split by the sign of their CKar total: positive lines count as
                    ' sold (QtyRE) and zero or negative lines count as already refunded (QtyADD).
                    ' For example, 3 sold and 1 refunded leaves 2, so a selected line of qty 3 is
                    ' refused. One refused line blocks the whole refund, because NoRefund is never
                    ' reset to False.
                    For wwZ = 0 To UBound(CstrArrayR)
                        index = CstrArrayR(wwZ)
                        Dim QtyRE, QtyADD As Int16
                        QtyRE = 0
                        QtyADD = 0
                        For KlpR = 0 To qq - 1
                            If CstrArray(index - 1) = CstrArray(KlpR) Then
                                If CKar(KlpR) > 0 Then
                                    QtyRE = QtyRE + NpR(KlpR)
                                Else
                                    QtyADD = QtyADD + NpR(KlpR)
                                End If
                            End If
                        Next
                        If QtyRE <= QtyADD Then
                            NoRefund = True
                        End If
                        If QtyRE - QtyADD < NpR(index - 1) Then
                            NoRefund = True
                        End If
                    Next


                    If NoRefund = False Then

                        For wwZ = 0 To UBound(CstrArrayR)
                            index = CstrArrayR(wwZ)
                            If PostTaxInsertion = True Then
                                ' Price plus each tax taken as a percent of the price, plus warranty
                                ' and shipping, rounded to Decimals1. For example, price 20 with Tx 8,
                                ' Tr 0 and warranty 2 adds 23.6.
                                RefundAmt = RefundAmt + (FormatNumber(((Ukr(index - 1) + Ukr(index - 1) * Tx(index - 1) / 100) + (Ukr(index - 1) * Tr(index - 1) / 100)) + TarO1(index - 1) + TrAar1(index - 1), Decimals1))
                            Else
                                RefundAmt = RefundAmt + Ukr(index - 1)
                            End If
                        Next
                        For wwZ = 0 To UBound(CstrArrayR)
                            index = CstrArrayR(wwZ)
                            DataGridView1.Visible = False
                            ' The insert below uses TableString and the connection string as they
                            ' are after OpenCross.
                            OpenCross()
                            sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                            sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                            sqlConnection1.Open()
                            SqLcommand = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,customerid,qty,supply,price,tax,tax2,warranty,shipping,specialorder) VALUES (@invoiceid,@lineid,@itemid,@customerid,@qty,@supply,@price,@tax,@tax2,@warranty,@shipping,@specialorder)", sqlConnection1)
                            ' Refund lines are written under the invoice id in Text12, while the
                            ' lines were read from the one in Text1.
                            SqLcommand.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                            ' Refund line ids carry on after the qq lines of the invoice that was
                            ' read. With qq = 4 and two selected rows they are 5 and 6. Qty stays
                            ' positive and every money field is negated, so these rows count as
                            ' refunded (CKar <= 0) in the check above.
                            SqLcommand.Parameters.AddWithValue("@lineid", qq + 1 + wwZ)
                            SqLcommand.Parameters.AddWithValue("@itemid", CstrArray(index - 1))
                            SqLcommand.Parameters.AddWithValue("@customerid", Text4.Text)
                            SqLcommand.Parameters.AddWithValue("@qty", NpR(index - 1))
                            SqLcommand.Parameters.AddWithValue("@supply", TarD(index - 1))
                            SqLcommand.Parameters.AddWithValue("@price", (Ukr(index - 1) * -1))
                            SqLcommand.Parameters.AddWithValue("@tax", (Tx(index - 1) * -1))
                            SqLcommand.Parameters.AddWithValue("@tax2", (Tr(index - 1) * -1))
                            SqLcommand.Parameters.AddWithValue("@warranty", TarO1(index - 1) * -1)
                            SqLcommand.Parameters.AddWithValue("@shipping", TrAar1(index - 1) * -1)
                            SqLcommand.Parameters.AddWithValue("@specialorder", TarO(index - 1))
                            SqLcommand.ExecuteNonQuery()
                            sqlConnection1.Close()
                            OpenInventory()
                            sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                            sqlCmd = New SQLiteCommand(SqlCommandString, sqlConnection1)
                            sqlConnection1.Open()
                            sqlReader = sqlCmd.ExecuteReader()
                            dTable = New DataTable(TableString)
                            dTable.Load(sqlReader)
                            Me.BindingSource1.DataSource = dTable
                            myrow = BindingSource1.Current()
                            ' Stock is returned only to the inventory row whose dtq is 0 for this
                            ' item.
                            SqLcommand = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET stock = stock + @stock WHERE dtq = @dtq and itemid = @itemid", sqlConnection1)
                            SqLcommand.Parameters.AddWithValue("@stock", NpR(index - 1))
                            SqLcommand.Parameters.AddWithValue("@dtq", 0)
                            SqLcommand.Parameters.AddWithValue("@itemid", CstrArray(index - 1))
                            SqLcommand.ExecuteNonQuery()

                            ' A serial number goes back into the serial list unless it is blank or
                            ' the literal "none".
                            If Not Trim(SNcar(index - 1)) = "" And Not Trim(SNcar(index - 1)) = "none" Then
                                OpenSerialNumbers()
                                Dim SqL2command As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (ItemID,Serial) VALUES (@ItemID,@Serial)", sqlConnection1)
                                SqL2command.Parameters.AddWithValue("@ItemID", CstrArray(index - 1))
                                SqL2command.Parameters.AddWithValue("@Serial", SNcar(index - 1))
                                SqL2command.ExecuteNonQuery()
                            End If

                            ' The same item id is bound to both the count and the row query.
                            Dim SqlCommand2 As New SQLiteCommand("SELECT COUNT(*) FROM Matrix WHERE upper(itemid) = @Text1", sqlConnection1)
                            SqlCommand2.Parameters.AddWithValue("@Text1", CstrArray(index - 1))
                            Dim SqlCommand2D As New SQLiteCommand("SELECT * FROM Matrix WHERE upper(itemid) = @Text1", sqlConnection1)
                            SqlCommand2D.Parameters.AddWithValue("@Text1", CstrArray(index - 1))
                            Dim count As Integer = CInt(SqlCommand2.ExecuteScalar())
                            If (count > 0) Then
                                ' The COUNT sizes the array filled by the following SELECT. Both
                                ' use the same filter, so the reader fills exactly count slots.
                                Dim VariationsAr(count - 1) As String
                                Dim VariationR As SQLiteDataReader
                                VariationR = SqlCommand2D.ExecuteReader()
                                Dim VCount3 As Int16 = 0
                                While VariationR.Read()
                                    VariationsAr(VCount3) = VariationR("Variation1") & "~" & VariationR("Variation2")
                                    VCount3 = VCount3 + 1
                                End While
                                Dim varDropdown1, ARVariation(1) As String
                                ' Each choice is "Variation1~Variation2", so the Split on "~"
                                ' gives the two values used to find the Matrix row to restock.
                                varDropdown1 = DropDownInputBox1("Select the correct product variations for " & Chr(34) & CstrArray(index - 1) & Chr(34) & ", from the drop-down menu below:", VariationsAr)
                                ARVariation = Trim(varDropdown1).Split("~")

                                ' The quantity goes only to the Matrix row matching the item and
                                ' both chosen variations.
                                SqLcommand = New SQLite.SQLiteCommand("UPDATE Matrix SET qty = qty + @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", sqlConnection1)
                                SqLcommand.Parameters.AddWithValue("@qty", NpR(index - 1))
                                SqLcommand.Parameters.AddWithValue("@itemID", CstrArray(index - 1))
                                SqLcommand.Parameters.AddWithValue("@Variation1", ARVariation(0))
                                SqLcommand.Parameters.AddWithValue("@Variation2", ARVariation(1))
                                SqLcommand.ExecuteNonQuery()
                                VariationR.Close()
                            End If
                            ' This closes the inventory reader opened above. The variation reader
                            ' is closed separately inside its branch.
                            sqlReader.Close()
                            sqlConnection1.Close()
                        Next
                    End If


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
                        ' Stores today's date with the time part dropped.
                        SqLcommand.Parameters.AddWithValue("@Date", CDate(Today.ToShortDateString()))
                        ' The total stored is the sum worked out before any line was written.
                        SqLcommand.Parameters.AddWithValue("@Amount", RefundAmt)
                        SqLcommand.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))
                        SqLcommand.ExecuteNonQuery()

                        sqlReader.Close()
                        sqlConnection1.Close()
                        ' Only payments whose Text6 starts with "CC:" are offered a credit back to
                        ' the card. All other payments go straight to the cash path.
                        If Microsoft.VisualBasic.Left(Text6.Text, 3) = "CC:" Then
                            Dim CC_Ys_No As String = "This was a Charge payment." & vbCrLf &
                                "Would you like to credit this refund back" & vbCrLf &
                                "to the same charge card?" & vbCrLf &
                                "[Select " & Chr(34) & "NO" & Chr(34) & ", for cash refund]"
                            If msgboxYN(CC_Ys_No, "Yes", "No", False) = "vbYes" Then
                                ' Refund is set before the processor dialog opens.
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
                                    ' When no known processor is configured, only the message is
                                    ' shown and the drawer is not opened.
                                    MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                                End If
                            Else
                                ' The cash refund opens the drawer unless drawer is set to "none".
                                If Not drawer = "none" Then KickDrawer()
                                MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                            End If
                        Else
                            If Not drawer = "none" Then KickDrawer()
                            MsgBox("Transaction done! CHANGE: " & FormatNumber(RefundAmt, Decimals1), MsgBoxStyle.Information, "Thank you!")
                        End If
                        ' RefundPrint is True only for the duration of the print call. The print
                        ' is skipped when printeroff was set.
                        RefundPrint = True
                        ' The reads above rebound BindingSource1, the grid's source, to other tables;
                        ' the invoice is found again so that the receipt print sees its lines.
                        If NR = False Then Button8_Click(Nothing, New System.EventArgs())
                        If NR = False Then Button19_Click(Button19, New System.EventArgs())
                        RefundPrint = False
                        MsgBox("Transaction completed!", MsgBoxStyle.Information, "Information")
                        ' Runs once the refund is finished.
                        Button20_Click(Button20, New System.EventArgs())
                    Else
                        MsgBox("This item was already refunded!", MsgBoxStyle.Critical, "Information")
                    End If
                Else
                    MsgBox("You need to select a row from the table first!", MsgBoxStyle.Critical, "Error")
                End If
                ' index goes back to 0 whether or not the refund went through, so the next click
                ' starts from no selection.
                index = 0
            Else
                MsgBox("Please select a row (not just a single cell), from this invoice, first!" & vbCrLf _
                       & "To select an entire row, you must click on the" & vbCrLf _
                       & "very first cell of the row in question.", MsgBoxStyle.Critical, "Error")
                ' Leaves without touching index.
                Exit Sub
            End If
        End If

    End Sub

End Class
