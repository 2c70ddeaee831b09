' Looks up past sales in a SQLite database and shows them on the form, driven by which search
' option is active when Button8 is clicked. The invoice-number searches (the quick search, the
' transaction-ID option and the serial-number option) follow two steps. A header query fills the
' text boxes from the first joined row, then a line-item query fills DataGridView1 through
' BindingSource1. The last-name, phone and email searches each load a single flat joined table
' into the grid, and the email search first resolves a customer id. All branches share the rdr
' reader, tbl, BindingSource1, SQLConnectionString and TableString, so each query closes its
' reader and connection before the next one opens. After any branch that does not exit early,
' creprint can trigger Button19_Click, then the cursor and index are reset.
Partial Class Form15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks exactly one search path. Frame1 hidden means quick search; otherwise the first visible
    ''' ImgOpt marker among ImgOpt1 to ImgOpt5 decides. Each path validates Text1, queries, binds
    ''' results and formats the grid. Every path that finds nothing shows a message, restores the
    ''' cursor, zeroes index and exits on its own, because Exit Sub skips the shared cleanup at the
    ''' end.
    ''' </summary>
    Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' One reader variable is reused by every query in this handler, so it has to be closed
        ' before it is reassigned or its connection is closed.
        Dim rdr As SQLite.SQLiteDataReader
        ' Set only by the serial-number branch, where it records that at least one line item
        ' carried the typed serial; it stays False otherwise.
        Dim flag As Boolean

        ' The button is shifted down one pixel and back around the Pause call, so it looks pressed
        ' before the possibly slow queries start.
        Button8.Top = Button8.Top + 1
        Pause(0.04)
        Button8.Top = Button8.Top - 1


        ' The wait cursor stays on until either an early-exit path or the end of the handler sets
        ' it back to Default.
        Cursor = Cursors.WaitCursor


        ' Frame1 holds the option markers; when it is hidden, the text is always treated as an
        ' invoice number, whatever ImgOpt is visible.
        If Frame1.Visible = False Then 'Quick simple search

            ' Text that is empty or not numeric after trimming skips the search silently; " 42 "
            ' is accepted and searched as "42". Skipping still falls through to the creprint check
            ' and the final reset.
            If Text1.Text <> "" And IsNumeric(Trim(Text1.Text)) Then

                ' Rebuilt from dbpath before the header query, so this query does not depend on
                ' whatever connection string an earlier call left in the shared field.
                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                Dim dbConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                ' The implicit joins return one row per line item of the invoice, with the header
                ' columns repeated on each row; only the first row is read below. An invoice whose
                ' lines point at a deleted item or customer drops those rows, so it can come back
                ' empty.
                Dim dbCommand As New SQLite.SQLiteCommand("select customer.email as email, customer.home as home, customer.fname as fname, customer.lname as lname, customer.customerid as customerid, invoice.locationorsource as location,invoice.payment as Payment ,invoice.register as register, invoice.salesperson as salesperson, invoice.[Time] as time1, invoice.invoiceid as invoiceid,invoice.[Date] as Date1 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @Text1 order by [cross].lineid ", dbConnection)
                dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))
                dbConnection.Open()

                rdr = dbCommand.ExecuteReader
                ' The whole result is copied into tbl, so the reader is exhausted after Load and
                ' the data survives closing the connection.
                tbl = New DataTable(TableString)
                tbl.Load(rdr)
                BindingSource1.DataSource = tbl

                ' Read before the Count check; with zero rows Current is Nothing, but the Count
                ' test below exits before rowView is ever used.
                Dim rowView As DataRowView = CType(BindingSource1.Current, DataRowView) 'Make sure not to set the datagridview datasource to bindingsource if you want to use a datarowview.

                ' Zero rows means no invoice with that number has line items whose customer and
                ' inventory item both still exist.
                If BindingSource1.Count = 0 Then
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    rdr.Close()
                    dbConnection.Close()
                    Exit Sub
                End If

                ' Column lookups such as "date1" against the alias Date1 work because
                ' DataColumnCollection falls back to a case-insensitive name match when only one
                ' column fits.
                Text12.Text = rowView.Row("invoiceid")
                Text13.Text = rowView.Row("date1")
                Text8.Text = rowView.Row("Time1")
                Text9.Text = rowView.Row("salesperson")
                Text11.Text = rowView.Row("register")
                Text7.Text = rowView.Row("location")
                Text4.Text = rowView.Row("customerid")
                ' Shown as last name, comma, first name; for example lname Lee and fname Sam give
                ' "Lee, Sam".
                Text5.Text = rowView.Row("Lname") & ", " & rowView.Row("FName")
                Text2.Text = rowView.Row("home")
                Text3.Text = rowView.Row("Email")
                Text6.Text = rowView.Row("payment")
                ' The payment value is also kept in the form-level payment field, so other
                ' handlers can read it without touching Text6.
                payment = rowView.Row("payment")

                ' Closed here because the refund check below opens its own connection on a
                ' possibly different connection string.
                rdr.Close()
                dbConnection.Close()

                ' Every quick search checks whether the invoice was refunded.
                OpenInvoice()

                ' Uses SQLConnectionString and TableString exactly as OpenInvoice leaves them,
                ' which is why OpenInvoice must run before this connection is built.
                Dim dbConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)

                ' The table name is concatenated rather than bound because SQL parameters can only
                ' carry values, not identifiers; the invoice number itself stays parameterised.
                Dim dbCommand2 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE invoiceid = @invoiceid", dbConnection2)

                dbCommand2.Parameters.AddWithValue("@invoiceid", Trim(Text12.Text))

                dbConnection2.Open()

                rdr = dbCommand2.ExecuteReader()
                ' Each matching row overwrites the visibility settings, so the last row read
                ' decides them. If no row matches, Label12, Button17 and Button18 keep whatever
                ' state they had from the previous search.
                Do While rdr.Read

                    ' A refunded invoice shows Label12 and hides Button17 and Button18; a row that
                    ' is not refunded does the opposite.
                    If rdr("refunded") Then
                        Label12.Visible = True
                        Button17.Visible = False
                        Button18.Visible = False
                    Else
                        Label12.Visible = False
                        Button17.Visible = True
                        Button18.Visible = True
                    End If

                Loop

                rdr.Close()
                dbConnection2.Close()

                ' Reset to the dbpath-based string because OpenInvoice may have left the shared
                ' field pointing elsewhere.
                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                dbConnection = New SQLite.SQLiteConnection(SQLConnectionString)
                ' The grid columns come out in select-list order: LineID 0, ItemID 1, Description
                ' 2, Qty 3, Price 4, Warranty 5, Shipping 6, SO 7, Tax 8, Tax2 9, Serial 10. The
                ' numeric formats below rely on these positions.
                dbCommand = New SQLite.SQLiteCommand("select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @Text1 order by [cross].lineid ", dbConnection)
                dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))

                dbConnection.Open()

                rdr = dbCommand.ExecuteReader

                ' The table name only labels the DataTable; it is not used to look anything up in
                ' this handler.
                tbl = New DataTable(SqlCommandString)
                tbl.Load(rdr)
                BindingSource1.DataSource = tbl
                ' Only this line-item table is shown in the grid; the header table above fed the
                ' text boxes alone.
                DataGridView1.DataSource = BindingSource1

                If BindingSource1.Count = 0 Then
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    rdr.Close()
                    dbConnection.Close()
                    Exit Sub
                End If

                ' Indexes 4, 5, 6, 8 and 9 are Price, Warranty, Shipping, Tax and Tax2. N3 shows
                ' 1234.5 as 1,234.500 under an English culture, and N2 shows it as 1,234.50. Any
                ' other Decimals1 value leaves whatever formats the columns already had.
                If Decimals1 = 3 Then

                    DataGridView1.Columns(4).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "N3"

                ElseIf Decimals1 = 2 Then

                    DataGridView1.Columns(4).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "N2"

                End If


                rdr.Close()
                dbConnection.Close()

                ' Clears the row that binding selects by default, so nothing appears highlighted
                ' after the search.
                DataGridView1.ClearSelection()

            End If

        ElseIf ImgOpt1.Visible = True Then  'Selected transaction ID search option


            ' Same two-step load as the quick search, but with no refund check. When the header
            ' query is empty, it also works out which kind of missing data caused it.
            If Text1.Text <> "" And IsNumeric(Trim(Text1.Text)) Then

                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                Dim dbConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                Dim dbCommand As New SQLite.SQLiteCommand("select customer.email as email, customer.home as home, customer.fname as fname, customer.lname as lname, customer.customerid as customerid, invoice.locationorsource as location,invoice.payment as Payment ,invoice.register as register, invoice.salesperson as salesperson, invoice.[Time] as time1, invoice.invoiceid as invoiceid,invoice.[Date] as Date1 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @Text1 order by [cross].lineid ", dbConnection)
                dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))
                dbConnection.Open()

                rdr = dbCommand.ExecuteReader
                tbl = New DataTable(TableString)
                tbl.Load(rdr)
                BindingSource1.DataSource = tbl

                ' As in the quick search, rowView is only used after the Count check has passed.
                Dim rowView As DataRowView = CType(BindingSource1.Current, DataRowView) 'Make sure not to set the datagridview datasource to bindingsource if you want to use a datarowview.

                ' The diagnosis runs on the still-open connection in a fixed order: missing
                ' invoice first, then deleted inventory items, then a deleted customer. The first
                ' condition that matches ends the handler with its own message.
                If BindingSource1.Count = 0 Then
                    dbCommand = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM Invoice WHERE invoice.invoiceid = @Text1", dbConnection)
                    dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))

                    ' ExecuteScalar returns the single COUNT value, which is converted to Integer
                    ' here.
                    Dim rowCount1 As Integer = dbCommand.ExecuteScalar()

                    ' No invoice row at all means the number was never issued or the invoice was
                    ' removed.
                    If rowCount1 = 0 Then
                        MsgBox("There is no such invoice number on record!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                        Me.Cursor = Cursors.Default
                        index = 0
                        rdr.Close()
                        dbConnection.Close()
                        Exit Sub
                    End If

                    ' rowCount2 counts the different items sold on the invoice, whether or not
                    ' they still exist in inventory.
                    Dim dbCommand1 As New SQLite.SQLiteCommand("SELECT COUNT(DISTINCT ItemID) AS ItemIDAlias FROM [cross] WHERE invoiceid = @Text1", dbConnection)
                    dbCommand1.Parameters.AddWithValue("@Text1", Trim(Text1.Text))

                    Dim rowCount2 As Integer = dbCommand1.ExecuteScalar()

                    ' rowCount3 counts the invoice's line rows whose item still joins to
                    ' inventory. For example, an invoice selling items A and B with B since
                    ' deleted gives rowCount2 = 2 and rowCount3 = 1, so the deleted-item message
                    ' appears.
                    dbCommand = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM invoice,[cross],inventory WHERE invoice.invoiceid = @Text1 and inventory.itemid=[cross].itemid and invoice.invoiceid=[cross].invoiceid", dbConnection)
                    dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))

                    Dim rowCount3 As Integer = dbCommand.ExecuteScalar()

                    If rowCount3 < rowCount2 Then
                        MsgBox("Some item(s) from this sale, was later deleted from inventory by the user. So obtaining details on this sale, will not be possible!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                        Me.Cursor = Cursors.Default
                        index = 0
                        rdr.Close()
                        dbConnection.Close()
                        Exit Sub
                    End If

                    ' rowCount4 counts the invoice's line rows that still join to a customer row;
                    ' zero means the customer on the sale no longer exists.
                    dbCommand = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM [cross],customer,Invoice WHERE invoice.invoiceid = @Text1 and customer.customerid=[cross].customerid and invoice.invoiceid=[cross].invoiceid", dbConnection)
                    dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))

                    Dim rowCount4 As Integer = dbCommand.ExecuteScalar()

                    If rowCount4 = 0 Then
                        MsgBox("The software user decided to delete the customer's records, of the customer involved in this sale. So obtaining details on this sale, will not be possible!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                        Me.Cursor = Cursors.Default
                        index = 0
                        rdr.Close()
                        dbConnection.Close()
                        Exit Sub
                    End If

                    ' Reached only when the invoice exists and neither check above matched, so
                    ' only the generic not-found message is left.
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    rdr.Close()
                    dbConnection.Close()
                    Exit Sub

                End If

                ' Header fields are filled the same way as in the quick search, from the first
                ' joined row.
                Text12.Text = rowView.Row("invoiceid")
                Text13.Text = rowView.Row("date1")
                Text8.Text = rowView.Row("Time1")
                Text9.Text = rowView.Row("salesperson")
                Text11.Text = rowView.Row("register")
                Text7.Text = rowView.Row("location")
                Text4.Text = rowView.Row("customerid")
                Text5.Text = rowView.Row("Lname") & ", " & rowView.Row("FName")
                Text2.Text = rowView.Row("home")
                Text3.Text = rowView.Row("Email")
                Text6.Text = rowView.Row("payment")
                payment = rowView.Row("payment")

                rdr.Close()
                dbConnection.Close()

                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                dbConnection = New SQLite.SQLiteConnection(SQLConnectionString)
                ' Same line-item query and column positions as the quick search, so the
                ' index-based formats below target the same columns.
                dbCommand = New SQLite.SQLiteCommand("select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @Text1 order by [cross].lineid ", dbConnection)
                dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))
                dbConnection.Open()

                rdr = dbCommand.ExecuteReader

                tbl = New DataTable(SqlCommandString)
                tbl.Load(rdr)
                BindingSource1.DataSource = tbl
                DataGridView1.DataSource = BindingSource1

                If BindingSource1.Count = 0 Then
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    rdr.Close()
                    dbConnection.Close()
                    Exit Sub
                End If

                If Decimals1 = 3 Then

                    DataGridView1.Columns(4).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "N3"

                ElseIf Decimals1 = 2 Then

                    DataGridView1.Columns(4).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "N2"

                End If


                rdr.Close()
                dbConnection.Close()

                DataGridView1.ClearSelection()

            End If

        ElseIf ImgOpt2.Visible = True Then  'Search by last name


            ' Any non-empty text is accepted; unlike the invoice searches, no numeric check is
            ' applied.
            If Text1.Text <> "" Then
                Dim CriteriaString As String = Text1.Text

                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                Dim dbConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                ' One flat query returns header and line columns together, one row per line item,
                ' ordered by invoice and then line so each sale's lines stay together. The name
                ' must match exactly, but case is ignored: "lee" matches both "LEE" and "Lee".
                ' Partial names do not match.
                Dim dbCommand As New SQLite.SQLiteCommand(" select customer.email as email, customer.home as home, customer.fname as fname, customer.lname as lname, [cross].customerid as customerid, invoice.locationorsource as location, invoice.payment as Payment, invoice.register as register, invoice.salesperson as salesperson, invoice.[Time] as time1, [cross].invoiceid as invoiceid,invoice.[Date] as Date1, [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial FROM invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and upper(customer.lname) = @Criteriastring1 order by invoice.invoiceid, [cross].lineid ", dbConnection)
                ' Upper-casing the parameter pairs with upper() on the column, so both sides
                ' compare in the same case.
                dbCommand.Parameters.AddWithValue("@Criteriastring1", UCase(CriteriaString))

                dbConnection.Open()

                rdr = dbCommand.ExecuteReader
                tbl = New DataTable(SqlCommandString)
                tbl.Load(rdr)
                BindingSource1.DataSource = tbl
                DataGridView1.DataSource = BindingSource1

                If BindingSource1.Count = 0 Then
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    rdr.Close()
                    dbConnection.Close()
                    Exit Sub
                End If

                ' DisplayIndex only changes where these columns appear on screen; Columns(n) below
                ' still counts by position in the query's select list.
                DataGridView1.Columns("invoiceid").DisplayIndex = 0
                DataGridView1.Columns("LineID").DisplayIndex = 1
                DataGridView1.Columns("fname").DisplayIndex = 2
                DataGridView1.Columns("lname").DisplayIndex = 3

                ' The indexes count positions in this query's own select list, which differs from
                ' the line-item query above, so they must be kept in step with the column order of
                ' the SQL here. The format "t" is the short-time pattern.
                If Decimals1 = 3 Then

                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "t"

                ElseIf Decimals1 = 2 Then

                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "t"

                End If

                rdr.Close()
                dbConnection.Close()

                DataGridView1.ClearSelection()

            End If

        ElseIf ImgOpt3.Visible = True Then  'Search by home phone


            ' Phone search needs an exact match on customer.home.
            If Text1.Text <> "" Then


                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                Dim dbConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                Dim dbCommand As New SQLite.SQLiteCommand("select customer.email as email, customer.home as home, customer.fname as fname, customer.lname as lname, [cross].customerid as customerid, invoice.locationorsource as location,invoice.payment as Payment, invoice.register as register, invoice.salesperson as salesperson, invoice.[Time] as time1, [cross].invoiceid as invoiceid,invoice.[Date] as Date1, [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial FROM invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and customer.home = @Text1 order by invoice.invoiceid, [cross].lineid", dbConnection)
                ' The text is bound untrimmed, so a leading or trailing space in Text1 makes the
                ' match fail.
                dbCommand.Parameters.AddWithValue("@Text1", Text1.Text)
                dbConnection.Open()

                rdr = dbCommand.ExecuteReader
                tbl = New DataTable(SqlCommandString)
                tbl.Load(rdr)
                BindingSource1.DataSource = tbl
                DataGridView1.DataSource = BindingSource1

                If BindingSource1.Count = 0 Then
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    rdr.Close()
                    dbConnection.Close()
                    Exit Sub
                End If


                DataGridView1.Columns("invoiceid").DisplayIndex = 0
                DataGridView1.Columns("LineID").DisplayIndex = 1
                DataGridView1.Columns("fname").DisplayIndex = 2
                DataGridView1.Columns("lname").DisplayIndex = 3


                ' Same index-based formatting as the last-name search; it depends on this query's
                ' identical column order.
                If Decimals1 = 3 Then

                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N3"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "t"

                ElseIf Decimals1 = 2 Then

                    DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(8).DefaultCellStyle.Format = "N2"
                    DataGridView1.Columns(9).DefaultCellStyle.Format = "t"

                End If

                rdr.Close()
                dbConnection.Close()

                DataGridView1.ClearSelection()

            End If

        ElseIf ImgOpt4.Visible = True Then  'Search by email

            ' Runs in two stages: first it finds one customer id by a partial email match, then it
            ' loads every invoice line for that customer.
            If Text1.Text <> "" Then

                ' A value of 0 means no customer was found, and it makes the second stage be
                ' skipped.
                Dim CustID As Integer = 0

                ' The lookup below reads TableString and SQLConnectionString as OpenCustomer
                ' leaves them, so that call must come first.
                OpenCustomer()

                Dim dbConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                ' The % on both sides makes this a substring match, and SQLite LIKE ignores ASCII
                ' letter case, so "doe" matches any address containing "DOE" or "Doe". A % or _
                ' typed by the user also acts as a wildcard.
                Dim dbCommand As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE Email LIKE @Text1 ORDER BY Email", dbConnection)
                dbCommand.Parameters.AddWithValue("@Text1", "%" & Text1.Text & "%")

                ' Counting first lets an empty match be reported before any reader is opened.
                Dim dbCommand1 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE Email LIKE @Text1", dbConnection)
                dbCommand1.Parameters.AddWithValue("@Text1", "%" & Text1.Text & "%")

                dbConnection.Open()

                Dim rowCount As Integer = dbCommand1.ExecuteScalar()

                If rowCount = 0 Then
                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Me.Cursor = Cursors.Default
                    index = 0
                    ' No reader has been opened yet in this branch, so rdr can still be Nothing
                    ' here; the check avoids calling Close on it.
                    If rdr IsNot Nothing Then rdr.Close()
                    dbConnection.Close()
                    Exit Sub
                End If

                rdr = dbCommand.ExecuteReader
                ' Every match overwrites CustID, and the rows are sorted by Email, so the customer
                ' whose address sorts last wins. When several customers match, only that one
                ' customer's sales are shown.
                Do While rdr.Read
                    CustID = rdr("customerid")
                Loop

                rdr.Close()
                dbConnection.Close()

                ' If the resolved id is 0, the branch ends with no message and no grid change.
                If CustID <> 0 Then
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    dbConnection = New SQLite.SQLiteConnection(SQLConnectionString)
                    ' The customer is fixed by id on both the customer and the cross side, so only
                    ' lines from that customer's sales are returned, ordered by invoice and line.
                    dbCommand = New SQLite.SQLiteCommand("select customer.email as email, customer.home as home, customer.fname as fname, customer.lname as lname, [cross].customerid as customerid, invoice.locationorsource as location, invoice.payment as Payment, invoice.register as register, invoice.salesperson as salesperson, invoice.[Time] as time1, [cross].invoiceid as invoiceid,invoice.[Date] as Date1, [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial FROM invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and inventory.itemid=[cross].itemid and customer.customerid = @Custid and [cross].customerid = @Custid order by invoice.invoiceid, [cross].lineid ", dbConnection)
                    dbCommand.Parameters.AddWithValue("@Custid", CustID)
                    dbCommand.Parameters.AddWithValue("@Custid", CustID)
                    dbConnection.Open()

                    rdr = dbCommand.ExecuteReader
                    tbl = New DataTable(SqlCommandString)
                    tbl.Load(rdr)
                    BindingSource1.DataSource = tbl
                    DataGridView1.DataSource = BindingSource1

                    If BindingSource1.Count = 0 Then
                        MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                        Me.Cursor = Cursors.Default
                        index = 0
                        rdr.Close()
                        dbConnection.Close()
                        Exit Sub
                    End If


                    DataGridView1.Columns("invoiceid").DisplayIndex = 0
                    DataGridView1.Columns("LineID").DisplayIndex = 1
                    DataGridView1.Columns("fname").DisplayIndex = 2
                    DataGridView1.Columns("lname").DisplayIndex = 3

                    ' Same positional formatting as the other flat searches; it relies on this
                    ' select list keeping the same column order.
                    If Decimals1 = 3 Then

                        DataGridView1.Columns(5).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(6).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(8).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(9).DefaultCellStyle.Format = "t"

                    ElseIf Decimals1 = 2 Then

                        DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(8).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(9).DefaultCellStyle.Format = "t"

                    End If


                    rdr.Close()
                    dbConnection.Close()

                    DataGridView1.ClearSelection()

                End If

            End If

        ElseIf ImgOpt5.Visible = True Then  'Search by serial number

            ' Serial search finds the invoice that holds a given serial, then shows that invoice
            ' the same way as the invoice-number search.
            If Text1.Text <> "" Then

                ' The serial query reads TableString and SQLConnectionString as OpenCross leaves
                ' them.
                OpenCross()

                Dim dbConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                ' Both sides are trimmed and upper-cased, so a typed " ab12 " matches a stored
                ' "AB12".
                Dim dbCommand As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE UPPER(TRIM(Serial))=@Serial", dbConnection)
                dbCommand.Parameters.AddWithValue("@Serial", UCase(Trim(Text1.Text)))
                dbConnection.Open()

                rdr = dbCommand.ExecuteReader
                ' Text1 is overwritten with the invoice id, taken from the last matching row if
                ' several lines share the serial. The queries below then read the invoice number
                ' back from Text1, and the box keeps showing it afterwards.
                Do While rdr.Read
                    Text1.Text = Trim(rdr("InvoiceID").ToString)
                    flag = True
                Loop

                rdr.Close()
                dbConnection.Close()

                ' The flag guards against running the invoice queries when no line carried the
                ' serial; Text1 then still holds the typed serial.
                If flag = True Then

                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    dbConnection = New SQLite.SQLiteConnection(SQLConnectionString)
                    ' From here on, the steps match the quick invoice search: the header fields
                    ' are read first, then the line items are loaded into the grid, with no refund
                    ' check.
                    dbCommand = New SQLite.SQLiteCommand("select customer.email as email, customer.home as home, customer.fname as fname, customer.lname as lname, customer.customerid as customerid, invoice.locationorsource as location,invoice.payment as Payment ,invoice.register as register, invoice.salesperson as salesperson, invoice.[Time] as time1, invoice.invoiceid as invoiceid,invoice.[Date] as Date1 from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @Text1 order by [cross].lineid ", dbConnection)
                    dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))
                    dbConnection.Open()

                    rdr = dbCommand.ExecuteReader
                    tbl = New DataTable(TableString)
                    tbl.Load(rdr)
                    BindingSource1.DataSource = tbl

                    Dim rowView As DataRowView = CType(BindingSource1.Current, DataRowView) 'Make sure not to set the datagridview datasource to bindingsource if you want to use a datarowview.

                    If BindingSource1.Count = 0 Then
                        MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                        Me.Cursor = Cursors.Default
                        index = 0
                        rdr.Close()
                        dbConnection.Close()
                        Exit Sub
                    End If

                    Text12.Text = rowView.Row("invoiceid")
                    Text13.Text = rowView.Row("date1")
                    Text8.Text = rowView.Row("Time1")
                    Text9.Text = rowView.Row("salesperson")
                    Text11.Text = rowView.Row("register")
                    Text7.Text = rowView.Row("location")
                    Text4.Text = rowView.Row("customerid")
                    Text5.Text = rowView.Row("Lname") & ", " & rowView.Row("FName")
                    Text2.Text = rowView.Row("home")
                    Text3.Text = rowView.Row("Email")
                    Text6.Text = rowView.Row("payment")
                    payment = rowView.Row("payment")

                    rdr.Close()
                    dbConnection.Close()

                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    dbConnection = New SQLite.SQLiteConnection(SQLConnectionString)
                    dbCommand = New SQLite.SQLiteCommand("select [cross].lineid as LineID,[cross].itemid as ItemID,inventory.itemdescription as Description,[cross].qty as Qty,[cross].price as Price,[cross].warranty as Warranty,[cross].shipping as Shipping, [cross].specialOrder as SO,[cross].tax as Tax,[cross].tax2 as Tax2,[cross].Serial as Serial from invoice,[cross],customer,inventory where invoice.invoiceid=[cross].invoiceid and customer.customerid=[cross].customerid and inventory.itemid=[cross].itemid and invoice.invoiceid = @Text1 order by [cross].lineid ", dbConnection)
                    dbCommand.Parameters.AddWithValue("@Text1", Trim(Text1.Text))
                    dbConnection.Open()

                    rdr = dbCommand.ExecuteReader

                    tbl = New DataTable(SqlCommandString)
                    tbl.Load(rdr)
                    BindingSource1.DataSource = tbl
                    DataGridView1.DataSource = BindingSource1

                    If BindingSource1.Count = 0 Then
                        MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                        Me.Cursor = Cursors.Default
                        index = 0
                        rdr.Close()
                        dbConnection.Close()
                        Exit Sub
                    End If

                    ' The line-item column positions match the quick search, so indexes 4, 5, 6, 8
                    ' and 9 are Price, Warranty, Shipping, Tax and Tax2.
                    If Decimals1 = 3 Then

                        DataGridView1.Columns(4).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(5).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(6).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(8).DefaultCellStyle.Format = "N3"
                        DataGridView1.Columns(9).DefaultCellStyle.Format = "N3"

                    ElseIf Decimals1 = 2 Then

                        DataGridView1.Columns(4).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(5).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(6).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(8).DefaultCellStyle.Format = "N2"
                        DataGridView1.Columns(9).DefaultCellStyle.Format = "N2"

                    End If


                    rdr.Close()
                    dbConnection.Close()

                    DataGridView1.ClearSelection()

                    ' The ImgUnOpt1 click handler is invoked directly, and only after a successful
                    ' serial search has filled the header fields and the grid.
                    ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)

                Else

                    MsgBox("There either is no record of any previous transactions or there is no transaction found by this criteria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

                End If

            End If

        Else

            ' Reached when Frame1 is visible but none of the five option markers is, so no search
            ' runs.
            MsgBox("Please select one of the search criteria options!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End If

        ' Runs after every path that did not exit early. That includes paths that silently did
        ' nothing, such as non-numeric text in an invoice search or an email match with customer
        ' id 0.
        If creprint = True Then Button19_Click(Button19, New System.EventArgs)

        ' The early-exit paths repeat these two resets themselves, so every route out of the
        ' handler leaves the cursor at Default and index at 0.
        Cursor = Cursors.Default
        index = 0

    End Sub

End Class
