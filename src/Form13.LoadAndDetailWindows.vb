' Closes out a register. On load it reads the configured tax names, fills Combo3 with each
' distinct register in the Invoice table, and copies every register into ListBox1 by running
' Command8_Click, which drives Command4_Click. Button5_Click resets the totals, lists and date
' range, and Button4_Click prints the totals shown in the text boxes and the rows of the three
' parallel invoice lists. List1, List2 and List3 each hold one column of the same rows and are
' kept aligned by their click handlers and by Timer1, which is paused while a button handler runs.
' Label22, Label18 and Label1 open the shared GeneralGridWindow to list the rows of
' RefundsExplainedArray, Tax1ExplainedArray or Tax2ExplainedArray, which this file only reads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form13
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Caption fragments assigned in Form13_Load: q1 prefixes today's date on Label2, and q3 is
	''' appended to both tax name labels.
	''' </summary>
	Dim q2 As String
	Dim q1 As String
	Dim q3 As String

	'2.4.2
	Dim RefundsExplainedArray(,) As String
	''' <summary>
	''' Each array is indexed (field, row) and rows run along the second dimension. Refund rows hold
	''' invoice number and amount. Tax rows hold invoice number, line number, item price and tax
	''' percentage, in the order the detail grids show them.
	''' </summary>
	Dim Tax1ExplainedArray(,) As String
	Dim Tax2ExplainedArray(,) As String

    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents List2 As System.Windows.Forms.ListBox
    Public WithEvents List3 As System.Windows.Forms.ListBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ListBox1 As System.Windows.Forms.ListBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents MonthView2 As System.Windows.Forms.MonthCalendar
    Public WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Prints the close register report from what the form already displays. Timer1 is stopped
    ''' first and re-enabled on both exits, including the early return taken when the taxed or
    ''' untaxed total box is blank.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim ry As Single
        Dim rtx As Single
        Timer1.Enabled = False
        ' Shifting the button down one pixel for 0.04 seconds gives a pressed look before the work
        ' starts.
        Button4.Top = Button4.Top + 1
        Pause(0.04!)
        Button4.Top = Button4.Top - 1
        'close register and display report
        If Trim(Text4.Text) = "" Or Trim(Text5.Text) = "" Then
            Timer1.Enabled = True
            Exit Sub
        End If
        ' Only blankness is checked above, so these boxes must hold numeric text. Both totals are
        ' rounded to Decimals1 places before they are added, so the untaxed grand total equals the
        ' sum of the two printed figures; with 2 decimals, 10.126 and 5.004 become 10.13 and 5.00,
        ' which print as 15.13.
        ry = CSng(FormatNumber(CSng(Text4.Text), Decimals1))
        rtx = CSng(FormatNumber(CSng(Text5.Text), Decimals1))
        Dim i As Short
        ' Printer setup runs before the first Print call on SharePrinter.Printer.
        ReportsPrintSet()
        SharePrinter.Printer.Print("Close Register report for period: " & Text6.Text & " - " & Text1.Text)
        SharePrinter.Printer.Print("")
        SharePrinter.Printer.Print("/ Invoice # / Amount / Date - Time /")
        SharePrinter.Printer.Print("")
        'start report
        For i = 0 To List1.Items.Count - 1
            SharePrinter.Printer.Print(GetItemString(List1, i) & "   " & GetItemString(List2, i) & "   " & GetItemString(List3, i))
        Next i
        SharePrinter.Printer.Print("")
        SharePrinter.Printer.Print("Refunds from past sales: " & FormatNumber(Text8.Text, Decimals1))
        SharePrinter.Printer.Print("CASH: " & FormatNumber(Text9.Text, Decimals1))
        SharePrinter.Printer.Print(Label15.Text & " " & FormatNumber(Text10.Text, Decimals1))
        SharePrinter.Printer.Print(Label16.Text & " " & FormatNumber(Text11.Text, Decimals1))
        SharePrinter.Printer.Print(Label8.Text & " " & FormatNumber(Text3.Text, Decimals1))
        ' The second tax line is printed only when Label12 is visible, which Form13_Load turns off
        ' when tax2 is "none".
        If Label12.Visible Then SharePrinter.Printer.Print(Label12.Text & " " & FormatNumber(Text7.Text, Decimals1))
        SharePrinter.Printer.Print("Taxed total for this register: " & FormatNumber(Text4.Text, Decimals1))
        SharePrinter.Printer.Print("Untaxed total for this register: " & FormatNumber(Text5.Text, Decimals1))
        SharePrinter.Printer.Print("Grand total without taxes for this register: " & FormatNumber(ry + rtx, Decimals1))
        SharePrinter.Printer.Print("Grand total for this register: " & FormatNumber(Text2.Text, Decimals1))
        ' EndDoc ends the print job, so nothing printed after this point joins this report.
        SharePrinter.Printer.EndDoc()

        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Clears the form back to its starting state. Timer1 is disabled here and not re-enabled in
    ''' this handler.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Timer1.Enabled = False
        Button5.Top = Button5.Top + 1
        Pause(0.04!)
        Button5.Top = Button5.Top - 1
        Label15.Text = "CHARGES" & ":"
        Label16.Text = "CHECKS" & ":"
        List1.Items.Clear()
        List2.Items.Clear()
        List3.Items.Clear()
        ListBox1.Items.Clear()
        Combo3.Text = "Select"
        Text2.Text = ""
        Text3.Text = "" 'original tax total
        Text4.Text = ""
        Text5.Text = ""
        Text9.Text = "" 'cash
        Text10.Text = "" 'charges
        Text11.Text = "" 'checks
        If Text7.Visible = True Then Text7.Text = "" 'original tax #2 total
        Text8.Text = "" 'total refunds
        Text6.Text = Today
        Text1.Text = Today
        '1.5.1
        DateTimePicker1.Value = CDate(Today & " 12:00:00 AM")
        DateTimePicker2.Value = CDate(Today & " 11:59:59 PM")
        '

        'remove lines
        If Label7.Text = "SUM" & " :" Then
            Dim myPen3 = New System.Drawing.Pen(System.Drawing.Color.FromArgb(229, 236, 244))
            Dim formGraphics3 As System.Drawing.Graphics = Me.CreateGraphics
            formGraphics3.DrawRectangle(myPen3, New System.Drawing.Rectangle(409, 374, 84, 122))
            myPen3.Dispose()
            formGraphics3.Dispose()
            Label7.Text = "Grand Total" & " :"
            Label7.ForeColor = System.Drawing.Color.Black
            Label7.TextAlign = System.Drawing.ContentAlignment.TopLeft

        End If
    End Sub
    ''' <summary>
    ''' Show and Activate come first, so the form is on screen while the database queries below run.
    ''' </summary>
    Private Sub Form13_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Show()
        Activate()
        q1 = "Today's date: "
        q2 = "Register: "
        q3 = " collected"
        '1.5.1
        DateTimePicker1.Value = CDate(Today & " 12:00:00 AM")
        DateTimePicker2.Value = CDate(Today & " 11:59:59 PM")
        '
        Text6.Text = CStr(Today)
        Text1.Text = CStr(Today)

        MonthView1.Visible = False
        MonthView2.Visible = False
        OpenSetup()

        'years added for taxes (at startup)
        Dim mySQLConn1 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim SelectCommand1 As New SQLite.SQLiteCommand(SqlCommandString, mySQLConn1)
        Dim myReader1 As SQLite.SQLiteDataReader
        Dim myTable1 As DataTable
        Dim myDRV As DataRowView
        mySQLConn1.Open()
        myReader1 = SelectCommand1.ExecuteReader
        myTable1 = New DataTable(TableString)
        myTable1.Load(myReader1)
        BindingSource1.DataSource = myTable1
        myDRV = CType(Me.BindingSource1.Current,  _
            DataRowView)
        Label8.Text = CStr(myDRV.Row.Item("tax1"))
        Label12.Text = CStr(myDRV.Row.Item("tax2"))
        ' A tax2 value of "none" hides the second tax label, its total box and the Label1 link
        ' that opens its detail grid.
        If Trim(CStr(myDRV.Row.Item("tax2"))) = "none" Then
            Label12.Visible = False
            Text7.Visible = False
            Label1.Visible = False
        End If
        myReader1.Close()
        mySQLConn1.Close()

        'combobox load (items separated to avoid high acumulation

        SQLConnectionString = "Data Source=" & dbpath & _
            ";Password=YOUR_DB_PASSWORD"
        ' GROUP BY yields one row per register, sorted, so Combo3 holds each register once.
        SqlCommandString = "SELECT Register FROM Invoice GROUP" & " BY Register ORDER BY Register"
        Dim SQLConnection As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim SelectCommand1a As New SQLite.SQLiteCommand(SqlCommandString, SQLConnection)
        Dim Registerreader As SQLite.SQLiteDataReader

        SQLConnection.Open()
        Registerreader = SelectCommand1a.ExecuteReader

        With Combo3
            ' BeginUpdate and EndUpdate hold back repainting until every register has been added.
            .BeginUpdate()
            While Registerreader.Read
                .Items.Add(Registerreader.Item("Register"))
            End While
            .EndUpdate()
        End With
        Registerreader.Close()
        SQLConnection.Close()

        ' Copies every register into ListBox1, so by default all registers are listed.
        Command8_Click(Nothing, New System.EventArgs())

        Button3.Focus()
        Label2.Text = q1 & Today
        ' The tax names read from the database gain a suffix, so a tax1 value of "VAT" shows as
        ' "VAT collected". Label18_Click reuses this text as its grid title.
        Label8.Text = Label8.Text & q3
        Label12.Text = Label12.Text & q3
        ' At 500 ms, Timer1_Tick checks List3's scroll position twice a second whenever the timer
        ' is enabled.
        Timer1.Interval = 500
    End Sub
    ''' <summary>
    ''' List3's scroll position drives the other two lists. current_index is Static, so it survives
    ''' between ticks, and the other lists are scrolled only after List3 has actually moved.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Static current_index As Object
        Dim new_index As Integer
        new_index = List3.TopIndex
        If new_index <> current_index Then
            List2.TopIndex = new_index
            List1.TopIndex = new_index
            current_index = new_index
        End If
    End Sub
    ''' <summary>
    ''' Clicking a row in any of the three lists selects the same index in the other two, so the
    ''' invoice number, amount and date stay highlighted together.
    ''' </summary>
    Private Sub List1_Click(sender As Object, e As EventArgs) Handles List1.Click
        List2.SelectedIndex() = List1.SelectedIndex()
        List3.SelectedIndex() = List1.SelectedIndex()
    End Sub
    Private Sub List2_Click(sender As Object, e As EventArgs) Handles List2.Click
        List1.SelectedIndex() = List2.SelectedIndex()
        List3.SelectedIndex() = List2.SelectedIndex()
    End Sub
    Private Sub List3_Click(sender As Object, e As EventArgs) Handles List3.Click
        List2.SelectedIndex() = List3.SelectedIndex()
        List1.SelectedIndex() = List3.SelectedIndex()
    End Sub
    ''' <summary>
    ''' The calendar opens on click. The Leave handler hides it unless focus has moved into the
    ''' calendar itself, so the user can still pick a date.
    ''' </summary>
    Private Sub Text6_Click(sender As Object, e As EventArgs) Handles Text6.Click
        MonthView1.Visible = True
    End Sub
    Private Sub Text6_Leave(sender As Object, e As EventArgs) Handles Text6.Leave
        If MonthView1.Focused = False Then MonthView1.Visible = False
    End Sub
    Private Sub Text1_Click(sender As Object, e As EventArgs) Handles Text1.Click
        MonthView2.Visible = True
    End Sub
    Private Sub Text1_Leave(sender As Object, e As EventArgs) Handles Text1.Leave
        If MonthView2.Focused = False Then MonthView2.Visible = False
    End Sub

    ''' <summary>
    ''' Adds Combo3's text to ListBox1 unless the list already holds it (ignoring case and outer
    ''' spaces, so "reg1 " matches "REG1"), or the text is blank or the "Select" placeholder.
    ''' </summary>
    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Dim addthis As Boolean '1.3.1 added addthis variable to avoid triple addition to listbox
        Dim i As Short
        Dim nextcombotext As String
        nextcombotext = "Select"
        For i = 0 To ListBox1.Items.Count - 1
            If Trim(UCase(GetItemString(ListBox1, i))) = Trim(UCase(Combo3.Text)) Then addthis = True
        Next
        With ListBox1
            .BeginUpdate()
            If addthis = False And Trim(Combo3.Text) <> "Select" And Trim(Combo3.Text) <> "" Then
                .Items.Add(Trim(Combo3.Text))
            End If
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Feeds each Combo3 item through Command4_Click by putting it into Combo3.Text, so the same
    ''' duplicate and placeholder rules apply. The placeholder text is restored afterwards.
    ''' </summary>
    Private Sub Command8_Click(sender As Object, e As EventArgs) Handles Command8.Click
        Dim i As Short
        For i = 0 To Combo3.Items.Count - 1
            Combo3.Text = GetItemString(Combo3, i)
            Command4_Click(Command4, New System.EventArgs())
        Next i
        Combo3.Text = "Select"
    End Sub
    ''' <summary>
    ''' With nothing selected, ListBox1.Text is blank and the whole list is cleared. Otherwise only
    ''' the selected register is removed.
    ''' </summary>
    Private Sub Command11_Click(sender As Object, e As EventArgs) Handles Command11.Click
        If Trim(ListBox1.Text) = "" Then
            ListBox1.Items.Clear()
        Else
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Only the date part of the selection is written to the box, and the calendar closes after a
    ''' pick.
    ''' </summary>
    Private Sub MonthView2_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthView2.DateSelected
        Text1.Text = CStr(MonthView2.SelectionStart.Date)
        MonthView2.Visible = False
    End Sub
    Private Sub MonthView1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthView1.DateSelected
        Text6.Text = CStr(MonthView1.SelectionStart.Date)
        MonthView1.Visible = False
    End Sub
    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click
        ' Any error here, including an array not yet filled, hides the window and shows the error
        ' message.
        On Error GoTo ErrorHandler
        ' GeneralGridWindow is shared by all three detail views, so its column count, headers and
        ' rows are reset on every call to keep no leftovers from the previous view.
        With GeneralGridWindow
            .Show()
            .Activate()
            .Label3.Text = "Refunds out of report's range"
            .DataGridView1.ColumnCount = 2
            .DataGridView1.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("tahoma", 8.0!)
            .DataGridView1.Font = New System.Drawing.Font("tahoma", 8.0!)
            .DataGridView1.Columns(0).HeaderText = "Invoice Number"
            .DataGridView1.Columns(1).HeaderText = "Amount"
            Dim j As Integer
            Dim totalwidth As Double
            .DataGridView1.Rows.Clear()
            ' UBound of dimension 2 is the last row index, so every stored row gets one grid row.
            ' Field 0 is the invoice number and field 1 is the amount.
            For j = 0 To UBound(RefundsExplainedArray, 2)
                .DataGridView1.Rows.Add()
                .DataGridView1.Rows(j).Cells(0).Value = RefundsExplainedArray(0, j)
                .DataGridView1.Rows(j).Cells(1).Value = RefundsExplainedArray(1, j)
            Next j
            .DataGridView1.Columns(0).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.RowHeadersVisible = False
            .DataGridView1.AutoResizeColumns()
            .DataGridView1.ClearSelection()
            totalwidth = .DataGridView1.Columns(0).Width + .DataGridView1.Columns(1).Width
            ' When the loop ends, j equals the row count. Fifteen or more rows give j above 14,
            ' and the grid gets 21 extra pixels instead of 3, leaving room for a vertical
            ' scrollbar.
            If j > 14 Then
                .DataGridView1.Width = totalwidth + 21
            Else
                .DataGridView1.Width = totalwidth + 3
            End If
            .Label3.Width = .DataGridView1.Width
            ' The window is 25 pixels wider than the grid. Button21 is anchored 81 pixels from the
            ' window's right edge at a fixed height of 369, then the window is centred.
            .Width = .DataGridView1.Width + 25
            .Button21.Location = New Point(.Width - 81, 369)
            CenterForm(CType(GeneralGridWindow, Form))
        End With
        Exit Sub
