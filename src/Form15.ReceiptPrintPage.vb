' Draws a sales receipt for one invoice onto a single printed page, fetching the employee and
' customer from SQLite and the invoice lines through a joined query. The handler works from top to
' bottom with one running vertical position, yPos, which each drawn row advances by the font
' height. Amounts are right-aligned and headings centred against a usable width equal to
' rightmargin less Hpm percent of it. Line items are printed while gt accumulates; the same lines
' are then grouped by tax-rate pair to derive the two tax totals, which either add to gt or are
' carved out of it, depending on PostTaxInsertion. Much of the state lives in variables outside
' this method (gt, tx, tx2, l, TaxArray, amtcol, EMV, the customer fields), so their values on
' entry and the caller's flags shape what is printed.
Imports System.Data.SQLite

Partial Class Form15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised once per page by PrintDocument1; because e.HasMorePages is never set it stays False,
    ''' so the whole receipt goes on one page and anything drawn below the page bottom is clipped.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim LeftMargin As Single
        Dim yPos As Single
        Dim TopMargin As Single
        Dim rightmargin As Single
        Dim printfont As Font
        ' printfont is swapped to the barcode font at the barcode step and rebuilt from these same
        ' settings right after, so every later row uses the receipt font.
        printfont = New System.Drawing.Font(ReceiptFontName, ReceiptFontSize)
        ' CDate throws InvalidCastException if either text box does not hold a parseable date or
        ' time; dd and tt are only used on the date line further down.
        dd = CDate(Text13.Text)
        tt = CDate(Text8.Text)
        Dim refwidth As Double
        ' If the computed width is within 5 units of the printable clip width, the clip width is
        ' used instead, e.g. 280 against a clip of 283 gives 283, while 280 against 200 keeps 280.
        refwidth = PrinterPaperWidthOldWay / 14.39640911223211
        If Math.Abs(refwidth - e.Graphics.VisibleClipBounds.Width) < 5 Then
            rightmargin = e.Graphics.VisibleClipBounds.Width
        Else
            rightmargin = PrinterPaperWidthOldWay / 14.39640911223211
        End If
        Dim x As Short
        Dim totalcount As Short
        Dim InvoiceLit As String
        Dim registerlit As String
        Dim locationlit As String
        Dim DateTimeLit As String
        Dim Cashierlit As String
        Dim Subtotallit As String
        Dim Totallit As String
        Dim Collectedlit As String
        Dim Changelit As String
        Dim qtyitemslit As String
        Dim Paymentmethodlit As String
        Dim customeridlit As String
        Dim customerlit As String
        Dim homelit As String
        Dim celllit As String
        Dim worklit As String
        Dim tiplit As String
        Dim gtotallit As String
        ' Filled only after the tax totals are known, as gt minus both taxes.
        Dim SubtotalBeforeTax As Single
        ' The employee name is looked up only when a salesperson is set; with no matching row,
        ' EmpFN and EmpLN keep whatever values they already held.
        If salesperson1 <> "none" Then
            OpenEmployee()
            ' Uses SQLConnectionString as it stands on entry; the string is rebuilt from dbpath
            ' further down, before the invoice-line queries.
            Dim employeeconnection As New SQLiteConnection(SQLConnectionString)
            Dim employeecommand As New SQLiteCommand("SELECT * FROM Employee WHERE empnumber = @salesperson", employeeconnection)
            employeecommand.Parameters.AddWithValue("@salesperson", salesperson1)
            Dim employeereader As SQLiteDataReader
            employeeconnection.Open()
            employeereader = employeecommand.ExecuteReader
            ' If several rows match, the last one read wins, because each pass overwrites the same
            ' variables.
            While employeereader.Read
                EmpFN = employeereader("empfn").ToString
                EmpLN = employeereader("empln").ToString
            End While
            employeereader.Close()
            employeeconnection.Close()
        End If
        ' Customer fields are read here but printed only in the customer block near the end, and
        ' only when customerid is not "0".
        If CustomerName = True Then
            OpenCustomer()
            Dim customerconnection As New SQLiteConnection(SQLConnectionString)
            Dim customercommand As New SQLiteCommand("SELECT * FROM Customer WHERE customerid = @customerid", customerconnection)
            customercommand.Parameters.AddWithValue("@customerid", customerid)
            Dim customerreader As SQLiteDataReader
            customerconnection.Open()
            customerreader = customercommand.ExecuteReader
            While customerreader.Read
                FName = customerreader("FName").ToString
                Lname = customerreader("Lname").ToString
                Address = customerreader("Address").ToString
                city = customerreader("city").ToString
                State = customerreader("State").ToString
                Zip = customerreader("Zip").ToString
                Country = customerreader("Country").ToString
                home = customerreader("home").ToString
                Cell = customerreader("Cell").ToString
                Work = customerreader("work").ToString
            End While
            customerreader.Close()
            customerconnection.Close()
        End If
        InvoiceLit = "Invoice #: "
        registerlit = "Register ID: "
        locationlit = "Location: "
        DateTimeLit = "Date and time: "
        Cashierlit = "Employee: "
        Subtotallit = "SubTotal: "
        Totallit = "TOTAL: "
        Collectedlit = "Collected: "
        Changelit = "Change Due: "
        qtyitemslit = "# of Items: "
        Paymentmethodlit = "Payment Method: "
        customeridlit = "Customer ID: "
        customerlit = "Customer: "
        homelit = "Home: "
        celllit = "Cell: "
        worklit = "Work: "
        tiplit = "TIP: "
        gtotallit = "TOTAL: "
        ' Left-aligned text starts at x = 0 of the page graphics, not at the printer's left margin
        ' setting.
        LeftMargin = 0
        ' Without a logo, text starts at the top margin; the logo block below replaces yPos with
        ' the logo height plus that margin.
        yPos = PrintDocument1.DefaultPageSettings.Margins.Top
        TopMargin = PrintDocument1.DefaultPageSettings.Margins.Top
        ' VB's And does not short-circuit, so FExists(logo) is evaluated even when logo is "none".
        If logo <> "none" And FExists(logo) = True And ReceiptLogo = True Then
            Dim Img As Image = Image.FromFile(logo)
            Dim NewWidth As Single
            Dim NewHeight As Single
            Dim SF As Single
            Dim LeftPos As Single
            ' Three cases compare the image width with the usable width. Wider images are scaled
            ' down, narrower ones are centred, and an exact match is drawn at natural size. For
            ' example, with a usable width of 266, a 532x200 logo gets SF 0.5 and is drawn at
            ' 266x100.
            If Img.Width > rightmargin - ((rightmargin * Hpm) / 100) Then
                SF = (rightmargin - ((rightmargin * Hpm) / 100)) / Img.Width
                NewWidth = Img.Width * SF
                NewHeight = Img.Height * SF
                ' LeftMargin (0) is passed for both x and y, so the logo is drawn at the top-left
                ' corner, above the top margin that yPos then adds.
                e.Graphics.DrawImage(Img, LeftMargin, LeftMargin, NewWidth, NewHeight)
                yPos = NewHeight + TopMargin
            ElseIf Img.Width < rightmargin - ((rightmargin * Hpm) / 100) Then
                ' Centring example: usable width 266 and image width 166 give LeftPos = (266 -
                ' 166) / 2 = 50.
                LeftPos = (((rightmargin - ((rightmargin * Hpm) / 100)) - Img.Width) / 2)
                e.Graphics.DrawImage(Img, LeftPos, LeftMargin)
                yPos = Img.Height + TopMargin
            Else
                e.Graphics.DrawImage(Img, 0, 0)
                yPos = Img.Height + TopMargin
            End If
            ' Disposing the image releases the file handle Image.FromFile keeps open.
            Img.Dispose()
        End If
        ' Leaves one blank line between the logo and the first text row.
        yPos = yPos + printfont.Height
        ' The invoice number is drawn centred in the barcode font, wrapped in asterisks, followed
        ' by a blank line once the normal font is restored.
        If BarcodeReceipt = True Then
            printfont = New Font(BarcodeFont1, ReceiptFontSize)
            Dim sizef As SizeF
            sizef = e.Graphics.MeasureString("*" & invoiceid & "*", printfont)
            Dim linepos As Single
            linepos = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef.Width) / 2
            e.Graphics.DrawString("*" & invoiceid & "*", printfont, Brushes.Black, linepos, yPos)
            yPos = yPos + printfont.Height
            printfont = New System.Drawing.Font(ReceiptFontName, ReceiptFontSize)
            yPos = yPos + printfont.Height
        End If
        Dim sizef1 As SizeF
        Dim linepos1 As Single
        sizef1 = e.Graphics.MeasureString(CompanyName1, printfont)
        ' Centring formula used for the company rows: with a usable width of 266 and a measured
        ' text width of 120, the text starts at (266 - 120) / 2 = 73.
        linepos1 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef1.Width) / 2
        e.Graphics.DrawString(CompanyName1, printfont, Brushes.Black, linepos1, yPos)
        yPos = yPos + printfont.Height
        Dim sizef2 As SizeF
        Dim linepos2 As Single
        sizef2 = e.Graphics.MeasureString(CompanyPhone, printfont)
        linepos2 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef2.Width) / 2
        e.Graphics.DrawString(CompanyPhone, printfont, Brushes.Black, linepos2, yPos)
        yPos = yPos + printfont.Height
        Dim sizef3 As SizeF
        Dim linepos3 As Single
        sizef3 = e.Graphics.MeasureString(CompanyAddress, printfont)
        linepos3 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef3.Width) / 2
        e.Graphics.DrawString(CompanyAddress, printfont, Brushes.Black, linepos3, yPos)
        yPos = yPos + printfont.Height
        yPos = yPos + printfont.Height
        ' Invoice number at the left, with an extra blank line after it.
        e.Graphics.DrawString(InvoiceLit & invoiceid, printfont, Brushes.Black, LeftMargin, yPos)
        yPos = yPos + printfont.Height
        yPos = yPos + printfont.Height
        ' Register ID goes on the left and location is right-aligned on the same row; yPos is
        ' advanced only once for both.
        e.Graphics.DrawString(registerlit & register, printfont, Brushes.Black, LeftMargin, yPos)
        Dim sizef4 As SizeF
        Dim linepos4 As Single
        sizef4 = e.Graphics.MeasureString(locationlit & CompanyLocation, printfont)
        ' Right-alignment formula used throughout: usable width minus text width, e.g. 266 - 100
        ' puts the text at x = 166 so it ends at the usable edge.
        linepos4 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef4.Width
        e.Graphics.DrawString(locationlit & CompanyLocation, printfont, Brushes.Black, linepos4, yPos)
        yPos = yPos + printfont.Height
        e.Graphics.DrawString(DateTimeLit & dd & " / " & tt, printfont, Brushes.Black, LeftMargin, yPos)
        yPos = yPos + printfont.Height
        ' The employee row needs salesperson1 not "none" and salesperson not empty; these are two
        ' different variables.
        If salesperson1 <> "none" And salesperson <> "" Then
            e.Graphics.DrawString(Cashierlit & EmpFN & " " & EmpLN, printfont, Brushes.Black, LeftMargin, yPos)
            yPos = yPos + printfont.Height
        End If

        yPos = yPos + printfont.Height
        Line1 = "-"
        ' Dashes are added one at a time until the measured string is at least as wide as the
        ' usable width, so the rule can overshoot by up to one dash. Line1 is reused for the two
        ' later separator rows.
        Do While (rightmargin - ((rightmargin * Hpm) / 100) > e.Graphics.MeasureString(Line1, printfont).Width)
            Line1 = Line1 & "-"
        Loop
        e.Graphics.DrawString(Line1, printfont, Brushes.Black, LeftMargin, yPos)

        yPos = yPos + printfont.Height

        ' This assignment also changes SQLConnectionString for any code that reads it after
        ' printing.
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        ' The implicit inner join drops any invoice line whose customer or inventory row is
        ' missing. Lines come back in lineid order, and the same query is used for the counting
        ' pass and for every row pass below.
        SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
        Dim DA10 As New SQLiteConnection(SQLConnectionString)
        Dim DC10 As New SQLiteCommand(SqlCommandString, DA10)
        DC10.Parameters.AddWithValue("@invoiceid", CLng(Val(Trim(Text1.Text))))
        DA10.Open()
        Dim DR10 As SQLiteDataReader
        DR10 = DC10.ExecuteReader

        totalcount = 0
        ' endoffile must be False here or the row-printing loop below would not run.
        endoffile = False
        ' Reads every row once just to count them into totalcount, then closes the reader and
        ' connection.
        Do While DR10.Read
            totalcount = totalcount + 1
        Loop

        DR10.Close()
        DA10.Close()
        ' QtyTotal starts from zero, but gt is only added to here, so its value on entry is the
        ' starting point of the total.
        QtyTotal = 0
        Dim rowpos As Integer = 0
        ' Each pass re-runs the query, loads all lines into a new DataTable and moves
        ' BindingSource1 to rowpos. Exactly one line is printed per pass, and rowpos carries the
        ' position between passes.
        Do While endoffile = False
            SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
            SqlCommandString = "select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @invoiceid order by [cross].lineid "
            Dim DA1 As New SQLiteConnection(SQLConnectionString)
            Dim DC1 As New SQLiteCommand(SqlCommandString, DA1)
            DC1.Parameters.AddWithValue("@invoiceid", CLng(Val(Trim(Text1.Text))))
            DA1.Open()
            Dim DR1 As SQLiteDataReader
            DR1 = DC1.ExecuteReader
            ' DataTable.Load consumes the whole reader, so after it the table holds every line of
            ' the invoice.
            Dim DT1 As New System.Data.DataTable(TableString) ' Name the DataTable.
            DT1.Load(DR1) ' Load contents of the DataReader into the DataTable.
            ' Populate the BindingSource.
            BindingSource1.DataSource = DT1
            ' Setting Position on a freshly bound table selects the row this pass should print.
            BindingSource1.Position = rowpos
            DR1.Close()
            DA1.Close()
            ' An invoice with no matching lines leaves Current as Nothing, and the loop exits
            ' before anything is printed.
            If BindingSource1.Current Is Nothing Then Exit Do
            Dim currentRowView As DataRowView
            currentRowView = CType(BindingSource1.Current, DataRowView)
            line = currentRowView.Row("lineid")
            price = currentRowView.Row("price")
            qty = currentRowView.Row("qty")
            specialorder = currentRowView.Row("SO")
            warranty = currentRowView.Row("warranty")
            shipping = currentRowView.Row("shipping")
            itemid = currentRowView.Row("itemid")
            ' gt gains price + warranty + shipping per line, e.g. 10.00 + 2.00 + 0.50 adds 12.50.
            ' Tax grouping below uses price only.
            gt = gt + currentRowView.Row("price") + currentRowView.Row("warranty") + currentRowView.Row("shipping")
            itemdescription = currentRowView.Row("Description")
            ' BindingSource cannot move past the last row, so MoveNext there leaves Position
            ' unchanged. Current is then the same row, its lineid equals line, and endoffile ends
            ' the loop. With 3 lines, rowpos goes 0, 1, 2 and the third pass is the last; the
            ' check runs before drawing, so the last line still prints.
            BindingSource1.MoveNext()
            rowpos = BindingSource1.Position
            currentRowView = CType(BindingSource1.Current, DataRowView)
            If line = currentRowView.Row("lineid") Then endoffile = True
            QtyTotal = QtyTotal + qty
            ' Quantity and description share one row; the indented item ID goes on the next row,
            ' with the price right-aligned beside it.
            e.Graphics.DrawString("" & qty & " " & itemdescription, printfont, Brushes.Black, LeftMargin, yPos)
            yPos = yPos + printfont.Height
            e.Graphics.DrawString("   " & itemid, printfont, Brushes.Black, LeftMargin, yPos)

            ' Gift receipts print asterisks instead of the price but still add to gt and QtyTotal.
            If gift = True Then
                Dim sizef6 As SizeF
                Dim linepos6 As Single
                sizef6 = e.Graphics.MeasureString(" *****", printfont)
                linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
                e.Graphics.DrawString(" *****", printfont, Brushes.Black, linepos6, yPos)
                yPos = yPos + printfont.Height
            Else
                Dim sizef6 As SizeF
                Dim linepos6 As Single
                sizef6 = e.Graphics.MeasureString("  " & FormatNumber(price, Decimals1), printfont)
                linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
                e.Graphics.DrawString("  " & FormatNumber(price, Decimals1), printfont, Brushes.Black, linepos6, yPos)
                yPos = yPos + printfont.Height
            End If

        Loop
        Dim LineCurrentRowView As DataRowView
        ' BindingSource1 still holds the DataTable from the final row pass, so the tax grouping
        ' sees every invoice line.
        LineCurrentRowView = CType(BindingSource1.Current, DataRowView)
        If BindingSource1.Count > 0 Then
            l = 0
            foundtax = False
            ' Sized for the case where every line has its own tax pair. Columns are tax rate, tax2
            ' rate and the summed price stored as a formatted string.
            ReDim TaxArray(0 To (BindingSource1.Count - 1), 0 To 2)
            BindingSource1.MoveFirst()
            LineCurrentRowView = CType(BindingSource1.Current, DataRowView)
            ' Groups lines by their (tax, tax2) pair and sums the price per group. Example with
            ' lines (8,0,10.00), (8,0,5.00), (5,0,2.00): entry 0 becomes 8/0/15.00 and entry 1
            ' becomes 5/0/2.00, leaving l = 2, the count of distinct pairs.
            For a = 0 To BindingSource1.Count - 1
                If l = 0 Then
                    TaxArray(0, 0) = LineCurrentRowView.Row("tax")
                    TaxArray(0, 1) = LineCurrentRowView.Row("tax2")
                    TaxArray(0, 2) = FormatNumber(LineCurrentRowView.Row("price"), Decimals1)
                    l = l + 1
                Else
                    ' The scan also checks slot l, which has not been filled yet. Matching uses
                    ' trimmed text, so rates written as "8" and "8.0" form separate groups.
                    For m = l To 0 Step -1
                        If Trim(LineCurrentRowView.Row("tax")) = Trim(TaxArray(m, 0)) And Trim(LineCurrentRowView.Row("tax2")) = Trim(TaxArray(m, 1)) Then
                            TaxArray(m, 2) = FormatNumber(TaxArray(m, 2) + LineCurrentRowView.Row("price"), Decimals1)
                            foundtax = True
                        End If
                    Next
                    ' When a group matched, the decrement here and the increment below cancel out,
                    ' so l changes only when a new pair is stored.
                    If foundtax = True Then
                        l = l - 1
                    Else
                        TaxArray(l, 0) = LineCurrentRowView.Row("tax")
                        TaxArray(l, 1) = LineCurrentRowView.Row("tax2")
                        TaxArray(l, 2) = FormatNumber(LineCurrentRowView.Row("price"), Decimals1)
                    End If

                    foundtax = False
                    l = l + 1
                End If
                ' At the last row MoveNext stays put, so Current is never Nothing inside this
                ' loop.
                BindingSource1.MoveNext()
                LineCurrentRowView = CType(BindingSource1.Current, DataRowView)


            Next
        End If
        ' Tax is added on top of prices: each group yields group × rate / 100, rounded to
        ' Decimals1 places before summing. For example, 15.00 at 8% gives 1.20. Both tax totals
        ' are then added to gt.
        If PostTaxInsertion = True Then
            For m = 0 To l - 1
                If TaxArray(m, 2) >= 0 Then
                    ' Rounding each group before adding can make the total differ slightly from
                    ' rounding the sum of unrounded taxes.
                    tx = tx + FormatNumber(TaxArray(m, 2) * TaxArray(m, 0) / 100, Decimals1)
                    tx2 = tx2 + FormatNumber(TaxArray(m, 2) * TaxArray(m, 1) / 100, Decimals1)
                Else
                    ' For a negative group total the rates are negated first, e.g. -15.00 with
                    ' rate 8 gives -15.00 × -8 / 100 = 1.20.
                    tx = tx + FormatNumber(TaxArray(m, 2) * (-1 * TaxArray(m, 0)) / 100, Decimals1)
                    tx2 = tx2 + FormatNumber(TaxArray(m, 2) * (-1 * TaxArray(m, 1)) / 100, Decimals1)
                End If
            Next
            tx = FormatNumber(tx, Decimals1)
            tx2 = FormatNumber(tx2, Decimals1)
            gt = gt + FormatNumber(tx, Decimals1) + FormatNumber(tx2, Decimals1)
        Else
            ' Prices already include tax, so the tax is extracted and gt is left unchanged. In the
            ' codependent case tax2 was applied on top of tax. Example: price 11.88, tax 8, tax2
            ' 10: 11.88 / 1.10 = 10.80, so tx2 = 1.08; 10.80 / 1.08 = 10.00, so tx = 0.80.
            If TaxCodependent = True Then
                For m = 0 To l - 1
                    If TaxArray(m, 2) >= 0 Then
                        tx2 = tx2 + FormatNumber(TaxArray(m, 2) - (TaxArray(m, 2) / (1 + TaxArray(m, 1) / 100)), Decimals1)
                        tx = tx + FormatNumber((TaxArray(m, 2) / (1 + TaxArray(m, 1) / 100)) - (TaxArray(m, 2) / (1 + TaxArray(m, 1) / 100) / (1 + TaxArray(m, 0) / 100)), Decimals1)
                    Else
                        tx2 = tx2 + FormatNumber(TaxArray(m, 2) - (TaxArray(m, 2) / (1 + (-1 * TaxArray(m, 1)) / 100)), Decimals1)
                        tx = tx + FormatNumber((TaxArray(m, 2) / (1 + (-1 * TaxArray(m, 1)) / 100)) - (TaxArray(m, 2) / (1 + (-1 * TaxArray(m, 1)) / 100) / (1 + (-1 * TaxArray(m, 0)) / 100)), Decimals1)
                    End If
                Next
            Else
                ' Both rates apply to the same base: base = price / (1 + (tax + tax2) / 100).
                ' Example: 11.80 with 8 and 10 gives base 10.00, tx 0.80 and tx2 1.00.
                For m = 0 To l - 1
                    If TaxArray(m, 2) >= 0 Then
                        tx = tx + FormatNumber(TaxArray(m, 2) / (1 + (Val(TaxArray(m, 0)) + Val(TaxArray(m, 1))) / 100) * TaxArray(m, 0) / 100, Decimals1)
                        tx2 = tx2 + FormatNumber(TaxArray(m, 2) / (1 + (Val(TaxArray(m, 0)) + Val(TaxArray(m, 1))) / 100) * TaxArray(m, 1) / 100, Decimals1)
                    Else
                        tx = tx + FormatNumber(TaxArray(m, 2) / (1 + (Val(CStr(-1 * TaxArray(m, 0))) + Val(CStr(-1 * TaxArray(m, 1)))) / 100) * (-1 * TaxArray(m, 0)) / 100, Decimals1)
                        tx2 = tx2 + FormatNumber(TaxArray(m, 2) / (1 + (Val(CStr(-1 * TaxArray(m, 0))) + Val(CStr(-1 * TaxArray(m, 1)))) / 100) * (-1 * TaxArray(m, 1)) / 100, Decimals1)
                    End If
                Next
            End If
            tx = FormatNumber(tx, Decimals1)
            tx2 = FormatNumber(tx2, Decimals1)
        End If
        ' Subtotal is derived backwards from the total: 16.20 - 1.20 - 0 = 15.00 after post-tax
        ' insertion, or 11.80 - 0.80 - 1.00 = 10.00 for tax-inclusive prices.
        SubtotalBeforeTax = FormatNumber(gt, Decimals1) - FormatNumber(tx, Decimals1) - FormatNumber(tx2, Decimals1)
        SubtotalBeforeTax = FormatNumber(SubtotalBeforeTax, Decimals1)
        ReceiptReprint = False
        e.Graphics.DrawString(Line1, printfont, Brushes.Black, LeftMargin, yPos)
        yPos = yPos + printfont.Height
        ' Each summary row draws its label at the left and its amount right-aligned on the same
        ' row; yPos advances only after the amount.
        e.Graphics.DrawString(Subtotallit, printfont, Brushes.Black, LeftMargin, yPos)
        If gift = True Then
            Dim sizef6 As SizeF
            Dim linepos6 As Single
            sizef6 = e.Graphics.MeasureString(sign & " *****", printfont)
            linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
            e.Graphics.DrawString(sign & " *****", printfont, Brushes.Black, linepos6, yPos)
            yPos = yPos + printfont.Height
        Else
            Dim sizef6 As SizeF
            Dim linepos6 As Single
            sizef6 = e.Graphics.MeasureString(sign & "  " & FormatNumber(SubtotalBeforeTax, Decimals1), printfont)
            linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
            e.Graphics.DrawString(sign & "  " & FormatNumber(SubtotalBeforeTax, Decimals1), printfont, Brushes.Black, linepos6, yPos)
            yPos = yPos + printfont.Height
        End If

        e.Graphics.DrawString(taxname1 & ": ", printfont, Brushes.Black, LeftMargin, yPos)
        If gift = True Then
            Dim sizef6 As SizeF
            Dim linepos6 As Single
            sizef6 = e.Graphics.MeasureString(sign & " *****", printfont)
            linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
            e.Graphics.DrawString(sign & " *****", printfont, Brushes.Black, linepos6, yPos)
            yPos = yPos + printfont.Height
        Else
            Dim sizef6 As SizeF
            Dim linepos6 As Single
            sizef6 = e.Graphics.MeasureString(sign & "  " & FormatNumber(tx, Decimals1), printfont)
            linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
            e.Graphics.DrawString(sign & "  " & FormatNumber(tx, Decimals1), printfont, Brushes.Black, linepos6, yPos)
            yPos = yPos + printfont.Height
        End If
        ' The second tax row is skipped when taxname2 is "none"; tx2 is still part of gt and the
        ' subtotal either way.
        If Trim(taxname2) <> "none" Then
            e.Graphics.DrawString(taxname2 & ": ", printfont, Brushes.Black, LeftMargin, yPos)
            If gift = True Then
                Dim sizef6 As SizeF
                Dim linepos6 As Single
                sizef6 = e.Graphics.MeasureString(sign & " *****", printfont)
                linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
                e.Graphics.DrawString(sign & " *****", printfont, Brushes.Black, linepos6, yPos)
                yPos = yPos + printfont.Height
            Else
                Dim sizef6 As SizeF
                Dim linepos6 As Single
                sizef6 = e.Graphics.MeasureString(sign & "  " & FormatNumber(tx2, Decimals1), printfont)
                linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
                e.Graphics.DrawString(sign & "  " & FormatNumber(tx2, Decimals1), printfont, Brushes.Black, linepos6, yPos)
                yPos = yPos + printfont.Height
            End If
        End If

        ' The total printed is gt after the tax step, including warranty and shipping.
        e.Graphics.DrawString(Totallit, printfont, Brushes.Black, LeftMargin, yPos)
        If gift = True Then
            Dim sizef6 As SizeF
            Dim linepos6 As Single
            sizef6 = e.Graphics.MeasureString(sign & " *****", printfont)
            linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
            e.Graphics.DrawString(sign & " *****", printfont, Brushes.Black, linepos6, yPos)
            yPos = yPos + printfont.Height
        Else
            Dim sizef6 As SizeF
            Dim linepos6 As Single
            sizef6 = e.Graphics.MeasureString(sign & "  " & FormatNumber(gt, Decimals1), printfont)
            linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef6.Width
            e.Graphics.DrawString(sign & "  " & FormatNumber(gt, Decimals1), printfont, Brushes.Black, linepos6, yPos)
            yPos = yPos + printfont.Height
        End If

        e.Graphics.DrawString(Line1, printfont, Brushes.Black, LeftMargin, yPos)
        yPos = yPos + printfont.Height
        ' Counts units, not lines: lines with qty 3 and 1 print 4.
        e.Graphics.DrawString(qtyitemslit & " " & QtyTotal, printfont, Brushes.Black, LeftMargin, yPos)
        yPos = yPos + printfont.Height
        Dim xsizef As SizeF
        xsizef = e.Graphics.MeasureString(Paymentmethodlit & payment, printfont)
        ' If the whole payment row fits the usable width it prints on one row. Otherwise the
        ' payment text is split on spaces and each word gets its own row, the first one prefixed
        ' with the label. The split words are not measured again.
        If (rightmargin - ((rightmargin * Hpm) / 100)) >= xsizef.Width Then
            e.Graphics.DrawString(Paymentmethodlit & payment, printfont, Brushes.Black, LeftMargin, yPos)
            yPos = yPos + printfont.Height
        Else
            Dim paymentarray() As String
            paymentarray = Trim(payment).Split(New Char() {" "c})
            For countx = 0 To UBound(paymentarray)
                If countx = 0 Then
                    e.Graphics.DrawString(Paymentmethodlit & paymentarray(countx), printfont, Brushes.Black, LeftMargin, yPos)
                    yPos = yPos + printfont.Height
                Else
                    e.Graphics.DrawString(paymentarray(countx), printfont, Brushes.Black, LeftMargin, yPos)
                    yPos = yPos + printfont.Height
                End If
            Next
        End If
        ' The customer block prints only for a customerid other than "0". All its rows are
        ' right-aligned, after a blank line.
        If Trim(customerid) <> "0" Then
            Dim sizef As SizeF
            Dim linepos As Single
            sizef = e.Graphics.MeasureString(customeridlit & customerid, printfont)
            linepos = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef.Width
            e.Graphics.DrawString(customeridlit & customerid, printfont, Brushes.Black, linepos, yPos)
            yPos = yPos + printfont.Height
            yPos = yPos + printfont.Height
            If CustomerName = True Then
                ' Name, address and phone rows all require both names to differ from "none".
                If Lname <> "none" And FName <> "none" Then
                    Dim sizefname As SizeF
                    Dim lineposname As Single
                    sizefname = e.Graphics.MeasureString(customerlit & FName & " " & Lname, printfont)
                    lineposname = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefname.Width
                    e.Graphics.DrawString(customerlit & FName & " " & Lname, printfont, Brushes.Black, lineposname, yPos)
                    yPos = yPos + printfont.Height
                    If CustomerAddress = True And Address <> "none" Then
                        Dim sizefaddress As SizeF
                        Dim lineposaddress As Single
                        sizefaddress = e.Graphics.MeasureString(Address, printfont)
                        lineposaddress = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefaddress.Width
                        e.Graphics.DrawString(Address, printfont, Brushes.Black, lineposaddress, yPos)
                        yPos = yPos + printfont.Height
                        Dim sizefaddress2 As SizeF
                        Dim linepos5 As Single
                        sizefaddress2 = e.Graphics.MeasureString(city & ", " & State & " " & Zip, printfont)
                        linepos5 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefaddress2.Width
                        e.Graphics.DrawString(city & ", " & State & " " & Zip, printfont, Brushes.Black, linepos5, yPos)
                        yPos = yPos + printfont.Height
                        Dim sizefaddress3 As SizeF
                        Dim linepos6 As Single
                        sizefaddress3 = e.Graphics.MeasureString(Country, printfont)
                        linepos6 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefaddress3.Width
                        e.Graphics.DrawString(Country, printfont, Brushes.Black, linepos6, yPos)
                        yPos = yPos + printfont.Height
                    End If
                    ' The cell and work rows sit inside this test, so they print only when the
                    ' home number is not "none" as well.
                    If CustomerPhone = True And home <> "none" Then
                        If home <> "none" Then

                            Dim sizefhome As SizeF
                            Dim linepos7 As Single
                            sizefhome = e.Graphics.MeasureString(homelit & home, printfont)
                            linepos7 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefhome.Width
                            e.Graphics.DrawString(homelit & home, printfont, Brushes.Black, linepos7, yPos)
                            yPos = yPos + printfont.Height
                        End If
                        If Cell <> "none" Then

                            Dim sizefcell As SizeF
                            Dim linepos8 As Single
                            sizefcell = e.Graphics.MeasureString(celllit & Cell, printfont)
                            linepos8 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefcell.Width
                            e.Graphics.DrawString(celllit & Cell, printfont, Brushes.Black, linepos8, yPos)
                            yPos = yPos + printfont.Height
                        End If
                        If Work <> "none" Then

                            Dim sizefwork As SizeF
                            Dim linepos9 As Single
                            sizefwork = e.Graphics.MeasureString(worklit & Work, printfont)
                            linepos9 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefwork.Width
                            e.Graphics.DrawString(worklit & Work, printfont, Brushes.Black, linepos9, yPos)
                            yPos = yPos + printfont.Height
                        End If
                    End If
                End If
            End If
        End If


        ' This clears the EMV flag itself, so any later code that reads EMV sees False after a
        ' print made without AutoReprint.
        If AutoReprint = False Then EMV = False

        '----EMV-----
        For x = 1 To Len(Trim(payment)) - 1
            ' x walks two-character windows of the payment text looking for "CC" in any case. For
            ' example, "Cash" gives x = 1 to 3, with windows "Ca", "as" and "sh".
            If Trim(UCase(Mid(payment, x, 2))) = "CC" And EMV = True Then
                Dim pannumber() As String
                ' EmvReceipt is read as "name=value" entries separated by "~"; each entry becomes
                ' one row with the name on the left and the value on the right.
                pannumber = Trim(EmvReceipt).Split(New Char() {"~"c})
                yPos = yPos + printfont.Height
                For no = 0 To UBound(pannumber)
                    Dim twocrit() As String
                    twocrit = Trim(pannumber(no)).Split(New Char() {"="c})
                    ' The name is printed with its first letter in upper case, the rest in lower
                    ' case and a colon after it, so "LABEL" prints as "Label:".
                    e.Graphics.DrawString(UCase(Strings.Left(twocrit(0), 1)) & LCase(Strings.Right(twocrit(0), Len(twocrit(0)) - 1)) & ":", printfont, Brushes.Black, LeftMargin, yPos)
                    Dim sizefpenn As SizeF
                    Dim linepos10 As Single
                    ' Each entry must contain "="; without it twocrit has a single element and
                    ' twocrit(1) raises IndexOutOfRangeException.
                    sizefpenn = e.Graphics.MeasureString(twocrit(1), printfont)
                    linepos10 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizefpenn.Width
                    e.Graphics.DrawString(twocrit(1), printfont, Brushes.Black, linepos10, yPos)
                    yPos = yPos + printfont.Height

                Next
            End If


            ' Tied to x = 1, so the tip and total blanks print at most once, whatever the payment
            ' text. They do not print if the trimmed payment is shorter than 2 characters, since
            ' the loop then never runs.
            If PreAuthorization = True And x = 1 Then
                yPos = yPos + printfont.Height
                Dim sizef15 As SizeF
                Dim linepos15 As Single
                sizef15 = e.Graphics.MeasureString(tiplit & "__________", printfont)
                linepos15 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef15.Width
                e.Graphics.DrawString(tiplit & "__________", printfont, Brushes.Black, linepos15, yPos)
                yPos = yPos + printfont.Height
                yPos = yPos + printfont.Height
                Dim sizef16 As SizeF
                Dim linepos16 As Single
                sizef16 = e.Graphics.MeasureString(gtotallit & "__________", printfont)
                linepos16 = (rightmargin - ((rightmargin * Hpm) / 100)) - sizef16.Width
                e.Graphics.DrawString(gtotallit & "__________", printfont, Brushes.Black, linepos16, yPos)
                yPos = yPos + printfont.Height
            End If
            ' The signature line and cardholder agreement print only when no signature capture
            ' device is set and CCProcessing is not "none".
            If Trim(UCase(Mid(payment, x, 2))) = "CC" And SignatureCaptureDevice = False And CCProcessing <> "none" Then
                yPos = yPos + printfont.Height
                Dim sizef12 As SizeF
                Dim linepos12 As Single
                sizef12 = e.Graphics.MeasureString("X____________________________", printfont)
                ' Each agreement row is centred with the same formula as the heading rows.
                linepos12 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef12.Width) / 2
                e.Graphics.DrawString("X____________________________", printfont, Brushes.Black, linepos12, yPos)
                yPos = yPos + printfont.Height
                Dim sizef11 As SizeF
                Dim linepos11 As Single
                sizef11 = e.Graphics.MeasureString("Buyer agrees to pay total amount", printfont)
                linepos11 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef11.Width) / 2
                e.Graphics.DrawString("Buyer agrees to pay total amount", printfont, Brushes.Black, linepos11, yPos)
                yPos = yPos + printfont.Height
                Dim sizef10 As SizeF
                Dim linepos10 As Single
                sizef10 = e.Graphics.MeasureString("above according to cardholder's", printfont)
                linepos10 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef10.Width) / 2
                e.Graphics.DrawString("above according to cardholder's", printfont, Brushes.Black, linepos10, yPos)
                yPos = yPos + printfont.Height
                Dim sizef9 As SizeF
                Dim linepos9 As Single
                sizef9 = e.Graphics.MeasureString("agreement with issuer.", printfont)
                linepos9 = ((rightmargin - ((rightmargin * Hpm) / 100)) - sizef9.Width) / 2
                e.Graphics.DrawString("agreement with issuer.", printfont, Brushes.Black, linepos9, yPos)
                yPos = yPos + printfont.Height
                yPos = yPos + printfont.Height
                ' Setting x to the trimmed length minus 1 carries it past the loop's upper
                ' bound on Next, so the signature block prints at most once.
                x = Len(Trim(payment)) - 1
            End If
        Next

        ' A refund prints only the refund amount. A sale prints collected and change rows only for
        ' "Cash" payments with a positive amtcol.
        If RefundPrint = False Then

            If payment = "Cash" Then
                If amtcol > 0 Then
                    If gift = True Then
                        e.Graphics.DrawString(Collectedlit & sign & " *****", printfont, Brushes.Black, LeftMargin, yPos)
                        yPos = yPos + printfont.Height
                        e.Graphics.DrawString(Changelit & sign & " *****", printfont, Brushes.Black, LeftMargin, yPos)
                        yPos = yPos + printfont.Height
                    Else
                        e.Graphics.DrawString(Collectedlit & sign & " " & FormatNumber(amtcol, Decimals1), printfont, Brushes.Black, LeftMargin, yPos)
                        yPos = yPos + printfont.Height
                        ' Change is amtcol minus the final total, e.g. 20.00 collected against
                        ' 16.20 prints 3.80.
                        e.Graphics.DrawString(Changelit & sign & " " & FormatNumber(amtcol - gt, Decimals1), printfont, Brushes.Black, LeftMargin, yPos)
                        yPos = yPos + printfont.Height
                    End If
                End If
            End If
        Else
            e.Graphics.DrawString("Refund Amount:" & sign & " " & FormatNumber(RefundAmt, Decimals1), printfont, Brushes.Black, LeftMargin, yPos)
            yPos = yPos + printfont.Height
        End If
        yPos = yPos + printfont.Height
        Dim stringformat1 As StringFormat
        stringformat1 = New StringFormat()
        stringformat1.Alignment = StringAlignment.Center
        Dim msgsize As System.Drawing.SizeF
        ' Measuring with a width limit returns the wrapped size, whose height sets how far yPos
        ' moves after the message.
        msgsize = e.Graphics.MeasureString(endmsg, printfont, (rightmargin - ((rightmargin * Hpm) / 100)))
        ' Text narrower than the usable width is centred by hand at the computed x. Wider text is
        ' drawn into a rectangle of the wrapped size, where the StringFormat centres each wrapped
        ' line.
        If e.Graphics.MeasureString(endmsg, printfont).Width < (rightmargin - ((rightmargin * Hpm) / 100)) Then
            e.Graphics.DrawString(endmsg, printfont, Brushes.Black, (((rightmargin - ((rightmargin * Hpm) / 100)) - e.Graphics.MeasureString(endmsg, printfont).Width) / 2), yPos)
        Else
            e.Graphics.DrawString(endmsg, printfont, Brushes.Black, New Rectangle(LeftMargin, yPos, CInt(msgsize.Width), CInt(msgsize.Height)), stringformat1)
        End If

        ' Moves down by the message's wrapped height plus one blank line before the next message.
        yPos = yPos + msgsize.Height
        yPos = yPos + printfont.Height
        ' The second and third end messages follow the same measure, fit-or-wrap and advance steps
        ' as the first.
        msgsize = e.Graphics.MeasureString(endmsg2, printfont, (rightmargin - ((rightmargin * Hpm) / 100)))

        If e.Graphics.MeasureString(endmsg2, printfont).Width < (rightmargin - ((rightmargin * Hpm) / 100)) Then
            e.Graphics.DrawString(endmsg2, printfont, Brushes.Black, (((rightmargin - ((rightmargin * Hpm) / 100)) - e.Graphics.MeasureString(endmsg2, printfont).Width) / 2), yPos)
        Else
            e.Graphics.DrawString(endmsg2, printfont, Brushes.Black, New Rectangle(LeftMargin, yPos, CInt(msgsize.Width), CInt(msgsize.Height)), stringformat1)
        End If

        yPos = yPos + msgsize.Height
        yPos = yPos + printfont.Height
        msgsize = e.Graphics.MeasureString(endmsg3, printfont, (rightmargin - ((rightmargin * Hpm) / 100)))

        If e.Graphics.MeasureString(endmsg3, printfont).Width < (rightmargin - ((rightmargin * Hpm) / 100)) Then
            e.Graphics.DrawString(endmsg3, printfont, Brushes.Black, (((rightmargin - ((rightmargin * Hpm) / 100)) - e.Graphics.MeasureString(endmsg3, printfont).Width) / 2), yPos)
        Else
            e.Graphics.DrawString(endmsg3, printfont, Brushes.Black, New Rectangle(LeftMargin, yPos, CInt(msgsize.Width), CInt(msgsize.Height)), stringformat1)
        End If
        ' Clearing amtcol means a later print without a new collected amount skips the collected
        ' and change rows.
        amtcol = 0
    End Sub
End Class
