' Exports the close-register report shown on the form into a new Excel workbook, and adds a column
' chart of the entry amounts. Excel is driven by late-bound automation. The click handler pauses
' Timer1 while it works. It writes a header, then one bordered row per entry taken from three
' parallel lists, then a block of labelled totals. The rows of that totals block shift by one
' depending on whether Label12 is visible. List1's item count sets every row index, so List2 and
' List3 are read at the same indexes and need at least as many items.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Form13
    Inherits System.Windows.Forms.Form

    'new button9
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Timer1 stays off for the whole export and is switched back on only by the last line, so
        ' an exception from any Excel call leaves it disabled.
        Timer1.Enabled = False
        ' i has no type, so every Excel member used through it is resolved at run time rather than
        ' checked at compile time.
        Dim i
        Dim myChart As Microsoft.Office.Interop.Excel.Chart
        Dim MyValueString As Single
        Dim MyValueString2 As Single

        ' Shifts the button down one pixel around the Pause call and then back up.
        Button9.Top = Button9.Top + 1
        Pause(0.04)
        Button9.Top = Button9.Top - 1
        ' Each box is parsed to Single, rounded to Decimals1 places by FormatNumber, and parsed
        ' back. With Decimals1 = 2, "10.456" and "2" give 10.46 and 2, which later sum to 12.46.
        ' Non-numeric text makes CSng throw.
        MyValueString = CSng(FormatNumber(CSng(Text4.Text), Decimals1))
        MyValueString2 = CSng(FormatNumber(CSng(Text5.Text), Decimals1))

        ' Starts a new Excel instance and shows it, so the user watches the sheet being filled and
        ' keeps it open afterwards.
        i = CreateObject("Excel.application")
        i.Visible = True
        i.Workbooks.Add()
        ' Row 1 holds the report title with the period in B1. Row 3 holds the column headings, and
        ' rows 2 and 4 stay empty.
        i.Cells(1, 1).Formula = "Close Register report for period: "
        i.Cells(1, 2).Formula = Text6.Text & " - " & Text1.Text
        i.Cells(3, 1).Formula = "Invoice #"
        i.Cells(3, 2).Formula = "Amount"
        i.Cells(3, 3).Formula = "Date - Time"
        'borders----------------------
        i.Range("A3:C3").Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        '--------------------------------

        For k As Int16 = 0 To List1.Items.Count - 1
            ' Item k goes to row k + 5. With three items the rows are 5, 6 and 7, and row 8 (Count
            ' + 5) is left blank before the totals.
            i.Cells(k + 5, 1).Formula = VB6.GetItemString(List1, k)
            i.Cells(k + 5, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(k + 5, 2).Formula = VB6.GetItemString(List2, k)
            i.Cells(k + 5, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(k + 5, 3).Formula = VB6.GetItemString(List3, k)
            i.Cells(k + 5, 3).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        Next
        ' The totals block starts at Count + 6. With three items, refunds land in row 9, cash in
        ' 10, Label15 in 11, Label16 in 12 and Label8 in 13.
        i.Cells(List1.Items.Count + 6, 1).Formula = "Refunds from past sales: "
        i.Cells(List1.Items.Count + 6, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 6, 2).Formula = FormatNumber(Text8.Text, Decimals1)
        i.Cells(List1.Items.Count + 6, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 7, 1).Formula = "CASH:"
        i.Cells(List1.Items.Count + 7, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 7, 2).Formula = FormatNumber(Text9.Text, Decimals1)
        i.Cells(List1.Items.Count + 7, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 8, 1).Formula = Label15.Text
        i.Cells(List1.Items.Count + 8, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 8, 2).Formula = FormatNumber(Text10.Text, Decimals1)
        i.Cells(List1.Items.Count + 8, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 9, 1).Formula = Label16.Text
        i.Cells(List1.Items.Count + 9, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 9, 2).Formula = FormatNumber(Text11.Text, Decimals1)
        i.Cells(List1.Items.Count + 9, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 10, 1).Formula = Label8.Text
        i.Cells(List1.Items.Count + 10, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        i.Cells(List1.Items.Count + 10, 2).Formula = FormatNumber(Text3.Text, Decimals1)
        i.Cells(List1.Items.Count + 10, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        ' A visible Label12 adds its Label12/Text7 row at Count + 11. That pushes the four total
        ' rows down by one, so with three items the grand total lands in row 18 instead of 17.
        If Label12.Visible = True Then
            i.Cells(List1.Items.Count + 11, 1).Formula = Label12.Text
            i.Cells(List1.Items.Count + 11, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 11, 2).Formula = FormatNumber(Text7.Text, Decimals1)
            i.Cells(List1.Items.Count + 11, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 12, 1).Formula = "Taxed total for this register: "
            i.Cells(List1.Items.Count + 12, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 12, 2).Formula = FormatNumber(Text4.Text, Decimals1)
            i.Cells(List1.Items.Count + 12, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 13, 1).Formula = "Untaxed total for this register: "
            i.Cells(List1.Items.Count + 13, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 13, 2).Formula = FormatNumber(Text5.Text, Decimals1)
            i.Cells(List1.Items.Count + 13, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 14, 1).Formula = "Grand total without taxes for this register: "
            i.Cells(List1.Items.Count + 14, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            ' This total is not copied from a text box. It is the sum of the two rounded values
            ' computed at the start of the handler.
            i.Cells(List1.Items.Count + 14, 2).Formula = FormatNumber(MyValueString + MyValueString2, Decimals1)
            i.Cells(List1.Items.Count + 14, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 15, 1).Formula = "Grand total for this register: "
            i.Cells(List1.Items.Count + 15, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 15, 2).Formula = FormatNumber(Text2.Text, Decimals1)
            i.Cells(List1.Items.Count + 15, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        Else
            i.Cells(List1.Items.Count + 11, 1).Formula = "Taxed total for this register: "
            i.Cells(List1.Items.Count + 11, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 11, 2).Formula = FormatNumber(Text4.Text, Decimals1)
            i.Cells(List1.Items.Count + 11, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 12, 1).Formula = "Untaxed total for this register: "
            i.Cells(List1.Items.Count + 12, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 12, 2).Formula = FormatNumber(Text5.Text, Decimals1)
            i.Cells(List1.Items.Count + 12, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 13, 1).Formula = "Grand total without taxes for this register: "
            i.Cells(List1.Items.Count + 13, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            ' Same computed sum as in the other branch, one row higher.
            i.Cells(List1.Items.Count + 13, 2).Formula = FormatNumber(MyValueString + MyValueString2, Decimals1)
            i.Cells(List1.Items.Count + 13, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 14, 1).Formula = "Grand total for this register: "
            i.Cells(List1.Items.Count + 14, 1).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            i.Cells(List1.Items.Count + 14, 2).Formula = FormatNumber(Text2.Text, Decimals1)
            i.Cells(List1.Items.Count + 14, 2).Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        End If
        ' Sizes columns A to D to fit their text after every cell has been filled.
        i.Columns("A:D").EntireColumn.AutoFit()

        ' Borders the title and period cells in row 1.
        i.Range("A1:B1").Borders.Value = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        'charts---------------------
        myChart = i.Charts.Add
        i.ActiveChart.ChartType = Microsoft.Office.Interop.Excel.XlChartType.xlColumnClustered

        ' Plots only column B of the entry rows, rows 5 to Count + 4. With three items that range
        ' is "b5:b7", so the totals below are not charted.
        i.ActiveChart.SetSourceData(Source:=i.Sheets("Sheet1").Range("b5:b" & List1.Items.Count + 4), PlotBy:=Microsoft.Office.Interop.Excel.XlRowCol.xlColumns)
        i.ActiveChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).HasMajorGridlines = True
        i.ActiveChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).HasMajorGridlines = True
        i.ActiveChart.HasLegend() = True
        ' Places the legend above the plot area, and the next line labels each column with its
        ' value.
        i.ActiveChart.Legend.Position = Microsoft.Office.Interop.Excel.Constants.xlTop
        i.ActiveChart.ApplyDataLabels(Microsoft.Office.Interop.Excel.XlDataLabelsType.xlDataLabelsShowValue)
        ' Moves the chart onto Sheet1 as an embedded object. The lines below then find it by the
        ' shape name "Chart 1".
        i.ActiveChart.location(Microsoft.Office.Interop.Excel.XlChartLocation.xlLocationAsObject, "Sheet1")

        ' Anchors the chart's top-left corner at cell E3, to the right of the three data columns
        ' and level with the heading row.
        i.Sheets("Sheet1").Shapes("Chart 1").Left = i.Cells(3, 5).Left
        i.Sheets("Sheet1").Shapes("Chart 1").Top = i.Cells(3, 5).Top
        ' Drops the form's references only; the workbook and the Excel window stay open.
        myChart = Nothing
        i = Nothing
        ' Resumes Timer1, which was stopped at the top of the handler.
        Timer1.Enabled = True
    End Sub 'end of new button9
End Class
