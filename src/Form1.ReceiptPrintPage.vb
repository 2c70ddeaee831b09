' Prints a sales receipt on one page when PrintDocument1 raises PrintPage, and while it walks the
' DataGridView1 rows it also inserts each sale line into the SQLite table named by TableString.
' The layout runs from top to bottom on a single running vertical position, vert, which grows by
' the font height after most lines. The order is: optional logo and barcode, store header, item
' lines, totals, payment and customer details, card sections, cash change, then closing messages.
' Amounts come from form text boxes and shared Form1 fields, are rounded by FormatNumber to
' Decimals1 places, and are prefixed with sign. ReceiptReprint is cleared once it is used and
' amtcol is zeroed at the end, so neither carries into the next print.
Imports System.Data.SQLite

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything printed is read from form controls and shared fields rather than from sender.
    ''' e.HasMorePages is never set, so the output is always a single page and nothing below the
    ''' page bottom is continued.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Set up the printer font
        Dim PrintFont As New Font(ReceiptFontName, ReceiptFontSize)

        ' gt, tx and tx2 get values only inside the row loop, so with an empty grid the tax lines
        ' print zero and a reprint subtotal is computed from zeros.
        gt = 0
        tx = 0
        tx2 = 0
        Dim x As Short

        ' Row counter
        Dim i As Integer

        Dim Qty As Single
        Dim QtySum As Single = 0
        Dim item As Short
        Dim totcount As Short = 1
        Dim pc As Single

        ' Set up the individual fields being printed
        Dim f1 As String
        Dim f3 As String
        Dim f4 As String
        Dim f5 As String
        Dim f6 As String

        Dim cash As String = "Collected: "
        Dim cf As String
        Dim cl As String
        Dim change As String = "Change Due: "

        Dim maxrow As Short = DataGridView1.RowCount

        Dim sno As String
        Dim tax1 As Single
        Dim tax2 As Single
        Dim supply As Single
        Dim warr As Single
        Dim shp As Single
        Dim specialordercmd As String
        Dim item_selected As String

        Dim sf As String
        Dim sh As String
        Dim ch As String
        Dim tipLabel As String
        Dim itemslbl As String
        Dim paymethod As String
        Dim custidlbl As String
        Dim custlbl As String
        Dim homelbl As String
        Dim cellstr As String
        Dim workstr As String

        i = 0
        ' QtyTotal is set to the running sum on every row, so after the loop it holds the total
        ' quantity, or 0 when the grid has no rows.
        QtyTotal = 0

        ' The computed width wins unless the printer's visible area is within 5 units of it. For
        ' example, a computed 280 against a clip width of 283 uses 283, while against 300 it uses
        ' 280.
        Dim per2 As Double = PrinterPaperWidthOldWay / 14.39640911223211
        Dim wdth As Single
        If Math.Abs(per2 - e.Graphics.VisibleClipBounds.Width) < 5 Then
            wdth = e.Graphics.VisibleClipBounds.Width
        Else
            wdth = (PrinterPaperWidthOldWay / 14.39640911223211)
        End If

        f3 = "Invoice #: "
        f4 = "Register ID: "

        cl = "Location: "
        f5 = "Date and time: "
        cf = "Employee: "

        Dim logoimage As System.Drawing.Image
        Dim vertspot2 As Single
        Dim vertlines2 As Single
        Dim vertscale2 As Single
        Dim vertheight2 As Single
        Dim alignx As Single

        ' This is the vertical spacing
        Dim vert As Single = PrintDocument1.DefaultPageSettings.Margins.Top

        ' Every later position uses the usable width wdth - wdth * Hpm / 100, which is wdth less
        ' Hpm percent; for example, wdth 280 and Hpm 10 give 252.
        If logo <> "none" And FExists(logo) And ReceiptLogo Then
            logoimage = Image.FromFile(logo)

            ' A logo wider than the usable width is scaled down proportionally; with 252 usable, a
            ' 504 by 100 image gets scale 0.5 and draws at 252 by 50, so vert grows by 50.
            If logoimage.Width > wdth - wdth * Hpm / 100 Then
                vertscale2 = (wdth - wdth * Hpm / 100) / logoimage.Width
                vertlines2 = logoimage.Width * vertscale2
                vertheight2 = logoimage.Height * vertscale2
                e.Graphics.DrawImage(logoimage, 0, 0, vertlines2, vertheight2)
                vert = vert + vertheight2
            ElseIf logoimage.Width < wdth - wdth * Hpm / 100 Then
                vertspot2 = (wdth - wdth * Hpm / 100 - logoimage.Width) / 2
                e.Graphics.DrawImage(logoimage, vertspot2, 0)
                vert = vert + logoimage.Height
            Else
                ' Every logo branch draws at y = 0, the page origin, while the text starts at the
                ' top margin plus the logo height.
                e.Graphics.DrawImage(logoimage, 0, 0)
                vert = vert + logoimage.Height
            End If
            ' Image.FromFile keeps the file open until the image is disposed, so it is released
            ' here before the rest of the page is drawn.
            logoimage.Dispose()
            vert = vert + PrintFont.Height

        End If
        ' End the logo printing

        If BarcodeReceipt = True Then
            PrintFont.Dispose()
            PrintFont = New Font(BarcodeFont1, ReceiptFontSize)
            ' The invoice id is wrapped in asterisks and centred in the barcode font. The receipt
            ' font is then restored and one extra blank line is added.
            alignx = ((wdth - wdth * Hpm / 100 - e.Graphics.MeasureString("*" & invoiceid & "*", PrintFont).Width) / 2)
            e.Graphics.DrawString("*" & invoiceid & "*", PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height
            PrintFont.Dispose()
            PrintFont = New Font(ReceiptFontName, ReceiptFontSize)
            vert = vert + PrintFont.Height

        End If

        ' Centring takes the usable width minus the measured text width and halves it.
        ' Right-aligned lines below use the same difference without halving.
        alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(CompanyName1, PrintFont).Width) / 2
        e.Graphics.DrawString(CompanyName1, PrintFont, Brushes.Black, alignx, vert)
        vert = vert + PrintFont.Height

        alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(CompanyPhone, PrintFont).Width) / 2
        e.Graphics.DrawString(CompanyPhone, PrintFont, Brushes.Black, alignx, vert)
        vert = vert + PrintFont.Height

        alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(CompanyAddress, PrintFont).Width) / 2
        e.Graphics.DrawString(CompanyAddress, PrintFont, Brushes.Black, alignx, vert)
        vert = vert + PrintFont.Height

        vert = vert + PrintFont.Height
        e.Graphics.DrawString(f3 & invoiceid, PrintFont, Brushes.Black, 0, vert)
        vert = vert + PrintFont.Height
        vert = vert + PrintFont.Height
        ' vert is not advanced here, so the register id on the left and the right-aligned location
        ' share one line.
        e.Graphics.DrawString(f4 & register, PrintFont, Brushes.Black, 0, vert)

        alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(cl + CompanyLocation, PrintFont).Width
        e.Graphics.DrawString(cl + CompanyLocation, PrintFont, Brushes.Black, alignx, vert)

        vert = vert + PrintFont.Height

        e.Graphics.DrawString(f5 + dd + " / " + tt, PrintFont, Brushes.Black, 0, vert)

        vert = vert + PrintFont.Height

        ' The employee line appears only when salesperson is neither "none" nor empty; the name
        ' printed comes from EmpFN and EmpLN.
        If salesperson <> "none" And salesperson <> "" Then
            e.Graphics.DrawString(cf & EmpFN & " " & EmpLN, PrintFont, Brushes.Black, 0, vert)
            vert = vert + PrintFont.Height

        End If

        vert = vert + PrintFont.Height

        ' The dash string grows one dash at a time until its measured width reaches the usable
        ' width. Line1 is shared and is reused for the two separators under the items.
        Line1 = "-"

        ' Gets the length for the seperator  -------------
        While wdth - wdth * Hpm / 100 > e.Graphics.MeasureString(Line1, PrintFont).Width
            Line1 = Line1 + "-"
        End While

        e.Graphics.DrawString(Line1, PrintFont, Brushes.Black, 0, vert)

        vert = vert + PrintFont.Height

        OpenCross()

        ' The Finally block closes and disposes the connection even when a cell conversion or an
        ' insert throws partway through the rows.
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)
        Try
        cn.Open()

        ' Rows are read by column name, and each value is converted implicitly to the local's
        ' type, such as Short for itemno and Single for price and qty. A cell that cannot be
        ' converted throws out of the loop.
        While i <= DataGridView1.RowCount - 1
            item = DataGridView1.Rows(i).Cells("itemno").Value
            pc = DataGridView1.Rows(i).Cells("price").Value
            Qty = DataGridView1.Rows(i).Cells("qty").Value
            item_selected = DataGridView1.Rows(i).Cells("itemid").Value
            specialordercmd = DataGridView1.Rows(i).Cells("specialorder").Value
            warr = DataGridView1.Rows(i).Cells("warranty").Value
            shp = DataGridView1.Rows(i).Cells("shipping").Value
            f1 = DataGridView1.Rows(i).Cells("description").Value
            tax1 = DataGridView1.Rows(i).Cells("tax").Value
            tax2 = DataGridView1.Rows(i).Cells("tax2").Value
            supply = DataGridView1.Rows(i).Cells("supply").Value
            sno = DataGridView1.Rows(i).Cells("Serial").Value
            ' i is advanced before the insert and drawing, so the loop condition already refers to
            ' the next row.
            i = i + 1
            ' tx = tax amount
            ' tx2 = tax2 amount
            tx = FormatNumber(CSng(Text2.Text), Decimals1)
            tx2 = FormatNumber(CSng(Text8.Text), Decimals1)
            ' These read text boxes rather than the row, so every pass yields the same values.
            ' FormatNumber rounds to Decimals1 places, so 12.346 with two decimals becomes 12.35
            ' before it is converted back on assignment.
            gt = FormatNumber(CSng(Text5.Text), Decimals1)
            ' Every run of this handler inserts one row per grid line for the current invoiceid.
            ' The values are bound as parameters, while the table name is concatenated into the
            ' SQL.
            Using acmd As New SQLiteCommand("INSERT INTO " + TableString + " (invoiceid,lineid,itemid,qty,supply,price,tax,tax2,warranty,shipping,specialorder,customerid,serial) VALUES (@invoiceid, @lineid, @itemid, @qty, @supply, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid, @serial)", cn)

            acmd.Parameters.AddWithValue("@invoiceid", invoiceid)
            acmd.Parameters.AddWithValue("@lineid", item)
            acmd.Parameters.AddWithValue("@itemid", item_selected)
            acmd.Parameters.AddWithValue("@qty", Qty)
            acmd.Parameters.AddWithValue("@supply", supply)
            acmd.Parameters.AddWithValue("@price", pc)
            acmd.Parameters.AddWithValue("@tax", tax1)
            acmd.Parameters.AddWithValue("@tax2", tax2)
            acmd.Parameters.AddWithValue("@warranty", warr)
            acmd.Parameters.AddWithValue("@shipping", shp)
            acmd.Parameters.AddWithValue("@specialorder", specialordercmd)
            acmd.Parameters.AddWithValue("@customerid", customerid)
            acmd.Parameters.AddWithValue("@serial", sno)

            acmd.ExecuteNonQuery()
            End Using

            ' The running count is kept as a Single, so fractional quantities add up exactly.
            ' For example, two lines of 0.5 give an item count of 1.
            QtySum = QtySum + Qty
            QtyTotal = QtySum
            ' Each item takes two lines: quantity and description on the first, then the indented
            ' itemid on the left with the price right-aligned on the same line, or five asterisks
            ' when gift is set.
            e.Graphics.DrawString((Qty & " " & f1), PrintFont, Brushes.Black, 0, vert)
            vert = vert + PrintFont.Height
            e.Graphics.DrawString("   " & item_selected, PrintFont, Brushes.Black, 0, vert)
            If gift = True Then
                alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(" *****", PrintFont).Width
                e.Graphics.DrawString(" *****", PrintFont, Brushes.Black, alignx, vert)
                vert = vert + PrintFont.Height
            Else
                alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString("  " & FormatNumber(pc, Decimals1), PrintFont).Width
                e.Graphics.DrawString("  " + FormatNumber(pc, Decimals1), PrintFont, Brushes.Black, alignx, vert)
                vert = vert + PrintFont.Height

            End If
        End While
        Finally
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
        End Try

        tipLabel = "TIP: "
        f6 = "TOTAL: "

        Dim taxprint As Single
        Dim totsum As Single
        Dim t1 As Single
        Dim t2 As Single
        Dim subtotprint As Single

        ' The subtotal is rebuilt from four text boxes. Text2 and Text8 hold the two tax amounts,
        ' the same sources as tx and tx2.
        t1 = FormatNumber(CSng(Text2.Text), Decimals1)
        t2 = FormatNumber(CSng(Text8.Text), Decimals1)
        totsum = FormatNumber(CSng(Text3.Text), Decimals1)
        subtotprint = FormatNumber(CSng(Text4.Text), Decimals1)
        ' With totsum 100, subtotprint 5, t1 8 and t2 2, PostTaxInsertion gives 105; otherwise
        ' both taxes are taken off, giving 95.
        If PostTaxInsertion = True Then
            taxprint = totsum + subtotprint
        Else
            taxprint = totsum + subtotprint - t1 - t2
        End If

        sf = "SubTotal: "

        sh = "TOTAL: "
        ch = "Collected: "

        Dim cdue As String = "Change Due: "
        itemslbl = "# of Items: "
        paymethod = "Payment Method: "
        custidlbl = "Customer ID: "
        custlbl = "Customer: "
        homelbl = "Home: "
        cellstr = "Cell: "
        workstr = "Work: "

        ' A reprint replaces that subtotal with the grand total minus both taxes, each rounded; gt
        ' 108, tx 6 and tx2 2 give 100. The flag is cleared so the next print uses the text boxes
        ' again.
        If ReceiptReprint = True Then
            taxprint = FormatNumber(CSng(FormatNumber(CSng(gt), Decimals1) - FormatNumber(CSng(tx), Decimals1) - FormatNumber(CSng(tx2), Decimals1)), Decimals1)
            ReceiptReprint = False
        Else
            gt = FormatNumber(CSng(Text5.Text), Decimals1)
        End If

        e.Graphics.DrawString(Line1, PrintFont, Brushes.Black, 0, vert)
        vert = vert + PrintFont.Height

        ' Each totals row puts its label at x = 0 and right-aligns the amount, with sign in front.
        ' Gift mode prints asterisks in place of every amount.
        e.Graphics.DrawString(sf, PrintFont, Brushes.Black, 0, vert)
        If gift = True Then
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign + " *****", PrintFont).Width
            e.Graphics.DrawString(sign + " *****", PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height
        Else
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString((sign & "  " & FormatNumber(taxprint, Decimals1)), PrintFont).Width
            e.Graphics.DrawString((sign & "  " & FormatNumber(taxprint, Decimals1)), PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height
        End If

        e.Graphics.DrawString(taxname1 & ": ", PrintFont, Brushes.Black, 0, vert)
        If gift = True Then
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign & " *****", PrintFont).Width
            e.Graphics.DrawString(sign & " *****", PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height

        Else
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign & "  " & FormatNumber(tx, Decimals1), PrintFont).Width
            e.Graphics.DrawString(sign & "  " & FormatNumber(tx, Decimals1), PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height

        End If

        ' The second tax row is skipped entirely when the trimmed taxname2 is "none"; the first
        ' tax row always prints.
        If Trim(taxname2) <> "none" Then
            e.Graphics.DrawString(taxname2 & ": ", PrintFont, Brushes.Black, 0, vert)

            If gift = True Then
                alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign & " *****", PrintFont).Width
                e.Graphics.DrawString(sign & " *****", PrintFont, Brushes.Black, alignx, vert)
                vert = vert + PrintFont.Height

            Else
                alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign & "  " & FormatNumber(tx2, Decimals1), PrintFont).Width
                e.Graphics.DrawString(sign & "  " & FormatNumber(tx2, Decimals1), PrintFont, Brushes.Black, alignx, vert)
                vert = vert + PrintFont.Height

            End If

        End If

        e.Graphics.DrawString(sh, PrintFont, Brushes.Black, 0, vert)

        If gift = True Then
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign & " *****", PrintFont).Width
            e.Graphics.DrawString(sign & " *****", PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height

        Else
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(sign & "  " & FormatNumber(gt, Decimals1), PrintFont).Width
            e.Graphics.DrawString(sign & "  " + FormatNumber(gt, Decimals1), PrintFont, Brushes.Black, alignx, vert)

            vert = vert + PrintFont.Height
        End If

        e.Graphics.DrawString(Line1, PrintFont, Brushes.Black, 0, vert)
        vert = vert + PrintFont.Height

        ' CStr keeps any fraction, so quantities of 1 and 1.5 print as 2.5.
        e.Graphics.DrawString(itemslbl & " " & CStr(QtySum), PrintFont, Brushes.Black, 0, vert)

        vert = vert + PrintFont.Height

        ' A payment text that does not fit after its label is split on single spaces. The first
        ' word follows the label, each later word gets its own line, and a doubled space gives an
        ' empty entry that prints as a blank line.
        If wdth - wdth * Hpm / 100 >= e.Graphics.MeasureString(paymethod + payment, PrintFont).Width Then
            e.Graphics.DrawString(paymethod & payment, PrintFont, Brushes.Black, 0, vert)
            vert = vert + PrintFont.Height
        Else
            'Split Lines
            Dim newstr() As String = Trim(payment).Split(" ")
            For i1 As Integer = 0 To UBound(newstr)
                If i1 = 0 Then
                    e.Graphics.DrawString(paymethod & newstr(i1), PrintFont, Brushes.Black, 0, vert)
                    vert = vert + PrintFont.Height
                Else
                    e.Graphics.DrawString(newstr(i1), PrintFont, Brushes.Black, 0, vert)
                    vert = vert + PrintFont.Height
                End If
            Next
        End If

        ' The customer block is skipped when the trimmed customerid is "0". The address and phone
        ' lines are nested under the name check, so they print only when both names are set.
        If Trim(customerid) <> "0" Then
            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(custidlbl & customerid, PrintFont).Width
            e.Graphics.DrawString(custidlbl & customerid, PrintFont, Brushes.Black, alignx, vert)
            vert = vert + PrintFont.Height
            vert = vert + PrintFont.Height

            If CustomerName = True Then
                If Lname <> "none" And FName <> "none" Then
                    alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(custlbl + FName + " " + Lname, PrintFont).Width
                    e.Graphics.DrawString(custlbl + FName + " " + Lname, PrintFont, Brushes.Black, alignx, vert)
                    vert = vert + PrintFont.Height

                    ' The address block prints three right-aligned lines: street, then "city,
                    ' State Zip", then Country.
                    If CustomerAddress = True And Address <> "none" Then
                        alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(Address, PrintFont).Width
                        e.Graphics.DrawString(Address, PrintFont, Brushes.Black, alignx, vert)
                        vert = vert + PrintFont.Height
                        alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(city & ", " & State & " " & Zip, PrintFont).Width
                        e.Graphics.DrawString(city & ", " & State & " " & Zip, PrintFont, Brushes.Black, alignx, vert)
                        vert = vert + PrintFont.Height
                        alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(Country, PrintFont).Width
                        e.Graphics.DrawString(Country, PrintFont, Brushes.Black, alignx, vert)
                        vert = vert + PrintFont.Height
                    End If
                    ' Each of the home, cell and work numbers prints when it is set.
                    If CustomerPhone = True Then
                        If home <> "none" Then
                            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(homelbl & home, PrintFont).Width
                            e.Graphics.DrawString(homelbl & home, PrintFont, Brushes.Black, alignx, vert)

                            vert = vert + PrintFont.Height
                        End If
                        If Cell <> "none" Then
                            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(cellstr & Cell, PrintFont).Width
                            e.Graphics.DrawString(cellstr & Cell, PrintFont, Brushes.Black, alignx, vert)
                            vert = vert + PrintFont.Height
                        End If

                        If Work <> "none" Then
                            alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(workstr & Work, PrintFont).Width
                            e.Graphics.DrawString(workstr & Work, PrintFont, Brushes.Black, alignx, vert)
                            vert = vert + PrintFont.Height
                        End If

                    End If

                End If
            End If
        End If

        ' The scan tests every 1-based position from 1 to Len(payment) - 1 for "CC", using
        ' Mid on the untrimmed payment. A payment shorter than two characters makes maxlen zero
        ' or less, so no card sections print.
        Dim increment As Integer = 1
        ' maxlen is a Short, so Len(payment) - 1 must fit in its range.
        Dim maxlen As Short = Len(payment) - 1
        For x = increment To maxlen
            If Trim(UCase(Mid(payment, x, 2))) = "CC" And EMV = True Then
                ' EmvReceipt holds entries separated by "~", each written as key=value. The key
                ' prints with only its first letter uppercase, and the value is right-aligned;
                ' "MODE=Chip" prints "Mode:" on the left and "Chip" on the right. An entry without
                ' "=" or with an empty key is skipped.
                Dim msg As String = Trim(EmvReceipt)
                Dim spn() As String = msg.Split("~")
                vert = vert + PrintFont.Height
                For ij As Integer = 0 To UBound(spn)
                    Dim east() As String = Trim(spn(ij)).Split("=")
                    If east.Length < 2 OrElse Len(east(0)) = 0 Then Continue For
                    e.Graphics.DrawString(UCase(Strings.Left(east(0), 1)) + LCase(Strings.Right(east(0), Len(east(0)) - 1)) + ":", PrintFont, Brushes.Black, 0, vert)
                    alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(east(1), PrintFont).Width
                    e.Graphics.DrawString(east(1), PrintFont, Brushes.Black, alignx, vert)
                    vert = vert + PrintFont.Height
                Next
            End If

            ' Because this runs only when x equals increment, the tip and total blanks print once,
            ' on the first pass, whether or not the payment contains "CC". They never print when
            ' the payment is shorter than two characters.
            If PreAuthorization = True And x = increment Then
                vert = vert + PrintFont.Height

                alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(tipLabel & "__________", PrintFont).Width
                e.Graphics.DrawString(tipLabel & "__________", PrintFont, Brushes.Black, alignx, vert)
                vert = vert + PrintFont.Height
                vert = vert + PrintFont.Height
                alignx = wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(f6 & "__________", PrintFont).Width
                e.Graphics.DrawString(f6 & "__________", PrintFont, Brushes.Black, alignx, vert)
                vert = vert + PrintFont.Height
            End If

            ' The centred signature slip needs "CC" at this position, no signature capture device,
            ' and CCProcessing other than "none".
            If Trim(UCase(Mid(payment, x, 2))) = "CC" And SignatureCaptureDevice = False And CCProcessing <> "none" Then
                vert = vert + PrintFont.Height

                alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString("X____________________________", PrintFont).Width) / 2
                e.Graphics.DrawString("X____________________________", PrintFont, Brushes.Black, alignx, vert)

                vert = vert + PrintFont.Height
                alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString("Buyer agrees to pay total amount", PrintFont).Width) / 2
                e.Graphics.DrawString("Buyer agrees to pay total amount", PrintFont, Brushes.Black, alignx, vert)

                vert = vert + PrintFont.Height
                alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString("above according to cardholder's", PrintFont).Width) / 2
                e.Graphics.DrawString("above according to cardholder's", PrintFont, Brushes.Black, alignx, vert)

                vert = vert + PrintFont.Height
                alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString("agreement with issuer.", PrintFont).Width) / 2
                e.Graphics.DrawString("agreement with issuer.", PrintFont, Brushes.Black, alignx, vert)

                vert = vert + PrintFont.Height
                vert = vert + PrintFont.Height
                ' Setting x to maxlen ends the scan after one signature slip,
                ' because Next then moves x past maxlen. For example, with "Visa CC" the length is
                ' 7 and maxlen is 6; x becomes 6, then 7 at Next, and the loop exits.
                x = maxlen
            Else

            End If
        Next

        ' The comparison is exact and case-sensitive, so only a payment of exactly "Cash" reaches
        ' the collected and change lines.
        If payment = "Cash" Then
            If RefundPrint = False Then
                If amtcol > 0 Then
                    If gift = True Then
                        e.Graphics.DrawString(ch + sign + " *****", PrintFont, Brushes.Black, 0, vert)
                        vert = vert + PrintFont.Height
                        e.Graphics.DrawString(cdue + sign + " *****", PrintFont, Brushes.Black, 0, vert)
                        vert = vert + PrintFont.Height
                    Else

                        e.Graphics.DrawString(ch + sign + " " + FormatNumber(amtcol, Decimals1), PrintFont, Brushes.Black, 0, vert)
                        vert = vert + PrintFont.Height
                        ' Change is amtcol minus gt; collecting 20 on a gt of 17.50 prints 2.50.
                        e.Graphics.DrawString(cdue + sign + " " + FormatNumber(amtcol - gt, Decimals1), PrintFont, Brushes.Black, 0, vert)
                        vert = vert + PrintFont.Height
                    End If
                End If
            Else
                ' A cash refund prints RefundAmt on the change line instead, whatever amtcol
                ' holds.
                e.Graphics.DrawString(cdue + sign + " " + FormatNumber(RefundAmt, Decimals1), PrintFont, Brushes.Black, 0, vert)
                vert = vert + PrintFont.Height
            End If
        End If

        vert = vert + PrintFont.Height
        ' The layaway line prints only for a positive balance and is followed by an extra blank
        ' line.
        If LayawayBalance > 0 Then
            e.Graphics.DrawString("Layaway Balance: " + sign + " " + FormatNumber(LayawayBalance, Decimals1), PrintFont, Brushes.Black, 0, vert)

            vert = vert + PrintFont.Height
            vert = vert + PrintFont.Height
        End If

        ' This centred format is used only when a closing message is too wide for one line and is
        ' drawn into a rectangle.
        Dim drawFormat As New StringFormat
        drawFormat.Alignment = StringAlignment.Center

        ' The width limit makes this measurement the wrapped size, so its height covers every
        ' wrapped line and moves vert past the whole message.
        Dim textSize As SizeF = e.Graphics.MeasureString(endmsg, PrintFont, wdth - wdth * Hpm / 100)

        ' A message that fits on one line is centred by hand. A wider one is wrapped inside a
        ' rectangle as wide as the usable area, where the StringFormat centres each line.
        If e.Graphics.MeasureString(endmsg, PrintFont).Width < wdth - wdth * Hpm / 100 Then
            alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(endmsg, PrintFont).Width) / 2
            e.Graphics.DrawString(endmsg, PrintFont, Brushes.Black, alignx, vert)
        Else

            ' Rectangle takes whole numbers, so vert and the measured size are converted to
            ' integers here.
            e.Graphics.DrawString(endmsg, PrintFont, Brushes.Black, New Rectangle(0, vert, textSize.Width, textSize.Height), drawFormat)
        End If

        vert = vert + textSize.Height
        vert = vert + PrintFont.Height

        textSize = e.Graphics.MeasureString(endmsg2, PrintFont, wdth - wdth * Hpm / 100)
        If e.Graphics.MeasureString(endmsg2, PrintFont).Width < wdth - wdth * Hpm / 100 Then
            alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(endmsg2, PrintFont).Width) / 2
            e.Graphics.DrawString(endmsg2, PrintFont, Brushes.Black, alignx, vert)
        Else
            e.Graphics.DrawString(endmsg2, PrintFont, Brushes.Black, New Rectangle(0, vert, textSize.Width, textSize.Height), drawFormat)
        End If
        vert = vert + textSize.Height
        vert = vert + PrintFont.Height
        ' endmsg3 follows the same fit-or-wrap rule, but vert is not advanced after it because
        ' nothing else is drawn.
        textSize = e.Graphics.MeasureString(endmsg3, PrintFont, wdth - wdth * Hpm / 100)
        If e.Graphics.MeasureString(endmsg3, PrintFont).Width < wdth - wdth * Hpm / 100 Then
            alignx = (wdth - wdth * Hpm / 100 - e.Graphics.MeasureString(endmsg3, PrintFont).Width) / 2
            e.Graphics.DrawString(endmsg3, PrintFont, Brushes.Black, alignx, vert)
        Else
            e.Graphics.DrawString(endmsg3, PrintFont, Brushes.Black, New Rectangle(0, vert, textSize.Width, textSize.Height), drawFormat)
        End If

        'Set amtcol back to 0 to start again
        amtcol = 0
        ' This disposes whichever font is current. The barcode branch has already disposed and
        ' replaced its own font.
        PrintFont.Dispose()

        ' This is reached only when nothing above threw, so PrintingPassedOK is set only after a
        ' complete run.
        PrintingPassedOK = True

    End Sub

End Class
