' Reprints the receipt for the invoice shown on the form when Button19 is clicked. The handler
' reads printer and receipt settings from the first row of the setup query and copies the form's
' fields into shared variables. It then picks one of two outputs: a page layout on Form6, filled
' 21 lines per page and printed through SharePrinter, or PrintDocument1 with zero margins. For the
' Form6 layout it walks the invoice's line rows with BindingSource1 to total gt and fill the
' lists, groups line prices by tax-rate pair, works out tx and tx2 either on top of or inside the
' prices, then prints totals and cash lines. Finally the reprint flags are cleared and the form
' either stays open or closes and returns to Form1.
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form15
    Inherits System.Windows.Forms.Form

    Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Moves the button down one pixel and back after Pause(0.04), so it looks pressed.
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        ' An invoice must already be found and shown in the grid; with no rows, only the error
        ' message at the end runs.
        If DataGridView1.RowCount > 0 Then
            Dim countstring, refundstring As String

            countstring = "Collected: " : refundstring = "Change Due: "
            ReceiptReprint = True
            Dim Pr1 As Boolean = False
            ' These accumulators must start at zero and the loop flag must be cleared, because the
            ' line loop and tax passes below only add to them.
            endoffile = False : gt = 0.0 : tx = 0.0 : tx2 = 0.0
            Dim count As Short = 1
            ' The first query runs with SQLConnectionString, SqlCommandString and TableString as
            ' they stand after OpenSetup(), and only its first row is read.
            OpenSetup()
            Dim SQLcn1 As New SQLite.SQLiteConnection(SQLConnectionString) 'open database
            Dim SQLcm1 As New SQLite.SQLiteCommand(SqlCommandString, SQLcn1)
            SQLcn1.Open()
            Dim SQLDR1 As SQLite.SQLiteDataReader = SQLcm1.ExecuteReader()
            Dim table1 As New DataTable(TableString)
            table1.Load(SQLDR1)
            'bind data coming from table to controls
            BindingSource1.DataSource = table1
            Dim rowView1 As DataRowView = BindingSource1.Current
            Dim pbool As Boolean
            ' A set printeroff column makes Pr1 True, which skips every printing branch below.
            If rowView1.Row.Item("printeroff") Then Pr1 = True Else If rowView1.Row.Item("Printer") Then pbool = True Else pbool = False
            ' A forced reprint clears Pr1, so printing happens even when printeroff is set.
            If ForcedReprint = True Then Pr1 = False : pbool = False
            taxname1 = rowView1.Row.Item("tax1")
            taxname2 = rowView1.Row.Item("tax2")
            endmsg = rowView1.Row.Item("endmsg")
            endmsg2 = rowView1.Row.Item("endmsg2")
            endmsg3 = rowView1.Row.Item("endmsg3")
            'close the connection
            SQLDR1.Close()
            SQLcn1.Close()
            ' The invoice header fields are copied into shared variables before any printing code
            ' runs.
            customerid = Text4.Text
            invoiceid = Text12.Text
            salesperson1 = Text9.Text
            register = Text11.Text
            location1 = Text7.Text
            payment = Text6.Text

            If Pr1 = False Then
                ReceiptPrintSet()
                Dim screenBounds As Rectangle = Screen.PrimaryScreen.Bounds
                ' The Form6 layout is used only when the screen height, converted to twips and
                ' divided by 15, reaches 975 and the printer scale is at least 11000 by 14625. For
                ' example, a converted height of 768 fails the test, so the PrintDocument1 branch
                ' is taken.
                If Not (PixelsToTwipsY(screenBounds.Height) / 15 >= 975) Then pbool = False Else If SharePrinter.Printer.ScaleWidth >= 11000 And SharePrinter.Printer.ScaleHeight >= 14625 Then pbool = True Else pbool = False
                If pbool = True Then
                    ReceiptPrintSet()
                    With Form6
                        ' Text11's text is appended to whatever text .l4 already holds.
                        .l4.Text = .l4.Text + Text11.Text
                        ' The logo is shown only when logo is not "none", the file exists and
                        ' ReceiptLogo is set.
                        If logo <> "none" And FExists(logo) = True And ReceiptLogo Then
                            .Image8.Visible = True
                            .Image8.Image = Image.FromFile(logo)
                        Else
                            .Image8.Visible = False
                        End If
                        .List1.BeginUpdate() : .List2.BeginUpdate() : .List3.BeginUpdate() : .List4.BeginUpdate() : .List5.BeginUpdate() : .List7.BeginUpdate() : .List8.BeginUpdate()
                        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                        SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
                        SQLcn1 = New SQLite.SQLiteConnection(SQLConnectionString) 'open database
                        SQLcm1 = New SQLite.SQLiteCommand(SqlCommandString, SQLcn1)
                        SQLcm1.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                        SQLcn1.Open()
                        SQLDR1 = SQLcm1.ExecuteReader()
                        Dim p9 As Short = 0
                        While SQLDR1.Read()
                            p9 = p9 + 1
                        End While
                        'close the connection
                        SQLDR1.Close()
                        SQLcn1.Close()
                        QtyTotal = 0
                        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                        SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
                        SQLcn1 = New SQLite.SQLiteConnection(SQLConnectionString) 'open database
                        SQLcm1 = New SQLite.SQLiteCommand(SqlCommandString, SQLcn1)
                        ' The invoice number is trimmed and bound as the @invoiceid parameter, and
                        ' rows come back ordered by lineid.
                        SQLcm1.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
                        SQLcn1.Open()
                        SQLDR1 = SQLcm1.ExecuteReader()
                        Dim table11 As New DataTable(TableString)
                        table11.Load(SQLDR1)
                        'bind data coming from table to controls
                        BindingSource1.DataSource = table11
                        'close the connection
                        SQLDR1.Close()
                        SQLcn1.Close()
                        ' The loop stops when MoveNext fails to advance. On the last row,
                        ' BindingSource.MoveNext leaves Current in place, so the lineid read again
                        ' equals the one just handled. This relies on consecutive rows having
                        ' different lineids.
                        Do Until endoffile = True
                            'bind data coming from table to controls
                            rowView1 = BindingSource1.Current
                            line = rowView1.Row.Item("lineid")
                            price = rowView1.Row.Item("price")
                            qty = rowView1.Row.Item("qty")
                            specialorder = rowView1.Row.Item("SO")
                            warranty = rowView1.Row.Item("warranty")
                            shipping = rowView1.Row.Item("shipping")
                            itemid = rowView1.Row.Item("itemid")
                            ' Price, warranty and shipping of each row are added into gt; qty is
                            ' not multiplied in.
                            gt = gt + rowView1.Row.Item("price") + rowView1.Row.Item("warranty") + rowView1.Row.Item("shipping")
                            itemdescription = rowView1.Row.Item("Description")
                            dd = Text13.Text : tt = Text8.Text
                            BindingSource1.MoveNext()
                            rowView1 = BindingSource1.Current

                            If line = rowView1.Row.Item("lineid") Then endoffile = True
                            ' A page holds 21 rows. Rows 1 to 21 fill the lists; row 22 prints
                            ' that page, clears the lists and starts the next page with itself,
                            ' and count becomes 2.
                            If .List1.Items.Count < 21 Then
                                .List1.Items.Add(CStr(line)) : .List2.Items.Add(itemdescription) : .List3.Items.Add(itemid) : .List4.Items.Add(CStr(warranty)) : .List5.Items.Add(CStr(shipping)) : .List7.Items.Add(CStr(qty)) : .List8.Items.Add(FormatNumber(price, Decimals1))
                            Else
                                count = count + 1 'this is where we print the first fully loaded page.
                                If gift = True Then .List8.Visible = False : .Label10.Visible = False : .Label11.Visible = False : .Label12.Visible = False
                                ' The drawer is kicked before each full page is printed whenever
                                ' drawer is not "none".
                                If drawer <> "none" Then KickDrawer()
                                .PrintForm6() : SharePrinter.Printer.EndDoc()
                                ' Label7 keeps a running page number. At count 2 nothing is cut
                                ' and "2" is appended; at count 3 one character (the length of
                                ' "2") is cut and "3" is appended; at count 11 the two characters
                                ' of "10" are cut.
                                .List1.Items.Clear() : .List2.Items.Clear() : .List3.Items.Clear() : .List4.Items.Clear() : .List5.Items.Clear() : .List7.Items.Clear() : .List8.Items.Clear() : .Label7.Text = .Label7.Text.Substring(0, .Label7.Text.Length - If(count > 2, CStr(count - 1).Length, 0)) + CStr(count)
                                .List1.Items.Add(CStr(line)) : .List2.Items.Add(itemdescription) : .List3.Items.Add(itemid) : .List4.Items.Add(CStr(warranty)) : .List5.Items.Add(CStr(shipping)) : .List7.Items.Add(CStr(qty)) : .List8.Items.Add(FormatNumber(price, Decimals1))
                            End If
                            .List1.EndUpdate() : .List2.EndUpdate() : .List3.EndUpdate() : .List4.EndUpdate() : .List5.EndUpdate() : .List7.EndUpdate() : .List8.EndUpdate()

                        Loop
                        rowView1 = BindingSource1.Current
                        ' Groups line prices by their (tax, tax2) pair so tax is worked out once
                        ' per rate pair. l ends as the number of distinct pairs held in TaxArray
                        ' rows 0 to l-1.
                        If BindingSource1.Count > 0 Then
                            l = 0
                            foundtax = False
                            ReDim TaxArray(BindingSource1.Count - 1, 2)
                            BindingSource1.MoveFirst()
                            rowView1 = BindingSource1.Current

                            For a = 0 To BindingSource1.Count - 1
                                If l = 0 Then
                                    TaxArray(0, 0) = rowView1.Row.Item("tax") : TaxArray(0, 1) = rowView1.Row.Item("tax2") : TaxArray(0, 2) = FormatNumber(rowView1.Row.Item("price"), Decimals1)
                                    l = l + 1
                                Else
                                    ' The search starts at l, the next free slot, and walks back
                                    ' to 0. A match adds this row's price to that group's running
                                    ' total.
                                    For m = l To 0 Step -1
                                        If Trim(rowView1.Row.Item("tax")) = Trim(TaxArray(m, 0)) And Trim(rowView1.Row.Item("tax2")) = Trim(TaxArray(m, 1)) Then
                                            TaxArray(m, 2) = FormatNumber(TaxArray(m, 2) + rowView1.Row.Item("price"), Decimals1)
                                            foundtax = True
                                        End If
                                    Next
                                    If foundtax = True Then
                                        ' On a match l is lowered here and raised again below, so
                                        ' it is left unchanged. Otherwise the row starts a new
                                        ' group at index l. For example, rows (5,0) 10, (5,0) 4
                                        ' and (8,0) 6 give groups 5,0,14 and 8,0,6 with l = 2.
                                        l = l - 1
                                    Else
                                        TaxArray(l, 0) = rowView1.Row.Item("tax") : TaxArray(l, 1) = rowView1.Row.Item("tax2") : TaxArray(l, 2) = FormatNumber(rowView1.Row.Item("price"), Decimals1)
                                    End If
                                    foundtax = False : l = l + 1
                                End If
                                BindingSource1.MoveNext() : rowView1 = BindingSource1.Current
                            Next
                        End If
                        ' With PostTaxInsertion, tax is added on top of the group totals, and each
                        ' amount is rounded to Decimals1 places before it is summed. A group total
                        ' of 14 at rate 5 adds 0.70 at two places. For negative totals the rate is
                        ' negated.
                        If PostTaxInsertion Then
                            For m = 0 To l - 1
                                If TaxArray(m, 2) >= 0 Then
                                    tx = tx + CDbl(FormatNumber(CDbl(TaxArray(m, 2) * TaxArray(m, 0) / 100), Decimals1))
                                    tx2 = tx2 + CDbl(FormatNumber(CDbl(TaxArray(m, 2) * TaxArray(m, 1) / 100), Decimals1))
                                Else
                                    tx = tx + CDbl(FormatNumber(CDbl(TaxArray(m, 2) * (-1 * TaxArray(m, 0)) / 100), Decimals1))
                                    tx2 = tx2 + CDbl(FormatNumber(CDbl(TaxArray(m, 2) * (-1 * TaxArray(m, 1)) / 100), Decimals1))
                                End If
                            Next
                            tx = CSng(FormatNumber(tx, Decimals1)) : tx2 = CSng(FormatNumber(tx2, Decimals1))
                            ' Only in this branch is the tax added into gt, since the prices did
                            ' not include it.
                            gt = gt + CDbl(FormatNumber(CDbl(tx), Decimals1)) + CDbl(FormatNumber(CDbl(tx2), Decimals1))
                        Else
                            For m = 0 To l - 1
                                ' Otherwise the tax is taken out of prices that already include
                                ' it. With TaxCodependent, tax2 is applied on top of price plus
                                ' tax1. For a total of 115.5 with rates 5 and 10, 115.5/1.10 = 105
                                ' gives tx2 10.5, and 105/1.05 = 100 gives tx 5.
                                If TaxCodependent Then
                                    If TaxArray(m, 2) >= 0 Then
                                        tx2 = CDbl(tx2) + CDbl(FormatNumber((TaxArray(m, 2) - (TaxArray(m, 2) / (1 + (CDbl(TaxArray(m, 1) / 100))))), Decimals1))
                                        tx = tx + CDbl(FormatNumber(((TaxArray(m, 2) / (1 + (CDbl(TaxArray(m, 1) / 100)))) - ((TaxArray(m, 2) / (1 + (CDbl(TaxArray(m, 1) / 100)))) / (1 + (CDbl(TaxArray(m, 0) / 100))))), Decimals1))
                                    Else
                                        tx2 = CDbl(tx2) + CDbl(FormatNumber(((TaxArray(m, 2)) - ((TaxArray(m, 2)) / (1 + (-1 * CDbl(TaxArray(m, 1) / 100))))), Decimals1))
                                        tx = tx + CDbl(FormatNumber(((TaxArray(m, 2)) / (1 + (-1 * CDbl(TaxArray(m, 1) / 100))) - ((TaxArray(m, 2)) / (1 + (-1 * CDbl(TaxArray(m, 1) / 100))) / (1 + (-1 * CDbl(TaxArray(m, 0) / 100))))), Decimals1))
                                    End If
                                Else
                                    ' For independent rates, the base is the total divided by one
                                    ' plus the summed rates. For a total of 115 with rates 10 and
                                    ' 5, the base is 100, giving tx 10 and tx2 5.
                                    If TaxArray(m, 2) >= 0 Then
                                        tx = CDbl(tx) + CDbl(FormatNumber(((TaxArray(m, 2)) / (1 + ((Val(TaxArray(m, 0)) + Val(TaxArray(m, 1))) / 100))) * CDbl(TaxArray(m, 0)) / 100, Decimals1))
                                        tx2 = CDbl(tx2) + CDbl(FormatNumber(((TaxArray(m, 2)) / (1 + ((Val(TaxArray(m, 0)) + Val(TaxArray(m, 1))) / 100))) * CDbl(TaxArray(m, 1)) / 100, Decimals1))
                                    Else
                                        tx = CDbl(tx) + CDbl(FormatNumber(((TaxArray(m, 2)) / (1 + ((Val(CStr(-1 * CDbl(TaxArray(m, 0)))) + Val(CStr(-1 * CDbl(TaxArray(m, 1))))) / 100))) * (-1 * CDbl(TaxArray(m, 0))) / 100, Decimals1))
                                        tx2 = CDbl(tx2) + CDbl(FormatNumber(((TaxArray(m, 2)) / (1 + ((Val(CStr(-1 * CDbl(TaxArray(m, 0)))) + Val(CStr(-1 * CDbl(TaxArray(m, 1))))) / 100))) * (-1 * CDbl(TaxArray(m, 1))) / 100, Decimals1))
                                    End If
                                End If
                            Next
                            tx = CSng(FormatNumber(tx, Decimals1)) : tx2 = CSng(FormatNumber(tx2, Decimals1))
                        End If
                        .Label10.Visible = True : .Label11.Visible = True
                        ' The second tax line is shown only when taxname2 is not "none".
                        If Trim(taxname2) <> "none" Then
                            .Label12.Visible = True
                            .Label12.Text = taxname2 & ": " & sign & " " & FormatNumber(tx2, Decimals1)
                        End If
                        .Label11.Text = taxname1 & ": " & sign & " " & FormatNumber(tx, Decimals1)
                        .Label10.Text = .Label10.Text & sign & " " & FormatNumber(gt, Decimals1)
                        If payment = "Cash" Then
                            If RefundPrint = False Then
                                ' Collected and change lines appear only for a cash sale with a
                                ' positive amtcol, and change is amtcol - gt. For example, 50
                                ' collected on 43.25 shows 6.75. Gift receipts mask both amounts.
                                If amtcol > 0 Then
                                    .Label19.Visible = True : .Label20.Visible = True
                                    If gift = True Then .Label19.Text = countstring & sign & " *****" : .Label20.Text = refundstring & sign & " *****" Else .Label19.Text = countstring & sign & " " & FormatNumber(amtcol, Decimals1) : .Label20.Text = refundstring & sign & " " & FormatNumber(amtcol - gt, Decimals1)
                                End If
                            Else
                                ' A refund reprint shows only the refund line, filled with
                                ' RefundAmt.
                                .Label19.Visible = True : .Label19.Text = refundstring & sign & " " & FormatNumber(RefundAmt, Decimals1)
                            End If
                        End If
                        ' Gift receipts hide the price list and all total labels on the final page
                        ' as well.
                        If gift = True Then .List8.Visible = False : .Label10.Visible = False : .Label11.Visible = False : .Label12.Visible = False
                        .PrintForm6()
                        SharePrinter.Printer.EndDoc()
                        ' Image.FromFile keeps the logo file locked until the image is disposed,
                        ' so it is released here before Form6 closes.
                        If .Image8.Image IsNot Nothing Then .Image8.Image.Dispose() : .Image8.Image = Nothing
                        .Close()
                    End With
                Else
                    ' A numeric ReceiptPrinterData is used as an index into the installed
                    ' printers, so "0" selects the first one; otherwise the printer already set on
                    ' PrintDocument1 is kept.
                    If IsNumeric(ReceiptPrinterData) = True Then PrintDocument1.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(CInt(Val(ReceiptPrinterData)))
                    Dim pmgs2 As New Printing.PageSettings
                    With pmgs2
                        ' Sets zero margins and portrait orientation for the PrintDocument1
                        ' output.
                        .Margins.Left = 0 : .Margins.Right = 0 : .Margins.Top = 0 : .Margins.Bottom = 0 : .Landscape = False
                    End With
                    PrintDocument1.DefaultPageSettings = pmgs2
                    PrintDocument1.Print()
                End If
            End If

            ' Clears the reprint flags whether or not anything was printed.
            ReceiptReprint = False : AutoReprint = False
            If ForcedReprint = True Then Pr1 = True
            ' A set creprint is cleared and keeps this form open; otherwise the form closes and
            ' Form1 is brought back.
            If creprint = True Then
                creprint = False
            Else
                Me.Close() : Form1.Show() : Form1.Activate()
            End If
        Else
            MsgBox("You must select an Invoice first (by entering the invoice number and clicking 'Find')!", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

End Class