ErrorHandler:
        GeneralGridWindow.Hide()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as the refunds view, but with four columns from Tax1ExplainedArray and the first
    ''' tax's label text as the title. Any error hides the grid window and shows the error message.
    ''' </summary>
    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        On Error GoTo ErrorHandler
        With GeneralGridWindow
            .Show()
            .Activate()
            .Label3.Text = Label8.Text
            .DataGridView1.ColumnCount = 4
            .DataGridView1.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("tahoma", 8.0!)
            .DataGridView1.Font = New System.Drawing.Font("tahoma", 8.0!)
            .DataGridView1.Columns(0).HeaderText = "Invoice Number"
            .DataGridView1.Columns(1).HeaderText = "Line#"
            .DataGridView1.Columns(2).HeaderText = "Item Price"
            .DataGridView1.Columns(3).HeaderText = "Tax Percentage (%)"
            Dim j As Integer
            Dim totalwidth As Double
            .DataGridView1.Rows.Clear()
            For j = 0 To UBound(Tax1ExplainedArray, 2)
                .DataGridView1.Rows.Add()
                .DataGridView1.Rows(j).Cells(0).Value = Tax1ExplainedArray(0, j)
                .DataGridView1.Rows(j).Cells(1).Value = Tax1ExplainedArray(1, j)
                .DataGridView1.Rows(j).Cells(2).Value = Tax1ExplainedArray(2, j)
                ' The percent sign is added only for display; the array holds the bare number.
                .DataGridView1.Rows(j).Cells(3).Value = Tax1ExplainedArray(3, j) & " %"
            Next j
            .DataGridView1.Columns(0).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(3).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(3).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.RowHeadersVisible = False
            .DataGridView1.AutoResizeColumns()
            .DataGridView1.ClearSelection()
            totalwidth = .DataGridView1.Columns(0).Width + .DataGridView1.Columns(1).Width + .DataGridView1.Columns(2).Width + .DataGridView1.Columns(3).Width
            If j > 14 Then
                .DataGridView1.Width = totalwidth + 21
            Else
                .DataGridView1.Width = totalwidth + 3
            End If
            .Label3.Width = .DataGridView1.Width
            .Width = .DataGridView1.Width + 25
            .Button21.Location = New Point(.Width - 81, 369)
            CenterForm(CType(GeneralGridWindow, Form))
        End With
        Exit Sub
