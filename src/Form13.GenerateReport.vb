' Builds a sales report for a chosen date-time range and set of registers by reading the SQLite
' invoice, [cross] line and refunds tables, then fills the form's lists and total boxes. Two reads
' of the same invoice query come first: one counts the non-refunded invoices per payment type
' (card, check, cash) and one stores their ids in arrays sized from those counts. For each listed
' invoice, a further query totals its lines, works out its two taxes from grouped tax-rate pairs,
' and adds it to the card, check or cash total by matching its id against those arrays. The
' settings PostTaxInsertion, TaxCodependent, Decimals1, dbpath and gt live outside this method.
' The four *ExplainedArray arrays also live outside it, and this handler rebuilds them on each
' run. After the totals are shown, the three parallel lists are sorted by invoice id, and refunds
' for invoices not in the report are summed into their own box.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6


Partial Friend Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three checks in turn: at least one register assigned in ListBox1, valid dates in Text6
    ''' and Text1, and a start that is earlier than the stop. Each failed check shows a message and
    ''' skips the report, while the cursor and Timer1 are still restored at the end.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim anothercounter, anothercounter2, anothercounter3, bottomanothercounter As Integer
        Dim invoicetotalcash, invoicetotalcc, invoicetotalchk, invoicenumberother As Integer
        ' Single-precision running amounts; every addition below is rounded back through
        ' FormatNumber to Decimals1 places.
        Dim invoicetotalccamounts, invoicetotalchkamounts, invoicetotalcashamounts, invoicebottomline As Single
        Dim invoicesections(3), invoicesectionsb(3) As String
        Dim invoicesectionc, invoicesectionclast As Integer
        Dim datestartedstring, datestoppedstring As String
        ' Invoice ids per payment type, sized from the first read; each stays Nothing when its
        ' count is zero.
        Dim invoicenumberccarray(), invoicenumbercashsalearray(), invoicenumberchkarray() As Integer
        Dim passedlooper As Boolean
        Dim invoicefound As Boolean
        Dim templatearray As String
        Dim Fromdate, todate As Date
        Dim refundsnotexplained As Single
        Dim notaxitems, nontaxtotals As Single
        Dim totaltax1, totaltax2 As Single
        Dim notaxitemcounter1, taxitemcounter1, notaxitemcounteradder, notaxitemcounter2 As Integer
        Dim cclines, chklines, cashlines As Integer
        ' One row per distinct pair of tax rates: column 0 holds the first rate's text, column 1
        ' the second rate's text, and column 2 the summed line price for that pair.
        Dim multiarraytaxes(,) As String
        Dim tax1, tax2 As Single
        Dim cctax1, cctax2, chktax1, chktax2, cashtax1, cashtax2 As Single
        Dim apdotarrays() As String
        Dim includedrefunds As Boolean

        ' Timer1 stays off while the report is built and is turned back on at the end; there is no
        ' Try block, so an exception leaves it off and the wait cursor showing.
        Timer1.Enabled = False

        ' These arrays outlive this handler, so the previous report's rows are wiped and the array
        ' is cut to a single empty entry. The row counters below start at 0, so the first new
        ' entry overwrites index 0. Entries run along the last dimension because ReDim Preserve
        ' can only grow that one.
        If RefundsExplainedArray IsNot Nothing Then
            'Lets clear up this array since this is not a fresh report!
            Array.Clear(RefundsExplainedArray, 0, RefundsExplainedArray.Length)
            ReDim Preserve RefundsExplainedArray(1, 0)
        End If

        If Tax1ExplainedArray IsNot Nothing Then
            'Lets clear up this array since this is not a fresh report!
            Array.Clear(Tax1ExplainedArray, 0, Tax1ExplainedArray.Length)
            ReDim Preserve Tax1ExplainedArray(3, 0)
        End If

        If Tax2ExplainedArray IsNot Nothing Then
            'Lets clear up this array since this is not a fresh report!
            Array.Clear(Tax2ExplainedArray, 0, Tax2ExplainedArray.Length)
            ReDim Preserve Tax2ExplainedArray(3, 0)
        End If
        If NonTaxedExplainedArray IsNot Nothing Then
            'Lets clear up this array since this is not a fresh report!
            Array.Clear(NonTaxedExplainedArray, 0, NonTaxedExplainedArray.Length)
            ReDim Preserve NonTaxedExplainedArray(2, 0)
        End If
        ' Moves the button down one pixel and back after a short Pause, so the click shows as a
        ' press.
        Button3.Top += 1
        Dim Arg1 As Single = 0.04
        Pause(Arg1)
        Button3.Top -= 1

        ' The wait cursor is restored once the handler finishes, on every branch that returns
        ' normally.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'resetting all text boxes on the form

        Label15.Text = "CHARGES:"
        Label16.Text = "CHECKS:"
        List1.Items.Clear()
        List2.Items.Clear()
        List3.Items.Clear()

        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text9.Text = ""
        Text10.Text = ""
        Text11.Text = ""
        ' The second tax box is only cleared and later filled while it is visible.
        If Text7.Visible = True Then
            Text7.Text = ""
        End If
        Text8.Text = ""
        invoicebottomline = 0
        ' gt is not local, so it must be zeroed here; otherwise the List2 sum would start from the
        ' last report's total.
        gt = 0

        If ListBox1.Items.Count > 0 Then
            ' Both boxes must parse as dates; otherwise both are emptied and the user is asked
            ' again.
            If IsDate(Trim(Text6.Text)) = True And IsDate(Trim(Text1.Text)) = True Then
                Fromdate = CDate(Trim(Text6.Text))
                todate = CDate(Trim(Text1.Text))

                'Build date and time strings from the date boxes and the time pickers
                datestartedstring = Fromdate.ToString("yyyy-MM-dd") & " " & TimeValue(DateTimePicker1.Value).ToString("HH:mm:ss")
                datestoppedstring = todate.ToString("yyyy-MM-dd") & " " & TimeValue(DateTimePicker2.Value).ToString("HH:mm:ss")

                ' The comparison is strict, so identical start and stop values are rejected as
                ' well.
                If datestartedstring < datestoppedstring Then
                    'Preparing list of assigned registers

                    For anothercounter = 0 To ListBox1.Items.Count - 1
                        If anothercounter = 0 Then
                            templatearray = "@register" & anothercounter
                        Else
                            templatearray = templatearray & ",@register" & anothercounter
                        End If
                    Next anothercounter

                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    Dim SQLConnection As New SQLiteConnection(SQLConnectionString)
                    Dim SQLCommand As SQLiteCommand
                    ' DateAndTime joins the first 10 characters of Date with everything from
                    ' character 12 of Time on; for a Time value laid out as "yyyy-MM-dd HH:mm:ss"
                    ' that is its clock part. BETWEEN includes both ends. Rows come back in time
                    ' order, which is the order List1 and List3 keep until the id sort at the end.
                    SQLCommand = New SQLiteCommand("SELECT InvoiceID,(SUBSTR(Date, 1,10) || ' ' || SUBSTR(Time, 12)) AS DateAndTime,SalesPerson,LocationOrSource,Payment,Refunded,MultiPayAmnts FROM invoice WHERE invoice.register IN (" & templatearray & ") AND DateAndTime BETWEEN @datetime1 AND @datetime2 order by DateAndTime", SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@datetime1", datestartedstring)
                    SQLCommand.Parameters.AddWithValue("@datetime2", datestoppedstring)
                    For anothercounter = 0 To ListBox1.Items.Count - 1
                        ' Each placeholder gets the register text at the same ListBox1 index, so
                        ' register names reach the query only as parameter values.
                        SQLCommand.Parameters.AddWithValue("@register" & anothercounter, GetItemString(ListBox1, anothercounter))
                    Next anothercounter
                    SQLConnection.Open()
                    Dim dr1 As SQLiteDataReader
                    dr1 = SQLCommand.ExecuteReader()
                    ' Suspends repainting of both lists during the bulk add; each call is paired
                    ' with EndUpdate after the loop.
                    List1.BeginUpdate()
                    List3.BeginUpdate()
                    Do While dr1.Read()
                        ' List1 (id) and List3 (date and time) are filled in step, so one index
                        ' always names the same invoice; List2 later gets that invoice's total at
                        ' the same index.
                        List1.Items.Add(dr1("invoiceid").ToString())
                        List3.Items.Add((CDate(dr1("DateAndTime").ToString())).ToShortDateString + " - " + (CDate(dr1("DateAndTime").ToString())).ToShortTimeString)
                        ' Refunded invoices still appear in the lists and totals but are left out
                        ' of the payment-type counts. Only a value reading exactly "False" counts;
                        ' any other text, including an empty value, skips the tally.
                        If dr1("Refunded").ToString = "False" Then
                            ' Single-payment invoices are recognised by the prefix of Payment. The
                            ' check prefix is tested as upper-case "CHK" here, while the
                            ' multi-payment parts below use "Chk=".
                            If Strings.Left(dr1("payment").ToString(), 2) = "CC" Then
                                invoicetotalcc += 1
                            ElseIf Strings.Left(dr1("payment").ToString(), 3) = "CHK" Then
                                invoicetotalchk += 1
                            ElseIf Strings.Left(dr1("payment").ToString(), 4) = "Cash" Then
                                invoicetotalcash += 1
                            Else
                                ' Any other payment is read from MultiPayAmnts as ";"-separated
                                ' parts. "CC=12.50;Cash=7.50;" adds one to the card count and one
                                ' to the cash count, and the empty piece after the last ";" is
                                ' skipped.
                                apdotarrays = Trim(dr1("MultiPayAmnts").ToString()).Split(";"c)
                                For anothercounter = LBound(apdotarrays) To UBound(apdotarrays)
                                    If Trim(apdotarrays(anothercounter)) <> "" Then
                                        If Strings.Left(Trim(apdotarrays(anothercounter)), 3) = "CC=" Then
                                            invoicetotalcc += 1
                                        ElseIf Strings.Left(Trim(apdotarrays(anothercounter)), 4) = "Chk=" Then
                                            invoicetotalchk += 1
                                        ElseIf Strings.Left(Trim(apdotarrays(anothercounter)), 5) = "Cash=" Then
                                            invoicetotalcash += 1
                                        End If
                                    End If
                                Next anothercounter
                            End If
                        End If
                    Loop
                    List1.EndUpdate()
                    List3.EndUpdate()
                    dr1.Close()

                    ' Sizes each id array to exactly the number of slots counted. A zero count
                    ' leaves the array as Nothing; the later scans only index an array after
                    ' checking that its count is above zero.
                    If (invoicetotalcc - 1) > -1 Then
                        ReDim invoicenumberccarray(invoicetotalcc - 1)
                    End If
                    If (invoicetotalchk - 1) > -1 Then
                        ReDim invoicenumberchkarray(invoicetotalchk - 1)
                    End If
                    If (invoicetotalcash - 1) > -1 Then
                        ReDim invoicenumbercashsalearray(invoicetotalcash - 1)
                    End If
                    ' The counts are reset so that, on the second read, they act as the next free
                    ' slot index and end up equal to the first-pass counts.
                    invoicetotalcc = 0
                    invoicetotalchk = 0
                    invoicetotalcash = 0
                    ' Runs the same command again on the still-open connection, so the rows come
                    ' back in the same order and fit the arrays exactly.
                    dr1 = SQLCommand.ExecuteReader()
                    Do While dr1.Read()
                        If dr1("Refunded").ToString = "False" Then
                            If Strings.Left(dr1("payment").ToString(), 2) = "CC" Then
                                ' Stores the invoice id in the next slot of its payment type's
                                ' array; the later per-invoice scans compare line invoice ids
                                ' against these slots.
                                invoicenumberccarray(invoicetotalcc) = dr1("invoiceid").ToString()
                                invoicetotalcc += 1
                            ElseIf Strings.Left(dr1("payment").ToString(), 3) = "CHK" Then
                                invoicenumberchkarray(invoicetotalchk) = dr1("invoiceid").ToString()
                                invoicetotalchk += 1
                            ElseIf Strings.Left(dr1("payment").ToString(), 4) = "Cash" Then
                                invoicenumbercashsalearray(invoicetotalcash) = dr1("invoiceid").ToString()
                                invoicetotalcash += 1
                            Else
                                apdotarrays = Trim(dr1("MultiPayAmnts").ToString()).Split(";"c)
                                For anothercounter = LBound(apdotarrays) To UBound(apdotarrays)
                                    If Trim(apdotarrays(anothercounter)) <> "" Then
                                        If Strings.Left(Trim(apdotarrays(anothercounter)), 3) = "CC=" Then
                                            ' A multi-payment part takes a slot without storing an
                                            ' id, so that slot keeps the Integer default 0. Its
                                            ' amount is added straight to the payment total
                                            ' instead: for "CC=12.50" the length is 8, so the
                                            ' rightmost 5 characters, "12.50", are added.
                                            invoicetotalcc += 1
                                            invoicetotalccamounts = FormatNumber(CSng(invoicetotalccamounts + CDbl(Strings.Right(Trim(apdotarrays(anothercounter)), Len(Trim(apdotarrays(anothercounter))) - 3))), Decimals1)
                                        ElseIf Strings.Left(Trim(apdotarrays(anothercounter)), 4) = "Chk=" Then
                                            invoicetotalchk += 1
                                            invoicetotalchkamounts = FormatNumber(CSng(invoicetotalchkamounts + CDbl(Strings.Right(Trim(apdotarrays(anothercounter)), Len(Trim(apdotarrays(anothercounter))) - 4))), Decimals1)
                                        ElseIf Strings.Left(Trim(apdotarrays(anothercounter)), 5) = "Cash=" Then
                                            invoicetotalcash += 1
                                            invoicetotalcashamounts = FormatNumber(CSng(invoicetotalcashamounts + CDbl(Strings.Right(Trim(apdotarrays(anothercounter)), Len(Trim(apdotarrays(anothercounter))) - 5))), Decimals1)
                                        End If
                                    End If
                                Next anothercounter
                            End If
                        End If
                    Loop
                    dr1.Close()
                    SQLConnection.Close()
                    ' Prefixes each label with its count, which includes multi-payment parts. Two
                    ' card invoices plus one split invoice with a card part give "3 CHARGES:".
                    Label15.Text = invoicetotalcc & " " & Label15.Text
                    Label16.Text = invoicetotalchk & " " & Label16.Text
                    List2.BeginUpdate()
                    ' Every listed invoice is processed, refunded ones included, using a fresh
                    ' connection that is closed at the end of each pass. The invoice's line query
                    ' is run up to seven times, once for each stage below.
                    For anothercounter = 0 To List1.Items.Count - 1
                        nontaxtotals = 0
                        tax1 = 0
                        tax2 = 0
                        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                        Dim SQLConnection1 As New SQLiteConnection(SQLConnectionString)
                        Dim SQLCommand1 As SQLiteCommand
                        ' Returns every [cross] line of one invoice together with the invoice
                        ' date, so all the per-invoice stages see the same set of lines.
                        SQLCommand1 = New SQLiteCommand("SELECT invoice.[Date] as invoice_date, [cross].lineID as line_id, [cross].price as cross_price, [cross].warranty as cross_warranty, [cross].shipping as cross_shipping, [cross].tax as cross_tax, [cross].tax2 as cross_tax2, [cross].invoiceID as cross_invoiceid FROM invoice,[cross] WHERE invoice.invoiceid=[cross].invoiceid and [cross].invoiceid= @invoiceID order by invoice.[Date]", SQLConnection1)
                        SQLCommand1.Parameters.AddWithValue("@invoiceID", GetItemString(List1, anothercounter))
                        SQLConnection1.Open()
                        Dim dr2 As SQLiteDataReader
                        dr2 = SQLCommand1.ExecuteReader()
                        Do While dr2.Read()
                            ' The invoice total before any added tax is price plus warranty plus
                            ' shipping over all its lines.
                            nontaxtotals = FormatNumber(CSng(nontaxtotals + CSng(dr2("cross_price").ToString()) + CSng(dr2("cross_warranty").ToString()) + CSng(dr2("cross_shipping").ToString())), Decimals1)
                            ' A line counts as untaxed only when both rates are zero. notaxitems
                            ' is not reset per invoice, so it becomes the untaxed sum for the
                            ' whole report.
                            If CDbl(dr2("cross_tax").ToString()) = 0 And CDbl(dr2("cross_tax2").ToString()) = 0 Then
                                notaxitems = FormatNumber(CSng(notaxitems + CSng(dr2("cross_price").ToString()) + CSng(dr2("cross_warranty").ToString()) + CSng(dr2("cross_shipping").ToString())), Decimals1)
                                ' if a 0-tax item lets put it in an explained array
                                ReDim Preserve NonTaxedExplainedArray(2, notaxitemcounter1)
                                NonTaxedExplainedArray(0, notaxitemcounter1) = GetItemString(List1, anothercounter)
                                NonTaxedExplainedArray(1, notaxitemcounter1) = dr2("line_id").ToString()
                                NonTaxedExplainedArray(2, notaxitemcounter1) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                notaxitemcounter1 += 1
                            End If
                            ' notaxitemcounter2 counts every line of this invoice, taxed or not,
                            ' and sizes the grouping table below.
                            notaxitemcounter2 += 1
                            ' A line enters the first tax list for any nonzero rate, but it enters
                            ' the second tax list only when its second rate is above zero.
                            If CDbl(dr2("cross_tax").ToString()) <> 0 Then
                                ReDim Preserve Tax1ExplainedArray(3, taxitemcounter1)
                                Tax1ExplainedArray(0, taxitemcounter1) = GetItemString(List1, anothercounter)
                                Tax1ExplainedArray(1, taxitemcounter1) = dr2("line_id").ToString()
                                Tax1ExplainedArray(2, taxitemcounter1) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                Tax1ExplainedArray(3, taxitemcounter1) = dr2("cross_tax").ToString()
                                taxitemcounter1 += 1
                            End If
                            If CDbl(dr2("cross_tax2").ToString()) > 0 Then
                                ReDim Preserve Tax2ExplainedArray(3, notaxitemcounteradder)
                                Tax2ExplainedArray(0, notaxitemcounteradder) = GetItemString(List1, anothercounter)
                                Tax2ExplainedArray(1, notaxitemcounteradder) = dr2("line_id").ToString()
                                Tax2ExplainedArray(2, notaxitemcounteradder) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                Tax2ExplainedArray(3, notaxitemcounteradder) = dr2("cross_tax2").ToString()
                                notaxitemcounteradder += 1
                            End If
                        Loop
                        dr2.Close()
                        ' anothercounter2 ends as the number of grouped rows that the tax loops
                        ' read. It stays 0 for an invoice with no lines, so the tax loops for that
                        ' invoice do nothing.
                        anothercounter2 = 0
                        If notaxitemcounter2 > 0 Then
                            anothercounter2 = 0
                            passedlooper = False
                            ' Groups the invoice's lines by their exact pair of rate texts and
                            ' sums prices per group. Lines (7,0,10.00), (7,0,5.00) and (0,0,3.00)
                            ' give rows [7,0,15.00] and [0,0,3.00], with anothercounter2 ending at
                            ' 2.
                            ReDim multiarraytaxes(notaxitemcounter2 - 1, 2)
                            dr2 = SQLCommand1.ExecuteReader()
                            Do While dr2.Read()
                                If anothercounter2 = 0 Then
                                    multiarraytaxes(0, 0) = dr2("cross_tax").ToString()
                                    multiarraytaxes(0, 1) = dr2("cross_tax2").ToString()
                                    multiarraytaxes(0, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                    anothercounter2 += 1
                                Else
                                    ' Scans the filled rows from the newest down to the first. A
                                    ' matching pair adds the line's price to that row, and the
                                    ' decrement just below cancels the increment that follows, so
                                    ' no new row is used.
                                    For bottomanothercounter = anothercounter2 To 0 Step -1
                                        If Trim(dr2("cross_tax").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 0)) And Trim(dr2("cross_tax2").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 1)) Then
                                            multiarraytaxes(bottomanothercounter, 2) = FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) + CDbl(dr2("cross_price").ToString()), Decimals1)
                                            passedlooper = True
                                        End If
                                    Next bottomanothercounter
                                    If passedlooper = True Then
                                        anothercounter2 = anothercounter2 - 1
                                    Else
                                        multiarraytaxes(anothercounter2, 0) = dr2("cross_tax").ToString()
                                        multiarraytaxes(anothercounter2, 1) = dr2("cross_tax2").ToString()
                                        multiarraytaxes(anothercounter2, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                    End If
                                    passedlooper = False
                                    anothercounter2 += 1
                                End If
                            Loop
                            dr2.Close()
                        End If
                        ' In this mode tax is added on top of the prices. Each group's tax is its
                        ' summed price times the rate over 100, rounded per group: a group of
                        ' 100.00 at rate 7 gives 7.00. For a negative group the rate is negated,
                        ' so -10.00 at rate 7 gives -10 * -7 / 100 = 0.70. Both taxes are then
                        ' added to the invoice total.
                        If PostTaxInsertion = True Then
                            For bottomanothercounter = 0 To anothercounter2 - 1
                                If CDbl(multiarraytaxes(bottomanothercounter, 2)) >= 0 Then
                                    tax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 0)) / 100, Decimals1))
                                    tax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100, Decimals1))
                                Else
                                    tax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 0))) / 100, Decimals1))
                                    tax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100, Decimals1))
                                End If
                            Next bottomanothercounter
                            tax1 = FormatNumber(tax1, Decimals1)
                            tax2 = FormatNumber(tax2, Decimals1)
                            nontaxtotals = FormatNumber(CSng(nontaxtotals + tax1 + tax2), Decimals1)
                        Else
                            ' In this mode the prices already include tax, so the tax is extracted
                            ' from each group and the invoice total is left unchanged.
                            For bottomanothercounter = 0 To anothercounter2 - 1
                                ' Treats the second tax as applied on top of the first. At rates
                                ' 10 and 8 a group of 118.80 gives a second tax of 118.80 -
                                ' 118.80/1.08 = 8.80 and a first tax of 110.00 - 110.00/1.10 =
                                ' 10.00. For a negative group the rates are negated inside the
                                ' divisors.
                                If TaxCodependent = True Then
                                    If CDbl(multiarraytaxes(bottomanothercounter, 2)) >= 0 Then
                                        tax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) - CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100), Decimals1))
                                        tax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100) - CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100) / (1 + CDbl(multiarraytaxes(bottomanothercounter, 0)) / 100), Decimals1))
                                    Else
                                        tax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) - CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + (-1) * (CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100), Decimals1))
                                        tax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + ((-1) * (CDbl(multiarraytaxes(bottomanothercounter, 1)))) / 100) - CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + ((-1) * CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100) / (1 + ((-1) * CDbl(multiarraytaxes(bottomanothercounter, 0))) / 100), Decimals1))
                                    End If
                                Else
                                    ' Treats both rates as applied to the same net amount. At
                                    ' rates 10 and 7 a group of 117.00 has net 117/1.17 = 100.00,
                                    ' which gives taxes of 10.00 and 7.00. For a negative group
                                    ' both rates are negated before being summed in the divisor.
                                    If CDbl(multiarraytaxes(bottomanothercounter, 2)) >= 0 Then
                                        tax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + (Val(multiarraytaxes(bottomanothercounter, 0)) + Val(multiarraytaxes(bottomanothercounter, 1))) / 100) * CDbl(multiarraytaxes(bottomanothercounter, 0)) / 100, Decimals1))
                                        tax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + (Val(multiarraytaxes(bottomanothercounter, 0)) + Val(multiarraytaxes(bottomanothercounter, 1))) / 100) * CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100, Decimals1))
                                    Else
                                        tax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + (Val(CStr(-1 * CDbl(multiarraytaxes(bottomanothercounter, 0)))) + Val(CStr(-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))))) / 100) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 0))) / 100, Decimals1))
                                        tax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) / (1 + (Val(CStr(-1 * CDbl(multiarraytaxes(bottomanothercounter, 0)))) + Val(CStr(-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))))) / 100) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100, Decimals1))
                                    End If
                                End If
                            Next bottomanothercounter
                            tax1 = FormatNumber(tax1, Decimals1)
                            tax2 = FormatNumber(tax2, Decimals1)
                        End If
                        ' Resets the per-invoice line count before the next invoice sizes its
                        ' grouping table.
                        notaxitemcounter2 = 0
                        cclines = 0
                        ' Compares every line of this invoice with each stored card id; each match
                        ' adds the line's price, warranty and shipping to the card total. Split
                        ' invoices have no stored id, so their card share comes only from
                        ' MultiPayAmnts.
                        If invoicetotalcc > 0 Then
                            dr2 = SQLCommand1.ExecuteReader()
                            Do While dr2.Read()
                                For anothercounter3 = 0 To invoicetotalcc - 1
                                    If invoicenumberccarray(anothercounter3) = dr2("cross_invoiceID").ToString() Then
                                        invoicefound = True
                                        cclines += 1
                                        invoicetotalccamounts = FormatNumber(CSng(invoicetotalccamounts + CSng(dr2("cross_price").ToString()) + CSng(dr2("cross_warranty").ToString()) + CSng(dr2("cross_shipping").ToString())), Decimals1)
                                    End If
                                Next anothercounter3
                            Loop
                            dr2.Close()
                        End If
                        ' Regroups only the matched card lines by rate pair, in the same way as
                        ' above, so that tax on the card total can be worked out separately.
                        If cclines > 0 Then
                            anothercounter2 = 0
                            passedlooper = False
                            ReDim multiarraytaxes(cclines - 1, 2)
                            dr2 = SQLCommand1.ExecuteReader()
                            Do While dr2.Read()
                                For anothercounter3 = 0 To invoicetotalcc - 1
                                    If invoicenumberccarray(anothercounter3) = dr2("cross_invoiceID").ToString() Then
                                        If anothercounter2 = 0 Then
                                            multiarraytaxes(0, 0) = dr2("cross_tax").ToString()
                                            multiarraytaxes(0, 1) = dr2("cross_tax2").ToString()
                                            multiarraytaxes(0, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                            anothercounter2 += 1
                                        Else
                                            For bottomanothercounter = anothercounter2 To 0 Step -1
                                                If Trim(dr2("cross_tax").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 0)) And Trim(dr2("cross_tax2").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 1)) Then
                                                    multiarraytaxes(bottomanothercounter, 2) = FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) + CDbl(dr2("cross_price").ToString()), Decimals1)
                                                    passedlooper = True
                                                End If
                                            Next bottomanothercounter
                                            If passedlooper = True Then
                                                anothercounter2 = anothercounter2 - 1
                                            Else
                                                multiarraytaxes(anothercounter2, 0) = dr2("cross_tax").ToString()
                                                multiarraytaxes(anothercounter2, 1) = dr2("cross_tax2").ToString()
                                                multiarraytaxes(anothercounter2, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                            End If
                                            passedlooper = False
                                            anothercounter2 += 1
                                        End If
                                    End If
                                Next anothercounter3
                            Loop
                            dr2.Close()
                        End If
                        ' Tax is added to the card total only in the add-on-top mode; in the
                        ' included mode the line prices already carry it.
                        If cclines > 0 Then
                            cctax1 = 0
                            cctax2 = 0
                            If PostTaxInsertion = True Then
                                For bottomanothercounter = 0 To anothercounter2 - 1
                                    If CDbl(multiarraytaxes(bottomanothercounter, 2)) >= 0 Then
                                        cctax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 0)) / 100, Decimals1))
                                        cctax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100, Decimals1))
                                    Else
                                        cctax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 0))) / 100, Decimals1))
                                        cctax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100, Decimals1))
                                    End If
                                Next bottomanothercounter
                                cctax1 = FormatNumber(cctax1, Decimals1)
                                cctax2 = FormatNumber(cctax2, Decimals1)
                                invoicetotalccamounts = FormatNumber(CSng(invoicetotalccamounts + cctax1 + cctax2), Decimals1)
                            End If
                        End If
                        ' invoicefound is set by the card scan, so an invoice found there skips
                        ' the check and cash scans. Each invoice's lines therefore go into at most
                        ' one of the three payment totals.
                        If invoicefound = False Then
                            chklines = 0
                            If invoicetotalchk > 0 Then
                                dr2 = SQLCommand1.ExecuteReader()
                                Do While dr2.Read()
                                    For anothercounter3 = 0 To invoicetotalchk - 1
                                        If invoicenumberchkarray(anothercounter3) = dr2("cross_invoiceID").ToString() Then
                                            invoicefound = True
                                            chklines += 1
                                            invoicetotalchkamounts = FormatNumber(CSng(invoicetotalchkamounts + CSng(dr2("cross_price").ToString()) + CSng(dr2("cross_warranty").ToString()) + CSng(dr2("cross_shipping").ToString())), Decimals1)
                                        End If
                                    Next anothercounter3
                                Loop
                                dr2.Close()
                            End If
                            If chklines > 0 Then
                                anothercounter2 = 0
                                passedlooper = False
                                ReDim multiarraytaxes(chklines - 1, 2)
                                dr2 = SQLCommand1.ExecuteReader()
                                Do While dr2.Read()
                                    For anothercounter3 = 0 To invoicetotalchk - 1
                                        If invoicenumberchkarray(anothercounter3) = dr2("cross_invoiceID").ToString() Then
                                            If anothercounter2 = 0 Then
                                                multiarraytaxes(0, 0) = dr2("cross_tax").ToString()
                                                multiarraytaxes(0, 1) = dr2("cross_tax2").ToString()
                                                multiarraytaxes(0, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                                anothercounter2 += 1
                                            Else
                                                For bottomanothercounter = anothercounter2 To 0 Step -1
                                                    If Trim(dr2("cross_tax").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 0)) And Trim(dr2("cross_tax2").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 1)) Then
                                                        multiarraytaxes(bottomanothercounter, 2) = FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) + CDbl(dr2("cross_price").ToString()), Decimals1)
                                                        passedlooper = True
                                                    End If
                                                Next bottomanothercounter
                                                If passedlooper = True Then
                                                    anothercounter2 = anothercounter2 - 1
                                                Else
                                                    multiarraytaxes(anothercounter2, 0) = dr2("cross_tax").ToString()
                                                    multiarraytaxes(anothercounter2, 1) = dr2("cross_tax2").ToString()
                                                    multiarraytaxes(anothercounter2, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                                End If
                                                passedlooper = False
                                                anothercounter2 += 1
                                            End If
                                        End If
                                    Next anothercounter3
                                Loop
                                dr2.Close()
                            End If
                            If chklines > 0 Then
                                chktax1 = 0
                                chktax2 = 0
                                If PostTaxInsertion = True Then
                                    For bottomanothercounter = 0 To anothercounter2 - 1
                                        If CDbl(multiarraytaxes(bottomanothercounter, 2)) >= 0 Then
                                            chktax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 0)) / 100, Decimals1))
                                            chktax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100, Decimals1))
                                        Else
                                            chktax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 0))) / 100, Decimals1))
                                            chktax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100, Decimals1))
                                        End If
                                    Next bottomanothercounter
                                    chktax1 = FormatNumber(chktax1, Decimals1)
                                    chktax2 = FormatNumber(chktax2, Decimals1)
                                    invoicetotalchkamounts = FormatNumber(CSng(invoicetotalchkamounts + chktax1 + chktax2), Decimals1)
                                End If
                            End If
                        End If
                        ' The cash scan runs only when neither the card scan nor the check scan
                        ' matched; it follows the same steps as those two scans.
                        If invoicefound = False Then
                            cashlines = 0
                            If invoicetotalcash > 0 Then
                                dr2 = SQLCommand1.ExecuteReader()
                                Do While dr2.Read()
                                    For anothercounter3 = 0 To invoicetotalcash - 1
                                        If invoicenumbercashsalearray(anothercounter3) = dr2("cross_invoiceID").ToString() Then
                                            invoicefound = True
                                            cashlines += 1
                                            invoicetotalcashamounts = FormatNumber(CSng(invoicetotalcashamounts + CSng(dr2("cross_price").ToString()) + CSng(dr2("cross_warranty").ToString()) + CSng(dr2("cross_shipping").ToString())), Decimals1)
                                        End If
                                    Next anothercounter3
                                Loop
                                dr2.Close()
                            End If
                            If cashlines > 0 Then
                                anothercounter2 = 0
                                passedlooper = False
                                ReDim multiarraytaxes(cashlines - 1, 2)
                                dr2 = SQLCommand1.ExecuteReader()
                                Do While dr2.Read()
                                    For anothercounter3 = 0 To invoicetotalcash - 1
                                        If invoicenumbercashsalearray(anothercounter3) = dr2("cross_invoiceID").ToString() Then
                                            If anothercounter2 = 0 Then
                                                multiarraytaxes(0, 0) = dr2("cross_tax").ToString()
                                                multiarraytaxes(0, 1) = dr2("cross_tax2").ToString()
                                                multiarraytaxes(0, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                                anothercounter2 += 1
                                            Else
                                                For bottomanothercounter = anothercounter2 To 0 Step -1
                                                    If Trim(dr2("cross_tax").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 0)) And Trim(dr2("cross_tax2").ToString()) = Trim(multiarraytaxes(bottomanothercounter, 1)) Then
                                                        multiarraytaxes(bottomanothercounter, 2) = FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) + CDbl(dr2("cross_price").ToString()), Decimals1)
                                                        passedlooper = True
                                                    End If
                                                Next bottomanothercounter
                                                If passedlooper = True Then
                                                    anothercounter2 = anothercounter2 - 1
                                                Else
                                                    multiarraytaxes(anothercounter2, 0) = dr2("cross_tax").ToString()
                                                    multiarraytaxes(anothercounter2, 1) = dr2("cross_tax2").ToString()
                                                    multiarraytaxes(anothercounter2, 2) = FormatNumber(dr2("cross_price").ToString(), Decimals1)
                                                End If
                                                passedlooper = False
                                                anothercounter2 += 1
                                            End If
                                        End If
                                    Next anothercounter3
                                Loop
                                dr2.Close()
                            End If
                            If cashlines > 0 Then
                                cashtax1 = 0
                                cashtax2 = 0
                                If PostTaxInsertion = True Then
                                    For bottomanothercounter = 0 To anothercounter2 - 1
                                        If CDbl(multiarraytaxes(bottomanothercounter, 2)) >= 0 Then
                                            cashtax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 0)) / 100, Decimals1))
                                            cashtax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * CDbl(multiarraytaxes(bottomanothercounter, 1)) / 100, Decimals1))
                                        Else
                                            cashtax1 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 0))) / 100, Decimals1))
                                            cashtax2 += CDbl(FormatNumber(CDbl(multiarraytaxes(bottomanothercounter, 2)) * (-1 * CDbl(multiarraytaxes(bottomanothercounter, 1))) / 100, Decimals1))
                                        End If
                                    Next bottomanothercounter
                                    cashtax1 = FormatNumber(cashtax1, Decimals1)
                                    cashtax2 = FormatNumber(cashtax2, Decimals1)
                                    invoicetotalcashamounts = FormatNumber(CSng(invoicetotalcashamounts + cashtax1 + cashtax2), Decimals1)
                                End If
                            End If
                        End If
                        ' Cleared so the next invoice starts its payment-type search again from
                        ' the card scan.
                        invoicefound = False

                        ' Adds this invoice's total at the same index as its id in List1. In the
                        ' add-on-top mode that total includes both taxes.
                        List2.Items.Add(FormatNumber(nontaxtotals, Decimals1))
                        totaltax1 = FormatNumber(CSng(totaltax1 + tax1), Decimals1)
                        totaltax2 = FormatNumber(CSng(totaltax2 + tax2), Decimals1)
                        SQLConnection1.Close()

                    Next anothercounter
                    List2.EndUpdate()
                    ' The grand total is the sum of the per-invoice totals in List2.
                    For anothercounter = 0 To List2.Items.Count - 1
                        gt = FormatNumber(CSng(gt + GetItemString(List2, anothercounter)), Decimals1)
                    Next anothercounter
                    ' Taxable net equals the grand total minus both taxes and the untaxed sum. A
                    ' grand total of 230.00 with taxes of 20.00 and 0.00 and untaxed items of
                    ' 10.00 gives 200.00.
                    invoicebottomline = FormatNumber(CSng(gt - totaltax1 - totaltax2 - notaxitems), Decimals1)
                    ' Shows the grand total, first tax, taxable net and untaxed sum, then the
                    ' cash, card and check totals in the next three boxes.
                    Text2.Text = FormatNumber(gt, Decimals1)
                    Text3.Text = FormatNumber(totaltax1, Decimals1)
                    Text4.Text = FormatNumber(invoicebottomline, Decimals1)
                    Text5.Text = FormatNumber(notaxitems, Decimals1)
                    Text9.Text = FormatNumber(invoicetotalcashamounts, Decimals1)
                    Text10.Text = FormatNumber(invoicetotalccamounts, Decimals1)
                    Text11.Text = FormatNumber(invoicetotalchkamounts, Decimals1)

                    If Text7.Visible = True Then
                        Text7.Text = FormatNumber(totaltax2, Decimals1)
                    End If

                    ' Selection sort of the three parallel lists by invoice id; invoicenumberother
                    ' is the last index, so an empty or one-item list does no passes. Ids [105,
                    ' 101, 103] become [101, 105, 103] after the first pass and [101, 103, 105]
                    ' after the second.
                    invoicenumberother = List1.Items.Count - 1
                    For anothercounter = 0 To invoicenumberother - 1
                        invoicesections(1) = GetItemString(List1, anothercounter)
                        invoicesections(2) = GetItemString(List2, anothercounter)
                        invoicesections(3) = GetItemString(List3, anothercounter)
                        anothercounter2 = anothercounter
                        ' anothercounter 2 = closest value...
                        For anothercounter3 = anothercounter + 1 To invoicenumberother
                            ' Both ids are held as Integer, so the comparison is numeric and "99"
                            ' sorts before "100".
                            invoicesectionc = invoicesections(1)
                            invoicesectionclast = GetItemString(List1, anothercounter3)
                            If invoicesectionc > invoicesectionclast Then
                                invoicesections(1) = GetItemString(List1, anothercounter3)
                                invoicesections(2) = GetItemString(List2, anothercounter3)
                                invoicesections(3) = GetItemString(List3, anothercounter3)
                                anothercounter2 = anothercounter3
                            End If
                        Next anothercounter3
                        ' Swaps the entries at the current position and at the smallest id found,
                        ' in all three lists together, so each row keeps its id, total and date.
                        If anothercounter2 <> anothercounter Then
                            invoicesectionsb(1) = GetItemString(List1, anothercounter)
                            invoicesectionsb(2) = GetItemString(List2, anothercounter)
                            invoicesectionsb(3) = GetItemString(List3, anothercounter)
                            Call SetItemString(List1, anothercounter, GetItemString(List1, anothercounter2))
                            Call SetItemString(List2, anothercounter, GetItemString(List2, anothercounter2))
                            SetItemString(List3, anothercounter, GetItemString(List3, anothercounter2))
                            SetItemString(List1, anothercounter2, invoicesectionsb(1))
                            SetItemString(List2, anothercounter2, invoicesectionsb(2))
                            SetItemString(List3, anothercounter2, invoicesectionsb(3))
                        End If
                    Next anothercounter

                    '=========================================================
                    'Refunds calculations module
                    '=========================================================

                    ' We will list all refunds in the table for which invoiceid's are not in this report

                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    Dim SQLConnection12 As New SQLiteConnection(SQLConnectionString)
                    Dim SQLCommand12 As SQLiteCommand
                    ' Selects refunds by date only: both bounds come from the date boxes with
                    ' their times dropped, and the time pickers are not used here.
                    SQLCommand12 = New SQLiteCommand("SELECT * FROM refunds WHERE refunds.[Date] BETWEEN @dt1 and @dt2 order by refunds.[Date]", SQLConnection12)
                    SQLCommand12.Parameters.AddWithValue("@dt1", CDate(Fromdate.ToShortDateString))
                    SQLCommand12.Parameters.AddWithValue("@dt2", CDate(todate.ToShortDateString))


                    Dim anothercounterv As Integer = 0
                    SQLConnection12.Open()
                    Dim dr22 As SQLiteDataReader
                    dr22 = SQLCommand12.ExecuteReader()
                    Do While dr22.Read()
                        includedrefunds = False
                        ' Looks for the refund's invoice among the report's invoices; when it is
                        ' found, the refund is left out of the unexplained sum.
                        For anothercounter = 0 To List1.Items.Count - 1
                            If (GetItemString(List1, anothercounter) = dr22("invoiceid").ToString()) Then
                                includedrefunds = True
                                Exit For
                            End If
                        Next anothercounter
                        If includedrefunds = False Then
                            ' Refunds for invoices outside the report are summed and recorded as
                            ' an (invoice id, amount) entry in the next column of
                            ' RefundsExplainedArray.
                            refundsnotexplained = CSng(refundsnotexplained + CSng(dr22("Amount").ToString()))
                            ReDim Preserve RefundsExplainedArray(1, anothercounterv)
                            RefundsExplainedArray(0, anothercounterv) = dr22("invoiceid").ToString()
                            RefundsExplainedArray(1, anothercounterv) = FormatNumber(dr22("Amount").ToString(), Decimals1)
                            anothercounterv += 1
                        End If
                    Loop
                    dr22.Close()
                    SQLConnection12.Close()
                    ' Shown as a negative figure: unexplained refunds of 20 and 5.50 appear as
                    ' -25.5, formatted to Decimals1 places.
                    Text8.Text = FormatNumber(CSng(refundsnotexplained * -1), Decimals1)

                Else
                    MsgBox("Please make sure ""from date"" is earlier or equal date than ""to date""" + vbCrLf + "Also make sure ""from time"" is earlier or equal time than ""to time""", vbCritical, "Error")
                End If
            Else
                Text6.Text = ""
                Text1.Text = ""
                Text6.Focus()
                MsgBox("Please input proper dates in the date boxes", vbCritical, "Error")
            End If
        Else
            MsgBox("Please assign Registers that are to be included in this report!", vbCritical, "Error")
        End If

        ' Reached after every branch that returns normally, so the normal cursor comes back and
        ' Timer1 restarts whether or not the report was built.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Timer1.Enabled = True
    End Sub

End Class
