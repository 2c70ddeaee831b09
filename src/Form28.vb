' Builds a per-invoice profit report for a date range from the local SQLite Invoice and Cross
' tables, and lets the user print it or export it to Excel with a chart. Button3 fills four
' parallel list boxes (invoice number, net sales, supply cost and profit) and the totals text
' boxes. Button4 and Button9 read those controls rather than the database, so they show whatever
' the last Button3 run left there. Row i of each list belongs to the same invoice, so every step
' that adds, removes or reorders rows must touch all four lists alike. Button5 clears everything,
' and the calendar pickers and Label9 fill the two date boxes that Button3 reads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SQLite
Partial Friend Class Form28
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' q1 holds the item id whose invoices are dropped from the report (set in Button3); q2 holds
    ''' the prefix of the today label set on load.
    ''' </summary>
    Dim q1, q2 As String
    '---------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        ' Nudging the button down one pixel and back around Pause(0.04) gives a pressed look;
        ' every button handler here opens with the same three lines.
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        ' Closing this form, then showing and activating Form1, returns the user to Form1.
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click

        Dim LineCount As Short


        Button4.Top = Button4.Top + 1
        Pause(0.04)
        Button4.Top = Button4.Top - 1
        ProgressBar1.Visible = False

        ' ReportsPrintSet runs before any Print call so the shared printer is prepared; EndDoc at
        ' the end finishes the job.
        ReportsPrintSet()
        SharePrinter.Printer.Print("Profit report for period: " & Text6.Text & " - " & Text7.Text)
        SharePrinter.Printer.Print("+-----------------------------------------------------------------------------------+")
        SharePrinter.Printer.Print("|      Invoice #     |  Final Price Total | Supply Price Total |    Total Profit    |")
        SharePrinter.Printer.Print("+-----------------------------------------------------------------------------------+")
        For LineCount = 0 To List1.Items.Count - 1
            ' Each cell is right-aligned in a 20-character column by prefixing Space(20 - length);
            ' e.g. "1234.50" (7 characters) gets 13 spaces. A value longer than 20 characters
            ' gives Space a negative count, which raises an exception. The same index is read from
            ' all four lists, so the rows must still be aligned.
            SharePrinter.Printer.Print("|" & VB.Space(20 - Len(VB6.GetItemString(List1, LineCount))) & VB6.GetItemString(List1, LineCount) & "|" & VB.Space(20 - Len(FormatNumber(VB6.GetItemString(List2, LineCount), Decimals1))) & FormatNumber(VB6.GetItemString(List2, LineCount), Decimals1) & "|" & VB.Space(20 - Len(FormatNumber(VB6.GetItemString(List3, LineCount), Decimals1))) & FormatNumber(VB6.GetItemString(List3, LineCount), Decimals1) & "|" & VB.Space(20 - Len(FormatNumber(VB6.GetItemString(List5, LineCount), Decimals1))) & FormatNumber(VB6.GetItemString(List5, LineCount), Decimals1) & "|")
        Next LineCount
        SharePrinter.Printer.Print("+-----------------------------------------------------------------------------------+")
        SharePrinter.Printer.Print("|Totals :                                                                           |")
        SharePrinter.Printer.Print("+-----------------------------------------------------------------------------------+")
        ' The totals row reuses Button3's text boxes: Text1 is the invoice count, Text2 net sales,
        ' Text3 supply cost and Text5 profit.
        SharePrinter.Printer.Print("|" & VB.Space(20 - Len(Text1.Text)) & Text1.Text & "|" & VB.Space(20 - Len(Text2.Text)) & Text2.Text & "|" & VB.Space(20 - Len(Text3.Text)) & Text3.Text & "|" & VB.Space(20 - Len(Text5.Text)) & Text5.Text & "|")
        SharePrinter.Printer.Print("+-----------------------------------------------------------------------------------+")
        SharePrinter.Printer.EndDoc()

    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        Dim k, pa, c0, i2, LineCount As Short
        Dim j, m, rs As Integer
        Dim dd1, dd2 As Date
        ' Only indices 1 to 4 of CItm and CItm1 are used, one per list, as row buffers for the
        ' sort below.
        Dim CItm1(4), CItm(4) As String
        Dim CItm2() As String
        Dim totlqty() As Single
        Dim bev1, bev2 As Single
        Dim gt1, gt2 As Single
        Dim pf1, pf2 As Single

        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1

        'BEGIN Loading  Report from local tables 

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ProgressBar1.Visible = True
        ProgressBar1.Value = 10

        ' All four lists and the totals are cleared first so a repeat run starts from empty rows.
        List1.Items.Clear() 'invoice #
        List2.Items.Clear() 'final price total / discount
        List3.Items.Clear() 'supply price total
        List5.Items.Clear() 'profit

        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text5.Text = ""


        ' Invoices that contain a line with this item id are removed from the report further down.
        q1 = "DEPOSIT"

        ' Both boxes must parse as dates; otherwise both are cleared and an error is shown.
        If IsDate(Trim(Text6.Text)) And IsDate(Trim(Text7.Text)) Then
            dd1 = Trim(Text6.Text)
            dd2 = Trim(Text7.Text)

            k = 0
            ' Equal dates are allowed and give a single-day report.
            If dd1 <= dd2 Then

                OpenInvoice()
                Dim cnn2 As New SQLiteConnection(SQLConnectionString)
                Dim cmd2 As New SQLiteCommand("SELECT * FROM Invoice WHERE Date BETWEEN @dt1 and @dt2 order by Date", cnn2)
                ' ToShortDateString followed by CDate drops the time of day, so both bounds are
                ' midnight values; BETWEEN includes both ends.
                cmd2.Parameters.AddWithValue("@dt1", CDate(dd1.ToShortDateString))
                cmd2.Parameters.AddWithValue("@dt2", CDate(dd2.ToShortDateString))
                cnn2.Open()
                Dim sdr As SQLiteDataReader = cmd2.ExecuteReader()
                List1.BeginUpdate()
                While sdr.Read()
                    ' k counts the invoices loaded and is adjusted below as invoices are removed.
                    List1.Items.Add(sdr("invoiceid"))
                    k = k + 1
                End While
                List1.EndUpdate()
                sdr.Close()
                cnn2.Close()

                ' gt is a shared running total of net sales declared elsewhere; resetting it keeps
                ' repeated runs from accumulating.
                gt = 0
                ProgressBar1.Value = 25

                OpenCross()
                cnn2 = New SQLiteConnection(SQLConnectionString)
                cmd2 = New SQLiteCommand("SELECT * FROM Cross WHERE itemid = @q1", cnn2)
                cmd2.Parameters.AddWithValue("@q1", q1)
                cnn2.Open()
                sdr = cmd2.ExecuteReader()

                ' For each DEPOSIT line, List1 is scanned backwards so RemoveAt doesn't shift rows
                ' not yet visited. k drops once per removed row, so Text1 ends as the count of
                ' listed invoices. A second DEPOSIT row for the same invoice finds nothing left to
                ' remove.
                While sdr.Read()
                    For LineCount = List1.Items.Count - 1 To 0 Step -1
                        If VB6.GetItemString(List1, LineCount) = sdr("invoiceid").ToString Then
                            List1.Items.RemoveAt(LineCount)
                            k = k - 1
                        End If
                    Next
                End While
                sdr.Close()
                cnn2.Close()

                Text1.Text = CStr(k)


                List2.BeginUpdate()
                List3.BeginUpdate()
                ' One pass per listed invoice, each with its own connection, builds the net-sales
                ' and supply-cost columns.
                For LineCount = 0 To List1.Items.Count - 1

                    bev1 = 0
                    bev2 = 0
                    gt1 = 0
                    rs = 0

                    OpenCross()
                    cnn2 = New SQLiteConnection(SQLConnectionString)
                    ' The row count sizes the per-line arrays; TableString supplies the table
                    ' name. When the count is zero the arrays are not resized.
                    Dim cmdtemp As New SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE invoiceid = @List1", cnn2)
                    cmdtemp.Parameters.AddWithValue("@List1", VB6.GetItemString(List1, LineCount))
                    cnn2.Open()
                    Dim count As Integer = cmdtemp.ExecuteScalar
                    cmd2 = New SQLiteCommand("SELECT * FROM Cross WHERE invoiceid = @List1", cnn2)
                    cmd2.Parameters.AddWithValue("@List1", VB6.GetItemString(List1, LineCount))

                    sdr = cmd2.ExecuteReader()
                    rs = count
                    If rs > 0 Then
                        ' totlqty gets count + 1 slots and CItm2 gets count slots; rs indexes
                        ' both, one step per line read.
                        ReDim totlqty(rs)
                        ReDim CItm2(rs - 1)
                    End If


                    rs = 0
                    Dim bev3 As Single = 0
                    While sdr.Read()
                        ' With PostTaxInsertion, prices are summed as stored and no taxes are
                        ' removed, matching the "Final Price Total" label set on load.
                        If PostTaxInsertion Then
                            bev1 = FormatNumber(CSng(bev1 + sdr("price")), Decimals1)

                        Else
                            Dim colsum As Single = 0 'sum of taxes collected
                            Dim colsuma As Single = 0 'sum of total collected

                            ' TaxCodependent treats the price as carrying Tax2 compounded on top
                            ' of Tax. Example: price 121, Tax 10, Tax2 10: 121 / 1.1 = 110, so the
                            ' Tax2 part is 11, and 110 - 110 / 1.1 = 10 is the Tax part, leaving
                            ' 100 net.
                            If TaxCodependent Then

                                If CSng(sdr("price")) >= 0 Then
                                    colsum = colsum + FormatNumber(CSng(CSng(sdr("price")) - (CSng(sdr("price")) / (1 + (CSng(sdr("Tax2")) / 100)))), Decimals1)
                                    colsuma = colsuma + FormatNumber(CSng(CSng(sdr("price")) / (1 + (CSng(sdr("Tax2")) / 100)) - (CSng(sdr("price")) / (1 + (CSng(sdr("Tax2")) / 100)) / (1 + (CSng(sdr("Tax")) / 100)))), Decimals1)
                                Else

                                    ' Negative prices use the rates with their sign flipped in the
                                    ' same formulas.
                                    colsum = colsum + FormatNumber(CSng(CSng(sdr("price")) - CSng(sdr("price")) / (1 + ((-1 * CSng(sdr("Tax2"))) / 100))), Decimals1)
                                    colsuma = colsuma + FormatNumber(CSng((CSng(sdr("price")) / (1 + ((-1 * CSng(sdr("Tax2"))) / 100))) - ((CSng(sdr("price")) / (1 + ((-1 * CSng(sdr("Tax2"))) / 100))) / (1 + ((-1 * CSng(sdr("Tax"))) / 100)))), Decimals1)

                                End If

                            Else


                                ' Otherwise both rates apply to one base, price / (1 + (Tax +
                                ' Tax2) / 100). Example: price 120, Tax 10, Tax2 10: base 100,
                                ' each tax 10, leaving 100 net.
                                If CSng(sdr("price")) >= 0 Then
                                    colsuma = colsuma + FormatNumber(CSng(CSng(sdr("price")) / (1 + (Val(sdr("Tax")) + Val(sdr("Tax2"))) / 100) * CSng(sdr("Tax")) / 100), Decimals1)
                                    colsum = colsum + FormatNumber(CSng(CSng(sdr("price")) / (1 + (Val(sdr("Tax")) + Val(sdr("Tax2"))) / 100) * CSng(sdr("Tax2")) / 100), Decimals1)
                                Else
                                    colsuma = colsuma + FormatNumber(CSng(CSng(sdr("price")) / (1 + (Val(CStr(-1 * CSng(sdr("Tax")))) + Val(CStr(-1 * CSng(sdr("Tax2"))))) / 100) * (-1 * CSng(sdr("Tax"))) / 100), Decimals1)
                                    colsum = colsum + FormatNumber(CSng(CSng(sdr("price")) / (1 + (Val(CStr(-1 * CSng(sdr("Tax")))) + Val(CStr(-1 * CSng(sdr("Tax2"))))) / 100) * (-1 * CSng(sdr("Tax2"))) / 100), Decimals1)
                                End If

                            End If
                            ' Each tax part is rounded to Decimals1 before being subtracted, so
                            ' the net figure is built from displayed-precision amounts.
                            colsuma = FormatNumber(colsuma, Decimals1)
                            colsum = FormatNumber(colsum, Decimals1)
                            bev1 = FormatNumber(CSng(bev1 + sdr("price") - colsuma - colsum), Decimals1)
                        End If


                        ' qty is multiplied by -1 when the line price is negative, and this value
                        ' multiplies the supply cost below.
                        If sdr("price") >= 0 Then
                            totlqty(rs) = sdr("qty")
                        Else
                            totlqty(rs) = sdr("qty") * -1
                        End If

                        CItm2(rs) = sdr("itemid")

                        ' TIP and PARTIAL APPROVAL prices are collected separately and taken off
                        ' the invoice's net total after the loop.
                        If sdr("itemid") = "TIP" Then
                            bev2 = bev2 + sdr("price")

                        End If
                        If sdr("itemid") = "PARTIAL APPROVAL" Then
                            gt1 = gt1 + sdr("price")

                        End If

                        ' Supply cost counts only for lines other than DISCOUNT, TIP and PARTIAL
                        ' APPROVAL, and only when supply is nonzero; e.g. supply 2.50 with qty 4
                        ' adds 10.00.
                        If sdr("itemid") <> "DISCOUNT" Then
                            If (sdr("itemid") <> "TIP") Then
                                If sdr("itemid") <> "PARTIAL APPROVAL" Then

                                    If Val(sdr("supply")) <> 0 Then ''DIFFERS HERE BETWEEN SUPPLY STATUS and NO SUPPLY STATUS
                                        bev3 = bev3 + sdr("supply") * totlqty(rs)
                                    End If

                                End If

                            End If

                        End If
                        rs = rs + 1
                    End While

                    sdr.Close()
                    cnn2.Close()

                    ProgressBar1.Value = 65

                    ' The net-sales column is the taxed-out line total minus tips and partial
                    ' approvals.
                    bev1 = bev1 - bev2 - gt1
                    List2.Items.Add(FormatNumber(bev1, Decimals1))
                    List3.Items.Add(FormatNumber(bev3, Decimals1))
                    ' gt and gt2 accumulate the column totals shown in Text2 and Text3.
                    gt = gt + bev1
                    gt2 = gt2 + bev3
                Next LineCount
                List2.EndUpdate()
                List3.EndUpdate()

                ProgressBar1.Value = 35

                Text2.Text = FormatNumber(gt, Decimals1)
                Text3.Text = FormatNumber(gt2, Decimals1)

                List5.BeginUpdate()

                For LineCount = 0 To List1.Items.Count - 1

                    ' A negative net total is taken as the profit as it is, with no supply cost
                    ' subtracted. Example: -20 with supply 5 gives -20, while 50 with supply 30
                    ' gives 20.
                    If CSng(VB6.GetItemString(List2, LineCount)) < 0 Then
                        pf1 = VB6.GetItemString(List2, LineCount)
                    Else
                        pf1 = CSng(VB6.GetItemString(List2, LineCount)) - CSng(VB6.GetItemString(List3, LineCount))
                    End If

                    List5.Items.Add(FormatNumber(pf1, Decimals1))
                    pf2 = pf2 + pf1
                Next LineCount
                List5.EndUpdate()

                ProgressBar1.Value = 50

                Text5.Text = FormatNumber(pf2, Decimals1)

                ' pa is the last row index; with zero or one row the sort loop does not run.
                pa = List1.Items.Count - 1

                ' Selection sort, ascending by invoice number: for each position k it finds the
                ' smallest id at or after k and swaps that row into k in all four lists at once.
                For k = 0 To pa - 1
                    CItm(1) = VB6.GetItemString(List1, k) 'saving
                    CItm(2) = VB6.GetItemString(List2, k)
                    CItm(3) = VB6.GetItemString(List3, k)
                    CItm(4) = VB6.GetItemString(List5, k)
                    c0 = k
                    For i2 = k + 1 To pa

                        ' j holds the smallest id found so far. Assigning to Integer makes the
                        ' comparison numeric, so "9" sorts before "10"; an id that can't convert
                        ' raises an error.
                        j = CItm(1)
                        m = VB6.GetItemString(List1, i2)
                        If j > m Then
                            CItm(1) = VB6.GetItemString(List1, i2)
                            CItm(2) = VB6.GetItemString(List2, i2)
                            CItm(3) = VB6.GetItemString(List3, i2)
                            CItm(4) = VB6.GetItemString(List5, i2)
                            c0 = i2
                        End If
                    Next i2
                    ' The swap runs only when a smaller id was found later in the list.
                    If c0 <> k Then

                        CItm1(1) = VB6.GetItemString(List1, k)
                        CItm1(2) = VB6.GetItemString(List2, k)
                        CItm1(3) = VB6.GetItemString(List3, k)
                        CItm1(4) = VB6.GetItemString(List5, k)

                        VB6.SetItemString(List1, k, VB6.GetItemString(List1, c0))
                        VB6.SetItemString(List2, k, VB6.GetItemString(List2, c0))
                        VB6.SetItemString(List3, k, VB6.GetItemString(List3, c0))
                        VB6.SetItemString(List5, k, VB6.GetItemString(List5, c0))

                        VB6.SetItemString(List1, c0, CItm1(1))
                        VB6.SetItemString(List2, c0, CItm1(2))
                        VB6.SetItemString(List3, c0, CItm1(3))
                        VB6.SetItemString(List5, c0, CItm1(4))
                    End If

                Next k
                ProgressBar1.Value = 75
            Else
                ' Reversed dates clear both boxes and return focus to the from-date box.
                Text6.Text = ""
                Text7.Text = ""
                Text6.Focus()
                MsgBox("Please make sure ""from date"" is earlier date than ""to date""", MsgBoxStyle.Critical, "Error")
            End If

        Else
            Text6.Text = ""
            Text7.Text = ""
            Text6.Focus()
            MsgBox("Please input proper dates in the date boxes", MsgBoxStyle.Critical, "Error")

        End If

        ' Reached on every path, so the bar shows 100 and the cursor is restored even after a date
        ' error.
        ProgressBar1.Value = 100
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click

        Button5.Top = Button5.Top + 1
        Pause(0.04)
        Button5.Top = Button5.Top - 1


        ' Resets the report to empty lists, totals and date boxes.
        List1.Items.Clear() 'invoice #
        List2.Items.Clear() 'final price total / discount
        List3.Items.Clear() 'supply price total
        List5.Items.Clear() 'profit


        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text5.Text = ""

        Text6.Text = ""
        Text7.Text = ""
        Text6.Focus()

        ProgressBar1.Visible = False


    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub Button9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click

        Dim i As Short
        Dim oApp As Object
        Dim excelchart As Microsoft.Office.Interop.Excel.Chart

        Button9.Top = Button9.Top + 1
        Pause(0.04)
        Button9.Top = Button9.Top - 1
        ProgressBar1.Visible = False

        ' CreateObject starts a new Excel instance through late binding; it is made visible and
        ' left open for the user.
        oApp = CreateObject("Excel.application")
        oApp.Visible = True 'must make visible to see the spreadsheet
        oApp.Workbooks.Add()
        oApp.Cells(1, 1).Formula = "Profit report for period: " 'insert the formula
        oApp.Cells(1, 2).Formula = Text6.Text & " - " & Text7.Text
        oApp.Cells(3, 2).Formula = "Invoice #" 'insert the formula
        oApp.Cells(3, 3).Formula = "Final Price Total" 'insert the formula
        oApp.Cells(3, 4).Formula = "Supply Price Total" 'insert the formula
        oApp.Cells(3, 5).Formula = "Total Profit" 'insert the formula
        oApp.Range("B3:E3").Borders.Value = Excel.XlLineStyle.xlContinuous

        For i = 0 To List1.Items.Count - 1
            ' Data rows start at row 6, so list index 0 lands on row 6.
            oApp.Cells(i + 6, 2).Formula = VB6.GetItemString(List1, i) 'insert the formula
            oApp.Cells(i + 6, 2).Borders.Value = Excel.XlLineStyle.xlContinuous

            oApp.Cells(i + 6, 3).Formula = FormatNumber(VB6.GetItemString(List2, i), Decimals1) 'insert the formula
            oApp.Cells(i + 6, 3).Borders.Value = Excel.XlLineStyle.xlContinuous

            oApp.Cells(i + 6, 4).Formula = FormatNumber(VB6.GetItemString(List3, i), Decimals1) 'insert the formula
            oApp.Cells(i + 6, 4).Borders.Value = Excel.XlLineStyle.xlContinuous

            oApp.Cells(i + 6, 5).Formula = FormatNumber(VB6.GetItemString(List5, i), Decimals1)
            oApp.Cells(i + 6, 5).Borders.Value = Excel.XlLineStyle.xlContinuous

        Next i
        ' After the loop i equals the row count, so totals land on row count + 7, leaving one
        ' empty row; e.g. 3 invoices use rows 6 to 8 and totals go on row 10.
        oApp.Cells(i + 7, 1).Formula = "Totals: "
        oApp.Cells(i + 7, 1).Borders.Value = Excel.XlLineStyle.xlContinuous
        oApp.Cells(i + 7, 2).Formula = Text1.Text
        oApp.Cells(i + 7, 2).Borders.Value = Excel.XlLineStyle.xlContinuous
        oApp.Cells(i + 7, 3).Formula = FormatNumber(Text2.Text, Decimals1)
        oApp.Cells(i + 7, 3).Borders.Value = Excel.XlLineStyle.xlContinuous
        oApp.Cells(i + 7, 4).Formula = FormatNumber(Text3.Text, Decimals1)
        oApp.Cells(i + 7, 4).Borders.Value = Excel.XlLineStyle.xlContinuous
        oApp.Cells(i + 7, 5).Formula = FormatNumber(Text5.Text, Decimals1)
        oApp.Cells(i + 7, 5).Borders.Value = Excel.XlLineStyle.xlContinuous

        oApp.Columns("B:G").EntireColumn.AutoFit()
        oApp.Range("A1:B1").Borders.Value = Excel.XlLineStyle.xlContinuous
        excelchart = oApp.Charts.Add
        oApp.ActiveChart.ChartType = Excel.XlChartType.xlColumnClustered ' Set the chart type
        ' The chart source B5:E(count + 5) spans the empty row 5 and the data rows but not the
        ' totals; with 3 invoices it is B5:E8.
        oApp.ActiveChart.SetSourceData(Source:=oApp.Sheets("Sheet1").Range("b5:e" & i + 5), PlotBy:=Excel.XlRowCol.xlColumns)
        oApp.ActiveChart.Axes(Excel.XlAxisType.xlCategory).HasMajorGridlines = True
        oApp.ActiveChart.Axes(Excel.XlAxisType.xlValue).HasMajorGridlines = True
        oApp.ActiveChart.HasLegend = True
        oApp.ActiveChart.Legend.Position = Excel.Constants.xlTop
        oApp.ActiveChart.ApplyDataLabels(Excel.XlDataLabelsType.xlDataLabelsShowValue)

        ' The chart is moved onto Sheet1 as an embedded object, then placed at column G beside the
        ' data.
        oApp.ActiveChart.location(Excel.XlChartLocation.xlLocationAsObject, "Sheet1")

        oApp.Sheets("Sheet1").Shapes("Chart 1").Left = oApp.Cells(3, 7).Left
        oApp.Sheets("Sheet1").Shapes("Chart 1").Top = oApp.Cells(3, 5).Top
        ' Only the local references are released; the Excel window stays open.
        excelchart = Nothing
        oApp = Nothing


    End Sub

    Private Sub Form28_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CenterForm(Me)

        ' The column label matches the net-sales formula Button3 uses under the same
        ' PostTaxInsertion setting.
        If PostTaxInsertion Then
            Label2.Text = "Final Price Total"
        Else
            Label2.Text = "Final Price - Taxes"
        End If
        q2 = "Today's date: "
        Me.Show()
        Me.Activate()
        Text6.Focus()
        ' Both dates default to today, so running the report at once gives today's invoices.
        Text6.Text = Today
        Text7.Text = Today
        ' The calendars stay hidden until a date box is clicked.
        MonthView1.Visible = False
        MonthView2.Visible = False
        Label9.Text = q2 & Today

    End Sub

    ''' <summary>
    ''' Clicking the today label resets both date boxes to today.
    ''' </summary>
    Private Sub Label9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label9.Click
        Text7.Text = Today
        Text6.Text = Today
        Label9.Text = "Today's date: " & Text7.Text
    End Sub
    ''' <summary>
    ''' Copying TopIndex keeps the four parallel lists scrolled to the same rows; each of the four
    ''' scroll routines copies its own list's TopIndex to the other three.
    ''' </summary>
    Private Sub List1_Scroll()
        List2.TopIndex = List1.TopIndex
        List3.TopIndex = List1.TopIndex
        List5.TopIndex = List1.TopIndex
    End Sub
    Private Sub List2_Scroll()
        List1.TopIndex = List2.TopIndex
        List3.TopIndex = List2.TopIndex
        List5.TopIndex = List2.TopIndex
    End Sub
    Private Sub List3_Scroll()
        List2.TopIndex = List3.TopIndex
        List1.TopIndex = List3.TopIndex
        List5.TopIndex = List3.TopIndex
    End Sub
    Private Sub List5_Scroll()
        List2.TopIndex = List5.TopIndex
        List3.TopIndex = List5.TopIndex
        List1.TopIndex = List5.TopIndex
    End Sub

    ''' <summary>
    ''' The picked date is written to the from-date box and the calendar closes.
    ''' </summary>
    Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
        Text6.Text = MonthView1.SelectionStart.Date
        MonthView1.Visible = False
    End Sub

    Private Sub MonthView2_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView2.DateSelected
        Text7.Text = MonthView2.SelectionStart.Date
        MonthView2.Visible = False
    End Sub

    Private Sub Text6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.Click
        MonthView1.Visible = True
    End Sub

    ''' <summary>
    ''' The calendar is hidden on leave unless focus moved into it, so the user can still click a
    ''' date.
    ''' </summary>
    Private Sub Text6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.Leave
        If MonthView1.Focused = False Then
            MonthView1.Visible = False
        End If
    End Sub

    Private Sub Text7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text7.Click
        MonthView2.Visible = True
    End Sub

    Private Sub Text7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text7.Leave
        If MonthView2.Focused = False Then
            MonthView2.Visible = False
        End If
    End Sub

End Class