ErrorHandler:
        GeneralGridWindow.Hide()
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Mirror of Label18_Click for the second tax, using Tax2ExplainedArray and Label12's text.
    ''' Form13_Load hides Label1 when tax2 is "none", so this view is reachable only when a second
    ''' tax is configured.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        On Error GoTo ErrorHandler
        With GeneralGridWindow
            .Show()
            .Activate()
            .Label3.Text = Label12.Text
            .DataGridView1.ColumnCount = 4
            .DataGridView1.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("tahoma", 8.0!)
            .DataGridView1.Font = New System.Drawing.Font("tahoma", 8.0!)
            .DataGridView1.Columns(0).HeaderText = "Invoice Number"
            .DataGridView1.Columns(1).HeaderText = "Line#"
            .DataGridView1.Columns(2).HeaderText = "Item Price"
            .DataGridView1.Columns(3).HeaderText = "Tax Percentage (%)"
            Dim j As Integer
            Dim totalwidth As Double
            .DataGridView1.Rows.Clear()
            For j = 0 To UBound(Tax2ExplainedArray, 2)
                .DataGridView1.Rows.Add()
                .DataGridView1.Rows(j).Cells(0).Value = Tax2ExplainedArray(0, j)
                .DataGridView1.Rows(j).Cells(1).Value = Tax2ExplainedArray(1, j)
                .DataGridView1.Rows(j).Cells(2).Value = Tax2ExplainedArray(2, j)
                .DataGridView1.Rows(j).Cells(3).Value = Tax2ExplainedArray(3, j) & " %"
            Next j
            .DataGridView1.Columns(0).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(3).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(0).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(2).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.Columns(3).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .DataGridView1.RowHeadersVisible = False
            .DataGridView1.AutoResizeColumns()
            .DataGridView1.ClearSelection()
            totalwidth = .DataGridView1.Columns(0).Width + .DataGridView1.Columns(1).Width + .DataGridView1.Columns(2).Width + .DataGridView1.Columns(3).Width
            ' The same scrollbar allowance as the other views: more than 14 rows adds 21 pixels
            ' instead of 3.
            If j > 14 Then
                .DataGridView1.Width = totalwidth + 21
            Else
                .DataGridView1.Width = totalwidth + 3
            End If
            .Label3.Width = .DataGridView1.Width
            .Width = .DataGridView1.Width + 25
            .Button21.Location = New Point(.Width - 81, 369)
            CenterForm(CType(GeneralGridWindow, Form))
        End With
        Exit Sub
ErrorHandler:
        GeneralGridWindow.Hide()
        MsgBox(Err.Description)
    End Sub
End Class
