Imports System.Data.OleDb
Imports ADODB
Imports DAO

Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Management

Partial Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every inventory row into SQLite, empties the Access table, then calls supplierACCDB.
    ''' Each method here ends by calling the next, so the tables run as one chain. An exception in
    ''' any step stops every table after it.
    ''' </summary>
    Private Sub inventoryACCDB()


        ' Both database files are resolved against Application.StartupPath, so the folder the
        ' program runs from decides which files are read and written.
        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' myReader is assigned only inside the Try. The Finally checks it for Nothing before
        ' closing it, which covers the case where ExecuteReader throws before a reader exists.
        Dim myReader As OleDbDataReader
        ' SELECT * returns every column the Access table holds. Only the 22 columns named in the
        ' insert are read, so any other source columns are ignored and never reach SQLite.
        Dim myCommand As New OleDbCommand("SELECT * FROM inventory", myConnection)
        ' This is built before the copy but executed only after the loop ends. The source table
        ' therefore loses its rows only after every insert succeeded. If an insert throws, the
        ' Access table keeps all its rows.
        Dim delCommand As New OleDbCommand("DELETE FROM inventory", myConnection)
        ' Starting at Nothing lets the Finally tell whether the SQLite connection was ever
        ' created. If ExecuteReader throws first, only the Access connection gets closed.
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        ' The Access connection is opened before the Try. If Open throws, the Finally is skipped,
        ' and nothing needs closing because no reader or SQLite connection exists yet.
        myConnection.Open()
        Try
        myReader = myCommand.ExecuteReader

        ' The SQLite connection is opened after the reader, so the Access reader stays open on its
        ' own connection while rows are written to a second, independent file.
        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()
        ' The inserts run in one transaction, so a failure partway leaves none of them in SQLite
        ' while the source still holds them all.
        Dim tx As SQLite.SQLiteTransaction = sqliteConnection.BeginTransaction()
        ' Read moves one row per pass and returns False after the last. An empty inventory table
        ' therefore inserts nothing, commits an empty transaction, and still runs the delete and
        ' the next table.
        While myReader.Read()

            ' The 22 names in the column list, the placeholders and the reader lookups must stay
            ' matched. Reading a column name the source lacks raises IndexOutOfRangeException. A
            ' null source value is passed on as DBNull.
            Using cmd2 As New SQLite.SQLiteCommand("INSERT INTO inventory (itemid,supplyprice,datesupplied,Class,estimatedshipping,itempicture,genlocshippinginf,exactloc,onorder,weighed,invoicepath,supplierid,markup,Itemdescription,Dtq,Stock,Lsa,Lsan,Comm,Memberpackage,Basedon,expires) VALUES (@itemid, @supplyprice, @datesupplied, @Class, @estimatedshipping, @itempicture, @genlocshippinginf, @exactloc, @onorder, @weighed, @invoicepath, @supplierid, @markup,@Itemdescription, @Dtq, @Stock, @Lsa, @Lsan, @Comm, @Memberpackage, @Basedon, @expires)", sqliteConnection)
                ' The insert command is not given tx. A SQLite transaction belongs to the whole
                ' connection, though, so every insert on sqliteConnection still falls inside it
                ' until Commit.
                cmd2.Parameters.AddWithValue("@itemid", myReader("itemid"))
                cmd2.Parameters.AddWithValue("@supplyprice", myReader("supplyprice"))
                cmd2.Parameters.AddWithValue("@datesupplied", myReader("datesupplied"))
                cmd2.Parameters.AddWithValue("@Class", myReader("Class"))
                cmd2.Parameters.AddWithValue("@estimatedshipping", myReader("estimatedshipping"))
                cmd2.Parameters.AddWithValue("@itempicture", myReader("itempicture"))
                cmd2.Parameters.AddWithValue("@genlocshippinginf", myReader("genlocshippinginf"))
                cmd2.Parameters.AddWithValue("@exactloc", myReader("exactloc"))
                cmd2.Parameters.AddWithValue("@onorder", myReader("onorder"))
                cmd2.Parameters.AddWithValue("@weighed", myReader("weighed"))
                cmd2.Parameters.AddWithValue("@invoicepath", myReader("invoicepath"))
                cmd2.Parameters.AddWithValue("@supplierid", myReader("supplierid"))
                cmd2.Parameters.AddWithValue("@markup", myReader("markup"))
                cmd2.Parameters.AddWithValue("@Itemdescription", myReader("Itemdescription"))
                cmd2.Parameters.AddWithValue("@Dtq", myReader("Dtq"))
                cmd2.Parameters.AddWithValue("@Stock", myReader("Stock"))
                cmd2.Parameters.AddWithValue("@Lsa", myReader("Lsa"))
                cmd2.Parameters.AddWithValue("@Lsan", myReader("Lsan"))
                cmd2.Parameters.AddWithValue("@Comm", myReader("Comm"))
                cmd2.Parameters.AddWithValue("@Memberpackage", myReader("Memberpackage"))
                cmd2.Parameters.AddWithValue("@Basedon", myReader("Basedon"))
                cmd2.Parameters.AddWithValue("@expires", myReader("expires"))
                ' A new command with 22 parameters is built for every row. ExecuteNonQuery stores
                ' the row at once, and any constraint error throws out of the loop straight to the
                ' Finally, skipping Commit and the delete.
                cmd2.ExecuteNonQuery()
            End Using
            ' k is a class field that none of these methods resets, so it keeps growing across
            ' tables. For example, 120 inventory rows followed by 15 supplier rows leave k at 135
            ' more than it held when inventoryACCDB started.
            k = k + 1

        End While

        ' The label is only repainted once window messages are processed. The modal MsgBox below
        ' does that, so the count appears when the box opens.
        Me.Label11.Text = "Status: " & k & " records copied..."
        ' Commit makes the copied rows permanent before anything is removed from Access. If Commit
        ' itself throws, the delete below never runs.
        tx.Commit()

        ' An OleDbConnection cannot run another command while a data reader is open on it. The
        ' reader must therefore be closed here, before delCommand uses the same connection.
        myReader.Close()
        ' The delete runs only after Commit. If it fails, SQLite already holds the rows and Access
        ' still holds them too, so running the copy again would append them a second time.
        delCommand.ExecuteNonQuery()

        Finally
            ' Closing a reader that is already closed has no effect, so after a normal run this
            ' line does nothing. It matters only when an exception left the reader open.
            If myReader IsNot Nothing Then myReader.Close()
            ' The Access connection is closed even while an exception is propagating. The
            ' exception still leaves the method afterwards, so the MsgBox and the next table are
            ' skipped.
            myConnection.Close()
            ' Closing the SQLite connection while its transaction is uncommitted rolls that
            ' transaction back. That is how a failed insert leaves SQLite unchanged.
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' The table numbers are written by hand, so reordering the chain means renumbering these
        ' messages. MsgBox is modal, so the next table starts only after the user clicks OK.
        MsgBox("Table 3 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' Each table is started by calling the next method from the end of the previous one. The
        ' call stack grows by one frame per table, and inventoryACCDB returns only when the last
        ' method in the chain returns.
        supplierACCDB()
    End Sub

    ''' <summary>
    ''' Copies all supplier rows, empties the Access supplier table, then calls markupACCDB.
    ''' </summary>
    Private Sub supplierACCDB()

        ' Every method builds its own Access connection from the same string and reopens pm.pos.
        ' The previous method's connections are already closed by the time this runs.
        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myReader As OleDbDataReader
        Dim myCommand As New OleDbCommand("SELECT * FROM supplier", myConnection)
        Dim delCommand As New OleDbCommand("DELETE FROM supplier", myConnection)
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        myConnection.Open()
        Try
        myReader = myCommand.ExecuteReader

        ' This is the same SQLite file as in inventoryACCDB, but on a new connection with a fresh
        ' transaction. Supplier rows commit or roll back independently of the inventory rows,
        ' which are already committed.
        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()
        Dim tx As SQLite.SQLiteTransaction = sqliteConnection.BeginTransaction()
        While myReader.Read()

            ' Four columns are copied. supplierid is carried over as stored, so inventory rows
            ' copied earlier keep pointing at the same values.
            Using cmd As New SQLite.SQLiteCommand("INSERT INTO supplier (supplierweb,supplierservice,Comments,supplierid) VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", sqliteConnection)
                cmd.Parameters.AddWithValue("@supplierweb", myReader("supplierweb"))
                cmd.Parameters.AddWithValue("@supplierservice", myReader("supplierservice"))
                cmd.Parameters.AddWithValue("@Comments", myReader("Comments"))
                ' Values are read by column name, so the column's position in the Access table
                ' does not matter. AddWithValue takes the parameter type from whatever .NET type
                ' the reader returns.
                cmd.Parameters.AddWithValue("@supplierid", myReader("supplierid"))
                cmd.ExecuteNonQuery()
            End Using
            k = k + 1

        End While

        ' The label shows the running total in k, not just the supplier count.
        Me.Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        myReader.Close()
        ' The delete has no WHERE clause, so it clears the whole Access supplier table, not only
        ' rows matched to what was copied.
        delCommand.ExecuteNonQuery()

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            myConnection.Close()
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' This line is reached only when the Try finished without an exception. The table number
        ' is fixed text, here 4, one more than the inventory message.
        MsgBox("Table 4 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        markupACCDB()
    End Sub

    ''' <summary>
    ''' Copies the Markup rows, empties the Access table, then calls customerACCDB.
    ''' </summary>
    Private Sub markupACCDB()

        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myReader As OleDbDataReader
        ' All three statements spell the table Markup. The select and the delete both run against
        ' the Access connection.
        Dim myCommand As New OleDbCommand("SELECT * FROM Markup", myConnection)
        Dim delCommand As New OleDbCommand("DELETE FROM Markup", myConnection)
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        myConnection.Open()
        Try
        myReader = myCommand.ExecuteReader

        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()
        Dim tx As SQLite.SQLiteTransaction = sqliteConnection.BeginTransaction()
        While myReader.Read()

            ' Four columns are copied, including Class, which inventory also carries. Both tables
            ' keep the same Class values they had in Access, because nothing is converted.
            Using cmd As New SQLite.SQLiteCommand("INSERT INTO Markup (Class,tax,tax2,Warranty) VALUES (@Class, @tax, @tax2, @Warranty)", sqliteConnection)
                cmd.Parameters.AddWithValue("@Class", myReader("Class"))
                cmd.Parameters.AddWithValue("@tax", myReader("tax"))
                cmd.Parameters.AddWithValue("@tax2", myReader("tax2"))
                cmd.Parameters.AddWithValue("@Warranty", myReader("Warranty"))
                cmd.ExecuteNonQuery()
            End Using
            ' The count continues from the totals of inventory and supplier.
            k = k + 1

        End While

        Me.Label11.Text = "Status: " & k & " records copied..."
        ' With zero Markup rows, Commit still succeeds on the empty transaction, and the delete
        ' then removes nothing.
        tx.Commit()

        myReader.Close()
        ' The reader is closed first for the same reason as in inventoryACCDB: the delete shares
        ' its connection.
        delCommand.ExecuteNonQuery()

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            myConnection.Close()
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' Clicking OK on this modal box is what starts customerACCDB.
        MsgBox("Table 5 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        customerACCDB()
    End Sub

    ''' <summary>
    ''' Copies all customer rows (19 columns), empties the Access table, then calls crossACCDB.
    ''' </summary>
    Private Sub customerACCDB()

        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myReader As OleDbDataReader
        ' Customer is read in full. All 19 columns used below must exist in the Access table, or
        ' the first row throws.
        Dim myCommand As New OleDbCommand("SELECT * FROM Customer", myConnection)
        Dim delCommand As New OleDbCommand("DELETE FROM Customer", myConnection)
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        myConnection.Open()
        Try
        myReader = myCommand.ExecuteReader

        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()

        ' Only the Customer target is cleared before copying. A rerun therefore replaces
        ' customers, while every other table here appends to whatever SQLite already holds.
        Dim DelSQL As New SQLite.SQLiteCommand("DELETE FROM Customer", sqliteConnection)
        ' This delete runs outside any transaction and before the first insert. If anything later
        ' throws, the SQLite Customer table is left emptied or only partly filled.
        DelSQL.ExecuteNonQuery()

        ' No transaction is opened in this method, so each insert commits on its own. A failure
        ' partway leaves the earlier rows in SQLite while Access still keeps them all.
        While myReader.Read()

            ' [work] is bracketed to quote the name as an identifier. SQLite accepts the same
            ' square-bracket quoting as Access.
            Using cmd As New SQLite.SQLiteCommand("INSERT INTO Customer (customerid,FName,Lname,mi, Address, city, State, Zip, Country, home, Cell, [work], Email, birthdate, Picture, Comments, comment2, comment3, specialssent) VALUES (@customerid, @FName, @Lname, @mi, @Address, @city, @State, @Zip, @Country, @home, @Cell, @work, @Email, @birthdate, @Picture, @Comments, @comment2, @comment3, @specialssent)", sqliteConnection)
                ' Parameters bind by name, so the order of these AddWithValue calls need not
                ' follow the column list. Each @name must match one in the VALUES clause.
                cmd.Parameters.AddWithValue("@customerid", myReader("customerid"))
                cmd.Parameters.AddWithValue("@FName", myReader("FName"))
                cmd.Parameters.AddWithValue("@Lname", myReader("Lname"))
                cmd.Parameters.AddWithValue("@mi", myReader("mi"))
                cmd.Parameters.AddWithValue("@Address", myReader("Address"))
                cmd.Parameters.AddWithValue("@city", myReader("city"))
                cmd.Parameters.AddWithValue("@State", myReader("State"))
                cmd.Parameters.AddWithValue("@Zip", myReader("Zip"))
                cmd.Parameters.AddWithValue("@Country", myReader("Country"))
                cmd.Parameters.AddWithValue("@home", myReader("home"))
                cmd.Parameters.AddWithValue("@Cell", myReader("Cell"))
                ' The reader lookup uses work without brackets. This is a name lookup on the
                ' reader, not SQL text, so no quoting applies.
                cmd.Parameters.AddWithValue("@work", myReader("work"))
                cmd.Parameters.AddWithValue("@Email", myReader("Email"))
                cmd.Parameters.AddWithValue("@birthdate", myReader("birthdate"))
                cmd.Parameters.AddWithValue("@Picture", myReader("Picture"))
                cmd.Parameters.AddWithValue("@Comments", myReader("Comments"))
                cmd.Parameters.AddWithValue("@comment2", myReader("comment2"))
                cmd.Parameters.AddWithValue("@comment3", myReader("comment3"))
                cmd.Parameters.AddWithValue("@specialssent", myReader("specialssent"))
                cmd.ExecuteNonQuery()
            End Using
            k = k + 1

        End While

        ' There is no Commit here because no transaction was begun; each row was stored as it was
        ' inserted.
        Me.Label11.Text = "Status: " & k & " records copied..."

        myReader.Close()
        ' After this delete, a rerun finds Access Customer empty. The earlier DelSQL then also
        ' empties SQLite Customer, and nothing is inserted, so both sides end with no customer
        ' rows.
        delCommand.ExecuteNonQuery()

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            myConnection.Close()
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' Running this line means every customer insert and both deletes succeeded.
        MsgBox("Table 6 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        crossACCDB()
    End Sub

    ''' <summary>
    ''' Copies the sale-line rows from [Cross] (11 columns), empties the Access table, then calls
    ''' appointmentsACCDB.
    ''' </summary>
    Private Sub crossACCDB()

        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myReader As OleDbDataReader
        ' CROSS is an SQL keyword, so the table name has to stay bracketed in both the select and
        ' the delete.
        Dim myCommand As New OleDbCommand("SELECT * FROM [Cross]", myConnection)
        Dim delCommand As New OleDbCommand("DELETE FROM [Cross]", myConnection)
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        myConnection.Open()
        Try
        ' The reader runs the bracketed select, so a missing [Cross] table throws here, before
        ' SQLite is touched.
        myReader = myCommand.ExecuteReader

        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()
        Dim tx As SQLite.SQLiteTransaction = sqliteConnection.BeginTransaction()
        While myReader.Read()

            ' invoiceid, lineid, itemid and customerid are copied unchanged, so these rows still
            ' match the inventory and customer rows copied earlier.
            Using cmd As New SQLite.SQLiteCommand("INSERT INTO [Cross] (invoiceid,lineid,itemid,qty,price,tax,tax2,warranty,shipping,specialorder,customerid) VALUES (@invoiceid, @lineid, @itemid, @qty, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid)", sqliteConnection)
                ' invoiceid and lineid are passed exactly as read. Pairs that were unique in
                ' Access stay unique in SQLite only if the target has no rows from an earlier run,
                ' because this table is appended to.
                cmd.Parameters.AddWithValue("@invoiceid", myReader("invoiceid"))
                cmd.Parameters.AddWithValue("@lineid", myReader("lineid"))
                cmd.Parameters.AddWithValue("@itemid", myReader("itemid"))
                cmd.Parameters.AddWithValue("@qty", myReader("qty"))
                cmd.Parameters.AddWithValue("@price", myReader("price"))
                cmd.Parameters.AddWithValue("@tax", myReader("tax"))
                cmd.Parameters.AddWithValue("@tax2", myReader("tax2"))
                cmd.Parameters.AddWithValue("@warranty", myReader("warranty"))
                cmd.Parameters.AddWithValue("@shipping", myReader("shipping"))
                cmd.Parameters.AddWithValue("@specialorder", myReader("specialorder"))
                ' customerid is copied as stored, so each line still refers to a customerid value
                ' that customerACCDB moved earlier.
                cmd.Parameters.AddWithValue("@customerid", myReader("customerid"))
                cmd.ExecuteNonQuery()
            End Using
            k = k + 1

        End While

        Me.Label11.Text = "Status: " & k & " records copied..."
        ' These lines commit as one unit, separate from the customer rows, which were already
        ' stored one by one.
        tx.Commit()

        myReader.Close()
        ' The Access [Cross] table is emptied only after the commit above succeeded.
        delCommand.ExecuteNonQuery()

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            myConnection.Close()
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' The message numbers run 3 to 9 across the methods here. Inserting a table into the chain
        ' shifts every later number.
        MsgBox("Table 7 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        appointmentsACCDB()
    End Sub

    ''' <summary>
    ''' Copies the Appointments rows, empties the Access table, then calls employeeACCDB.
    ''' </summary>
    Private Sub appointmentsACCDB()

        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myReader As OleDbDataReader
        ' The Access select and delete both name Appointments, and the insert targets the same
        ' name in SQLite.
        Dim myCommand As New OleDbCommand("SELECT * FROM Appointments", myConnection)
        Dim delCommand As New OleDbCommand("DELETE FROM Appointments", myConnection)
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        myConnection.Open()
        Try
        myReader = myCommand.ExecuteReader

        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()
        Dim tx As SQLite.SQLiteTransaction = sqliteConnection.BeginTransaction()
        While myReader.Read()

            ' [Date] is bracketed so the column name is read as an identifier and not as the
            ' Access date keyword.
            Using cmd As New SQLite.SQLiteCommand("INSERT INTO Appointments (FromTime,FromTime1,ToTime,[Date],Name,phone,Comments,employee) VALUES (@FromTime, @FromTime1, @ToTime, @Date, @Name, @phone, @Comments, @employee)", sqliteConnection)
                ' FromTime, FromTime1 and ToTime are passed as read. A DateTime from Access
                ' becomes a DateTime parameter through AddWithValue, and a null stays DBNull.
                cmd.Parameters.AddWithValue("@FromTime", myReader("FromTime"))
                cmd.Parameters.AddWithValue("@FromTime1", myReader("FromTime1"))
                cmd.Parameters.AddWithValue("@ToTime", myReader("ToTime"))
                ' The reader is indexed with the plain string Date. Brackets are needed only
                ' inside the SQL text.
                cmd.Parameters.AddWithValue("@Date", myReader("Date"))
                cmd.Parameters.AddWithValue("@Name", myReader("Name"))
                cmd.Parameters.AddWithValue("@phone", myReader("phone"))
                cmd.Parameters.AddWithValue("@Comments", myReader("Comments"))
                cmd.Parameters.AddWithValue("@employee", myReader("employee"))
                cmd.ExecuteNonQuery()
            End Using
            k = k + 1

        End While

        Me.Label11.Text = "Status: " & k & " records copied..."
        ' If any appointment insert threw, this Commit is skipped, and closing the connection in
        ' the Finally discards the rows inserted so far.
        tx.Commit()

        myReader.Close()
        ' An exception from this delete leaves the committed SQLite rows in place and stops the
        ' chain before employeeACCDB.
        delCommand.ExecuteNonQuery()

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            myConnection.Close()
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' The user sees this box only after both connections of this method are closed.
        MsgBox("Table 8 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        employeeACCDB()
    End Sub

    ''' <summary>
    ''' This is the last table handled in this file. It copies 33 employee columns, empties the
    ''' Access table, then calls timeclockACCDB.
    ''' </summary>
    Private Sub employeeACCDB()

        Dim myConnection As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _
                                     Application.StartupPath & _
                                     "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myReader As OleDbDataReader
        ' Employee is selected in full, but only the 33 columns named in the insert are read.
        Dim myCommand As New OleDbCommand("SELECT * FROM Employee", myConnection)
        Dim delCommand As New OleDbCommand("DELETE FROM Employee", myConnection)
        Dim sqliteConnection As SQLite.SQLiteConnection = Nothing
        myConnection.Open()
        Try
        myReader = myCommand.ExecuteReader

        sqliteConnection = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        sqliteConnection.Open()
        ' One transaction covers every employee insert on this connection until the Commit below.
        Dim tx As SQLite.SQLiteTransaction = sqliteConnection.BeginTransaction()
        While myReader.Read()

            ' All 33 values, including EmpPass and pass1 to pass12, are copied exactly as read.
            ' Nothing is converted on the way.
            Using cmd As New SQLite.SQLiteCommand("INSERT INTO Employee (empnumber,empfn,empln,payrate,dednotes,deduction1,deduction2,deduction3,hourly,commision,EmpPass,pass1,pass2,pass3,pass4,pass5,pass6,pass7,pass8,pass9,pass10,pass11,pass12,Street,city,State,Zip,home,Cell,hire,birth,Email,Comments) VALUES (@empnumber, @empfn, @empln, @payrate, @dednotes, @deduction1, @deduction2, @deduction3, @hourly, @commision, @EmpPass, @pass1, @pass2, @pass3, @pass4, @pass5, @pass6, @pass7, @pass8, @pass9, @pass10, @pass11,@pass12, @Street, @city, @State, @Zip, @home, @Cell, @hire, @birth, @Email, @Comments)", sqliteConnection)
                ' empnumber comes first in both the column list and these bindings. As elsewhere,
                ' binding is by parameter name, so order is for readability only.
                cmd.Parameters.AddWithValue("@empnumber", myReader("empnumber"))
                cmd.Parameters.AddWithValue("@empfn", myReader("empfn"))
                cmd.Parameters.AddWithValue("@empln", myReader("empln"))
                cmd.Parameters.AddWithValue("@payrate", myReader("payrate"))
                cmd.Parameters.AddWithValue("@dednotes", myReader("dednotes"))
                cmd.Parameters.AddWithValue("@deduction1", myReader("deduction1"))
                cmd.Parameters.AddWithValue("@deduction2", myReader("deduction2"))
                cmd.Parameters.AddWithValue("@deduction3", myReader("deduction3"))
                cmd.Parameters.AddWithValue("@hourly", myReader("hourly"))
                cmd.Parameters.AddWithValue("@commision", myReader("commision"))
                cmd.Parameters.AddWithValue("@EmpPass", myReader("EmpPass"))
                ' pass1 to pass12 are twelve separate columns. Each needs its own column name,
                ' placeholder and reader lookup, and a source column missing from Access throws on
                ' the first row.
                cmd.Parameters.AddWithValue("@pass1", myReader("pass1"))
                cmd.Parameters.AddWithValue("@pass2", myReader("pass2"))
                cmd.Parameters.AddWithValue("@pass3", myReader("pass3"))
                cmd.Parameters.AddWithValue("@pass4", myReader("pass4"))
                cmd.Parameters.AddWithValue("@pass5", myReader("pass5"))
                cmd.Parameters.AddWithValue("@pass6", myReader("pass6"))
                cmd.Parameters.AddWithValue("@pass7", myReader("pass7"))
                cmd.Parameters.AddWithValue("@pass8", myReader("pass8"))
                cmd.Parameters.AddWithValue("@pass9", myReader("pass9"))
                cmd.Parameters.AddWithValue("@pass10", myReader("pass10"))
                cmd.Parameters.AddWithValue("@pass11", myReader("pass11"))
                cmd.Parameters.AddWithValue("@pass12", myReader("pass12"))
                cmd.Parameters.AddWithValue("@Street", myReader("Street"))
                cmd.Parameters.AddWithValue("@city", myReader("city"))
                cmd.Parameters.AddWithValue("@State", myReader("State"))
                cmd.Parameters.AddWithValue("@Zip", myReader("Zip"))
                cmd.Parameters.AddWithValue("@home", myReader("home"))
                cmd.Parameters.AddWithValue("@Cell", myReader("Cell"))
                cmd.Parameters.AddWithValue("@hire", myReader("hire"))
                ' hire and birth are passed as whatever type the reader returns, unconverted.
                cmd.Parameters.AddWithValue("@birth", myReader("birth"))

                cmd.Parameters.AddWithValue("@Email", myReader("Email"))
                cmd.Parameters.AddWithValue("@Comments", myReader("Comments"))
                cmd.ExecuteNonQuery()
            End Using
            ' After this row, k includes every row copied by every method in the chain so far.
            k = k + 1

        End While

        Me.Label11.Text = "Status: " & k & " records copied..."
        ' If the employee table is empty, this commits nothing, and the chain still continues.
        tx.Commit()

        myReader.Close()
        ' Clearing Access Employee happens only after its rows are committed to SQLite.
        delCommand.ExecuteNonQuery()

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            myConnection.Close()
            If sqliteConnection IsNot Nothing Then sqliteConnection.Close()
        End Try


        ' This is the last message raised by the methods here, after table 9.
        MsgBox("Table 9 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' This call comes after the Finally, so both connections here are already closed when the
        ' next table starts. An exception from it passes up through every earlier method without
        ' undoing the copies they committed.
        timeclockACCDB()
    End Sub

End Class
