' Copies tables from an Access database, read through an ODBC driver with ADODB, into a SQLite
' file next to the executable, with one method for each table. Each method loads the whole source
' table into a DataTable through OleDbDataAdapter.Fill, then inserts every row into the matching
' SQLite table with parameterized commands inside a transaction. After committing, it deletes the
' rows from the Access table. The methods form chains: when one finishes, it calls the method for
' the next table, so invoice leads to inventory and then supplier, markup leads to customer and
' then cross, and appointments leads to employee. An exception in any step skips the message box
' and the call to the next table, so the chain stops at the table that failed.
Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the Customer table, is reached from markup and hands off to cross. The insert names
    ''' nineteen columns, so the source recordset must have a field with each of those names, or
    ''' row.Item throws for that row.
    ''' </summary>
    Private Sub customer()
        Dim strconn As String
        Dim adoconnect As New ADODB.Connection
        Dim adocmd As New ADODB.Command
        Dim rs As New ADODB.Recordset
        ' The SQLite file is found through the folder of the running executable, not the current
        ' directory, so the copy goes to the same file wherever the program is launched from.
        Dim connection As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM Customer", connection)
        Dim reader As SQLite.SQLiteDataReader = Nothing
        Dim tx As SQLite.SQLiteTransaction = Nothing
        Dim DataTable As DataTable
        ' The SQLite connection is opened before the Try, so if opening fails the Finally block
        ' does not run and the exception goes straight to the caller.
        connection.Open()
        Try
        reader = cmd.ExecuteReader
        tx = connection.BeginTransaction()
        ' Dbq names the Access file relative to DefaultDir, so the source is always read from the
        ' C:\POS folder.
        strconn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"
        adoconnect.Open(strconn)
        ' Execute returns a recordset over every row of the Access table, and the whole table is
        ' buffered in memory before any insert runs.
        rs = adoconnect.Execute("SELECT * FROM Customer")
        DataTable = New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Using da
            ' Fill, given an ADO Recordset, copies each record into a new DataRow and creates
            ' DataTable columns named after the recordset fields; row.Item looks up those names
            ' below.
            da.Fill(DataTable, rs)
        End Using
        For Each row As DataRow In DataTable.Rows
            ' A new command is built for each row and disposed at the end of that iteration; the
            ' brackets around work quote that column name in the SQL text.
            Using cmd2 As New SQLite.SQLiteCommand("INSERT INTO Customer (customerid,FName,Lname,mi, Address, city, " & _
                                                        "State, Zip, Country, home, Cell, [work], Email, birthdate, " & _
                                                        "Picture, Comments, comment2, comment3, specialssent) " & _
                                                        "VALUES (@customerid, @FName, @Lname, @mi, @Address, @city, " & _
                                                                 "@State, @Zip, @Country, @home, @Cell, @work, @Email, @birthdate, " & _
                                                                 "@Picture, @Comments, @comment2, @comment3, @specialssent)", connection)
                ' AddWithValue takes each parameter's type from the runtime type of the value; a
                ' null Access field arrives as DBNull and is written as NULL.
                cmd2.Parameters.AddWithValue("@customerid", row.Item("customerid"))
                cmd2.Parameters.AddWithValue("@FName", row.Item("FName"))
                cmd2.Parameters.AddWithValue("@Lname", row.Item("Lname"))
                cmd2.Parameters.AddWithValue("@mi", row.Item("mi"))
                cmd2.Parameters.AddWithValue("@Address", row.Item("Address"))
                cmd2.Parameters.AddWithValue("@city", row.Item("city"))
                cmd2.Parameters.AddWithValue("@State", row.Item("State"))
                cmd2.Parameters.AddWithValue("@Zip", row.Item("Zip"))
                cmd2.Parameters.AddWithValue("@Country", row.Item("Country"))
                cmd2.Parameters.AddWithValue("@home", row.Item("home"))
                cmd2.Parameters.AddWithValue("@Cell", row.Item("Cell"))
                cmd2.Parameters.AddWithValue("@work", row.Item("work"))
                cmd2.Parameters.AddWithValue("@Email", row.Item("Email"))
                cmd2.Parameters.AddWithValue("@birthdate", row.Item("birthdate"))
                cmd2.Parameters.AddWithValue("@Picture", row.Item("Picture"))
                cmd2.Parameters.AddWithValue("@Comments", row.Item("Comments"))
                cmd2.Parameters.AddWithValue("@comment2", row.Item("comment2"))
                cmd2.Parameters.AddWithValue("@comment3", row.Item("comment3"))
                cmd2.Parameters.AddWithValue("@specialssent", row.Item("specialssent"))
                ' Each call inserts one row. A constraint failure, such as a duplicate key if the
                ' SQLite table declares one, throws and ends the copy of this table.
                cmd2.ExecuteNonQuery()
            End Using
            k += 1
        Next
        ' The label is set before Commit, so this text is shown even if Commit then fails.
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit comes before the Access DELETE, so if the DELETE throws, the rows are kept in
        ' both databases rather than lost from both.
        tx.Commit()
        ' The old table is emptied only after every insert has succeeded. If an insert throws,
        ' this line is never reached and the old table keeps all its rows. Rows already written to
        ' the new file are rolled back with the transaction.
        rs = adoconnect.Execute("DELETE FROM Customer")
        Finally
        ' Checking State avoids calling Close on a connection that never opened, which happens
        ' when Open itself threw.
        If adoconnect.State <> ADODB.ObjectStateEnum.adStateClosed Then adoconnect.Close()
        rs = Nothing
        adocmd = Nothing
        adoconnect = Nothing
        ' The reader from the SQLite SELECT is closed before the transaction is disposed and the
        ' connection closed.
        If reader IsNot Nothing Then reader.Close()
        If tx IsNot Nothing Then tx.Dispose()
        connection.Close()
        End Try
        ' Reached only when no exception escaped the Try block, so the message and the next table
        ' come only after this table was copied and emptied.
        MsgBox("Table 6 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' cross runs inside this call on the same thread, so each later table in the chain nests
        ' one level deeper on the call stack.
        cross()
    End Sub
    ''' <summary>
    ''' Copies the Inventory table, is called by invoice and hands off to supplier. The insert names
    ''' twenty-two columns, and each is read from the DataRow by the same name.
    ''' </summary>
    Private Sub inventory()
        Dim strconn As String
        Dim adoconnect As New ADODB.Connection
        Dim adocmd As New ADODB.Command
        Dim rs As New ADODB.Recordset
        Dim connection As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM Inventory", connection)
        Dim reader As SQLite.SQLiteDataReader = Nothing
        Dim tx As SQLite.SQLiteTransaction = Nothing
        Dim DataTable As DataTable
        connection.Open()
        Try
        reader = cmd.ExecuteReader
        ' Every insert below runs on this connection while the transaction is open, so the rows
        ' are written to the file only at Commit.
        tx = connection.BeginTransaction()
        strconn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"
        adoconnect.Open(strconn)
        rs = adoconnect.Execute("SELECT * FROM Inventory")
        DataTable = New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Using da
            da.Fill(DataTable, rs)
        End Using
        For Each row As DataRow In DataTable.Rows
            ' The SQL names the target table inventory in lower case while the SELECT uses
            ' Inventory. SQLite matches table names without regard to case, so both refer to one
            ' table.
            Using cmd2 As New SQLite.SQLiteCommand("INSERT INTO inventory (itemid,supplyprice,datesupplied,Class,estimatedshipping,itempicture,genlocshippinginf,exactloc,onorder,weighed,invoicepath,supplierid,markup,Itemdescription,Dtq,Stock,Lsa,Lsan,Comm,Memberpackage,Basedon,expires) " & _
                                           "VALUES (@itemid, @supplyprice, @datesupplied, @Class, @estimatedshipping, @itempicture, @genlocshippinginf, @exactloc, @onorder, @weighed, @invoicepath, @supplierid, @markup,@Itemdescription, @Dtq, @Stock, @Lsa, @Lsan, @Comm, @Memberpackage, @Basedon, @expires)", connection)
                cmd2.Parameters.AddWithValue("@itemid", row.Item("itemid"))
                cmd2.Parameters.AddWithValue("@supplyprice", row.Item("supplyprice"))
                cmd2.Parameters.AddWithValue("@datesupplied", row.Item("datesupplied"))
                cmd2.Parameters.AddWithValue("@Class", row.Item("Class"))
                cmd2.Parameters.AddWithValue("@estimatedshipping", row.Item("estimatedshipping"))
                cmd2.Parameters.AddWithValue("@itempicture", row.Item("itempicture"))
                cmd2.Parameters.AddWithValue("@genlocshippinginf", row.Item("genlocshippinginf"))
                cmd2.Parameters.AddWithValue("@exactloc", row.Item("exactloc"))
                cmd2.Parameters.AddWithValue("@onorder", row.Item("onorder"))
                cmd2.Parameters.AddWithValue("@weighed", row.Item("weighed"))
                cmd2.Parameters.AddWithValue("@invoicepath", row.Item("invoicepath"))
                cmd2.Parameters.AddWithValue("@supplierid", row.Item("supplierid"))
                cmd2.Parameters.AddWithValue("@markup", row.Item("markup"))
                cmd2.Parameters.AddWithValue("@Itemdescription", row.Item("Itemdescription"))
                cmd2.Parameters.AddWithValue("@Dtq", row.Item("Dtq"))
                cmd2.Parameters.AddWithValue("@Stock", row.Item("Stock"))
                cmd2.Parameters.AddWithValue("@Lsa", row.Item("Lsa"))
                cmd2.Parameters.AddWithValue("@Lsan", row.Item("Lsan"))
                cmd2.Parameters.AddWithValue("@Comm", row.Item("Comm"))
                cmd2.Parameters.AddWithValue("@Memberpackage", row.Item("Memberpackage"))
                cmd2.Parameters.AddWithValue("@Basedon", row.Item("Basedon"))
                cmd2.Parameters.AddWithValue("@expires", row.Item("expires"))
                ' If any insert throws, no later row is tried, and the earlier inserts go away
                ' with the uncommitted transaction.
                cmd2.ExecuteNonQuery()
            End Using
            k += 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        ' Runs against Access through the still-open ADO connection. With an empty source table,
        ' the loop is skipped, an empty transaction commits, and this DELETE removes nothing.
        rs = adoconnect.Execute("DELETE FROM Inventory")
        Finally
        If adoconnect.State <> ADODB.ObjectStateEnum.adStateClosed Then adoconnect.Close()
        rs = Nothing
        adocmd = Nothing
        adoconnect = Nothing
        If reader IsNot Nothing Then reader.Close()
        ' Disposing a transaction that was not committed rolls it back, so a failure anywhere in
        ' the loop leaves the SQLite table as it was before.
        If tx IsNot Nothing Then tx.Dispose()
        connection.Close()
        End Try
        MsgBox("Table 3 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' MsgBox blocks until the user closes it, so supplier starts only after the message is
        ' dismissed.
        supplier()
    End Sub
    ''' <summary>
    ''' Copies the Appointments table and hands off to employee. Eight columns are listed, so any
    ''' other column in the SQLite table takes its default value.
    ''' </summary>
    Private Sub appointments()
        Dim strconn As String
        Dim adoconnect As New ADODB.Connection
        Dim adocmd As New ADODB.Command
        Dim rs As New ADODB.Recordset
        Dim connection As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM Appointments", connection)
        Dim reader As SQLite.SQLiteDataReader = Nothing
        Dim tx As SQLite.SQLiteTransaction = Nothing
        Dim DataTable As DataTable
        connection.Open()
        Try
        reader = cmd.ExecuteReader
        tx = connection.BeginTransaction()
        strconn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"
        adoconnect.Open(strconn)
        rs = adoconnect.Execute("SELECT * FROM Appointments")
        DataTable = New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Using da
            da.Fill(DataTable, rs)
        End Using
        For Each row As DataRow In DataTable.Rows
            ' Date is bracketed to quote it as an identifier in the column list; the parameter
            ' name @Date needs no quoting.
            Using cmd2 As New SQLite.SQLiteCommand("INSERT INTO Appointments (FromTime,FromTime1,ToTime,[Date],Name,phone,Comments,employee) " & _
                                                   "VALUES (@FromTime, @FromTime1, @ToTime, @Date, @Name, @phone, @Comments, @employee)", connection)
                cmd2.Parameters.AddWithValue("@FromTime", row.Item("FromTime"))
                cmd2.Parameters.AddWithValue("@FromTime1", row.Item("FromTime1"))
                cmd2.Parameters.AddWithValue("@ToTime", row.Item("ToTime"))
                ' The DataRow column is looked up as Date without brackets, because brackets
                ' belong only to the SQL text.
                cmd2.Parameters.AddWithValue("@Date", row.Item("Date"))
                cmd2.Parameters.AddWithValue("@Name", row.Item("Name"))
                cmd2.Parameters.AddWithValue("@phone", row.Item("phone"))
                cmd2.Parameters.AddWithValue("@Comments", row.Item("Comments"))
                cmd2.Parameters.AddWithValue("@employee", row.Item("employee"))
                cmd2.ExecuteNonQuery()
            End Using
            k += 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        ' The DELETE has no filter, so every row of the Access table is removed, including any row
        ' added there after the SELECT ran.
        rs = adoconnect.Execute("DELETE FROM Appointments")
        Finally
        If adoconnect.State <> ADODB.ObjectStateEnum.adStateClosed Then adoconnect.Close()
        rs = Nothing
        adocmd = Nothing
        adoconnect = Nothing
        If reader IsNot Nothing Then reader.Close()
        If tx IsNot Nothing Then tx.Dispose()
        connection.Close()
        End Try
        MsgBox("Table 8 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' employee opens its own connections. The ones used here are already closed by the Finally
        ' block when it is called.
        employee()
    End Sub
    ''' <summary>
    ''' Copies the invoice table, numbered 2 in its message, then calls inventory, so a run without
    ''' errors continues on to supplier.
    ''' </summary>
    Private Sub invoice()
        Dim strconn As String
        Dim adoconnect As New ADODB.Connection
        Dim adocmd As New ADODB.Command
        Dim rs As New ADODB.Recordset
        Dim connection As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM invoice", connection)
        Dim reader As SQLite.SQLiteDataReader = Nothing
        Dim tx As SQLite.SQLiteTransaction = Nothing
        Dim DataTable As DataTable
        connection.Open()
        Try
        reader = cmd.ExecuteReader
        tx = connection.BeginTransaction()
        strconn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"
        adoconnect.Open(strconn)
        rs = adoconnect.Execute("SELECT * FROM invoice")
        DataTable = New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Using da
            da.Fill(DataTable, rs)
        End Using
        For Each row As DataRow In DataTable.Rows
            ' Date and Time are bracketed in the column list, and their values come from DataRow
            ' columns named Date and Time.
            Using cmd2 As New SQLite.SQLiteCommand("INSERT INTO invoice (invoiceid,[Date],[Time],salesperson,register,locationorsource,payment,MultiPayAmnts,Refunded) " & _
                                                    "VALUES (@invoiceid, @Date, @Time, @salesperson, @register, @locationorsource, @payment, @MultiPayAmnts, @Refunded)", connection)
                cmd2.Parameters.AddWithValue("@invoiceid", row.Item("invoiceid"))
                cmd2.Parameters.AddWithValue("@Date", row.Item("Date"))
                cmd2.Parameters.AddWithValue("@Time", row.Item("Time"))
                cmd2.Parameters.AddWithValue("@salesperson", row.Item("salesperson"))
                cmd2.Parameters.AddWithValue("@register", row.Item("register"))
                cmd2.Parameters.AddWithValue("@locationorsource", row.Item("locationorsource"))
                cmd2.Parameters.AddWithValue("@payment", row.Item("payment"))
                cmd2.Parameters.AddWithValue("@MultiPayAmnts", row.Item("MultiPayAmnts"))
                cmd2.Parameters.AddWithValue("@Refunded", row.Item("Refunded"))
                ' A failure on any row leaves the whole table uncommitted in SQLite and untouched
                ' in Access, because the DELETE comes later.
                cmd2.ExecuteNonQuery()
            End Using
            k += 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        ' Runs only after Commit succeeded, so the Access rows are removed only once their copies
        ' are stored in SQLite.
        rs = adoconnect.Execute("DELETE FROM invoice")
        Finally
        If adoconnect.State <> ADODB.ObjectStateEnum.adStateClosed Then adoconnect.Close()
        rs = Nothing
        adocmd = Nothing
        adoconnect = Nothing
        If reader IsNot Nothing Then reader.Close()
        If tx IsNot Nothing Then tx.Dispose()
        connection.Close()
        End Try
        MsgBox("Table 2 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' inventory opens its own SQLite and ADO connections. The ones here are already closed
        ' when it is called.
        inventory()
    End Sub
    ''' <summary>
    ''' Copies the Markup table, four columns per row, then calls customer, so the chain continues
    ''' through customer to cross.
    ''' </summary>
    Private Sub markup()
        Dim strconn As String
        Dim adoconnect As New ADODB.Connection
        Dim adocmd As New ADODB.Command
        Dim rs As New ADODB.Recordset
        Dim connection As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM Markup", connection)
        Dim reader As SQLite.SQLiteDataReader = Nothing
        Dim tx As SQLite.SQLiteTransaction = Nothing
        Dim DataTable As DataTable
        connection.Open()
        Try
        reader = cmd.ExecuteReader
        tx = connection.BeginTransaction()
        strconn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"
        adoconnect.Open(strconn)
        rs = adoconnect.Execute("SELECT * FROM Markup")
        DataTable = New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Using da
            da.Fill(DataTable, rs)
        End Using
        For Each row As DataRow In DataTable.Rows
            Using cmd2 As New SQLite.SQLiteCommand("INSERT INTO Markup (Class,tax,tax2,Warranty) " & _
                                                   "VALUES (@Class, @tax, @tax2, @Warranty)", connection)
                cmd2.Parameters.AddWithValue("@Class", row.Item("Class"))
                cmd2.Parameters.AddWithValue("@tax", row.Item("tax"))
                cmd2.Parameters.AddWithValue("@tax2", row.Item("tax2"))
                cmd2.Parameters.AddWithValue("@Warranty", row.Item("Warranty"))
                ' If the Access table is empty, no command is built and nothing is inserted, yet
                ' the commit, the DELETE and the message still run.
                cmd2.ExecuteNonQuery()
            End Using
            k += 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        ' Emptying the Access table after the copy means a second run of this method finds no rows
        ' to copy.
        rs = adoconnect.Execute("DELETE FROM Markup")
        Finally
        If adoconnect.State <> ADODB.ObjectStateEnum.adStateClosed Then adoconnect.Close()
        rs = Nothing
        adocmd = Nothing
        adoconnect = Nothing
        If reader IsNot Nothing Then reader.Close()
        If tx IsNot Nothing Then tx.Dispose()
        connection.Close()
        End Try
        MsgBox("Table 5 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' customer is reached only when this table finished without an exception.
        customer()
    End Sub

End Class
