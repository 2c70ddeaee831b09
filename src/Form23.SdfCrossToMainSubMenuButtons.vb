' Copies seven tables in turn from the SQL Server Compact file pm.sdf into the SQLite file PM.db3,
' both in the application's startup folder, and then empties each source table. Each method opens
' both files and reads every source row. It inserts each row column by column under the same
' names, shows the running count in k on Label11, reports its step number out of 29 in a message
' box, and then calls the method for the next table, ending with MerchantWareSDF. An exception in
' any step escapes after the Finally closes that step's connections, so none of the later steps
' run. Cross, Appointments, timeclock and accounting are appended inside a SQLite transaction,
' while Employee, cashbalance and mainsubmenubuttons first empty their target table and insert
' without one.
Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Step 7 of the chain moves the Cross rows into PM.db3. Its inserts are appended to whatever
    ''' PM.db3's Cross table already holds, because this step does not clear the target first.
    ''' </summary>
    Private Sub crossSDF()
        ' Both connections are built from Application.StartupPath, so pm.sdf and PM.db3 must sit
        ' next to the executable. The SQL CE connection is created before the Try, so the Finally
        ' can close it without a null check.
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM [Cross]", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM [Cross]", connection)
        Dim reader5 As SqlServerCe.SqlCeDataReader

        ' This is left as Nothing until it is assigned inside the Try. That is why the Finally
        ' checks it before closing.
        Dim connection2 As SQLite.SQLiteConnection

        Try
        connection.Open()
        ' The reader stays open on this connection for the whole loop. The source DELETE later
        ' runs on the same connection.
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        ' SQLite allows one transaction per connection, so every insert issued on connection2 runs
        ' inside this one until Commit.
        Dim transaction2 As SQLite.SQLiteTransaction = connection2.BeginTransaction()


        ' If the source table is empty, the loop body never runs. The step still commits, clears
        ' the empty source, and moves on to the next table.
        While reader5.Read

            ' A new command is built and disposed for each row, so the parameter collection starts
            ' empty every time. If one command were reused, AddWithValue would add a second set of
            ' parameters with the same names.
            Using command6 As New SQLite.SQLiteCommand("INSERT INTO [Cross] (invoiceid,lineid,itemid,qty,price,tax,tax2,warranty,shipping,specialorder,customerid) VALUES (@invoiceid, @lineid, @itemid, @qty, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid)", connection2)
                ' Columns are looked up by name. If the source table lacks one of these columns,
                ' reader5.Item throws an IndexOutOfRangeException, and the step stops before
                ' anything is committed.
                command6.Parameters.AddWithValue("@invoiceid", reader5.Item("invoiceid"))
                command6.Parameters.AddWithValue("@lineid", reader5.Item("lineid"))
                command6.Parameters.AddWithValue("@itemid", reader5.Item("itemid"))
                command6.Parameters.AddWithValue("@qty", reader5.Item("qty"))
                command6.Parameters.AddWithValue("@price", reader5.Item("price"))
                command6.Parameters.AddWithValue("@tax", reader5.Item("tax"))
                command6.Parameters.AddWithValue("@tax2", reader5.Item("tax2"))
                command6.Parameters.AddWithValue("@warranty", reader5.Item("warranty"))
                command6.Parameters.AddWithValue("@shipping", reader5.Item("shipping"))
                command6.Parameters.AddWithValue("@specialorder", reader5.Item("specialorder"))
                command6.Parameters.AddWithValue("@customerid", reader5.Item("customerid"))
                command6.ExecuteNonQuery()
            End Using

            ' k is not declared in these methods, and none of them resets it. The count therefore
            ' keeps growing from table to table, and each status shows the total so far, not this
            ' table's rows alone. For example, 5 Cross rows after an earlier total of 40 shows 45.
            k += 1
        End While
        ' The label is updated once, after the loop, not per row. It shows the count in k only
        ' once all inserts have run.
        Label11.Text = "Status: " & k & " records copied..."
        ' The source rows are removed only after every row has been inserted. If any insert
        ' throws, this line is never reached and pm.sdf keeps the whole table. The inserts run in
        ' one transaction, so rows already inserted do not stay in PM.db3.
        transaction2.Commit()
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            ' The Try body already closes everything on success. These calls matter when an insert
            ' or read throws, and closing an already-closed reader or connection does nothing.
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        ' The step number is a fixed string, so reordering or adding steps means editing these
        ' messages by hand.
        MsgBox("Table 7 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' The next step is called only on success, because an exception in the Try above skips
        ' this line.
        appointmentsSDF()

    End Sub
    ''' <summary>
    ''' Step 8 copies Appointments with the same pattern as Cross: the rows are appended in one
    ''' transaction, committed, and only then removed from pm.sdf.
    ''' </summary>
    Private Sub appointmentsSDF()
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM Appointments", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM Appointments", connection)
        Dim reader5 As SqlServerCe.SqlCeDataReader

        Dim connection2 As SQLite.SQLiteConnection

        Try
        connection.Open()
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        Dim transaction2 As SQLite.SQLiteTransaction = connection2.BeginTransaction()


        While reader5.Read

            ' Date is bracketed in both the column list here and the SQL CE read side, so the
            ' column name is not read as a keyword.
            Using command6 As New SQLite.SQLiteCommand("INSERT INTO Appointments (FromTime,FromTime1,ToTime,[Date],Name,phone,Comments,employee) VALUES (@FromTime, @FromTime1, @ToTime, @Date, @Name, @phone, @Comments, @employee)", connection2)
                command6.Parameters.AddWithValue("@FromTime", reader5.Item("FromTime"))
                command6.Parameters.AddWithValue("@FromTime1", reader5.Item("FromTime1"))
                command6.Parameters.AddWithValue("@ToTime", reader5.Item("ToTime"))
                command6.Parameters.AddWithValue("@Date", reader5.Item("Date"))
                command6.Parameters.AddWithValue("@Name", reader5.Item("Name"))
                command6.Parameters.AddWithValue("@phone", reader5.Item("phone"))
                command6.Parameters.AddWithValue("@Comments", reader5.Item("Comments"))
                command6.Parameters.AddWithValue("@employee", reader5.Item("employee"))
                command6.ExecuteNonQuery()
            End Using

            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        transaction2.Commit()
        ' The SQLite rows are already committed at this point. If this DELETE throws, PM.db3 keeps
        ' the copies, pm.sdf also keeps its rows, and the chain stops here.
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        MsgBox("Table 8 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' The chain continues with Employee, so Appointments finishes before any employee rows
        ' move.
        employeeSDF()

    End Sub
    ''' <summary>
    ''' Step 9 copies Employee. Unlike the neighbouring steps, it opens no transaction, so each
    ''' INSERT commits on its own as it runs.
    ''' </summary>
    Private Sub employeeSDF()
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM Employee", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM Employee", connection)
        Dim reader5 As SqlServerCe.SqlCeDataReader

        Dim connection2 As SQLite.SQLiteConnection

        Try
        connection.Open()
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        ' The new Employee table is cleared before copying, as Customer is, so after this step it
        ' holds only the old file's employees (the new file's first manager is employee 1 too).
        Dim sqlitedelete As New SQLite.SQLiteCommand("DELETE FROM Employee", connection2)
        ' Because the target is emptied first, running this step again starts from an empty
        ' Employee table, and rows from an earlier partial run are not duplicated.
        sqlitedelete.ExecuteNonQuery()

        While reader5.Read

            ' Thirty-three columns are carried across by name, including EmpPass and pass1 through
            ' pass12. They are copied as they are read, with no conversion.
            Using command6 As New SQLite.SQLiteCommand("INSERT INTO Employee (empnumber,empfn,empln,payrate,dednotes,deduction1,deduction2,deduction3,hourly,commision,EmpPass,pass1,pass2,pass3,pass4,pass5,pass6,pass7,pass8,pass9,pass10,pass11,pass12,Street,city,State,Zip,home,Cell,hire,birth,Email,Comments) VALUES (@empnumber, @empfn, @empln, @payrate, @dednotes, @deduction1, @deduction2, @deduction3, @hourly, @commision, @EmpPass, @pass1, @pass2, @pass3, @pass4, @pass5, @pass6, @pass7, @pass8, @pass9, @pass10, @pass11,@pass12, @Street, @city, @State, @Zip, @home, @Cell, @hire, @birth, @Email, @Comments)", connection2)
                command6.Parameters.AddWithValue("@empnumber", reader5.Item("empnumber"))
                command6.Parameters.AddWithValue("@empfn", reader5.Item("empfn"))
                command6.Parameters.AddWithValue("@empln", reader5.Item("empln"))
                command6.Parameters.AddWithValue("@payrate", reader5.Item("payrate"))
                command6.Parameters.AddWithValue("@dednotes", reader5.Item("dednotes"))
                command6.Parameters.AddWithValue("@deduction1", reader5.Item("deduction1"))
                command6.Parameters.AddWithValue("@deduction2", reader5.Item("deduction2"))
                command6.Parameters.AddWithValue("@deduction3", reader5.Item("deduction3"))
                command6.Parameters.AddWithValue("@hourly", reader5.Item("hourly"))
                command6.Parameters.AddWithValue("@commision", reader5.Item("commision"))
                command6.Parameters.AddWithValue("@EmpPass", reader5.Item("EmpPass"))
                command6.Parameters.AddWithValue("@pass1", reader5.Item("pass1"))
                command6.Parameters.AddWithValue("@pass2", reader5.Item("pass2"))
                command6.Parameters.AddWithValue("@pass3", reader5.Item("pass3"))
                command6.Parameters.AddWithValue("@pass4", reader5.Item("pass4"))
                command6.Parameters.AddWithValue("@pass5", reader5.Item("pass5"))
                command6.Parameters.AddWithValue("@pass6", reader5.Item("pass6"))
                command6.Parameters.AddWithValue("@pass7", reader5.Item("pass7"))
                command6.Parameters.AddWithValue("@pass8", reader5.Item("pass8"))
                command6.Parameters.AddWithValue("@pass9", reader5.Item("pass9"))
                command6.Parameters.AddWithValue("@pass10", reader5.Item("pass10"))
                command6.Parameters.AddWithValue("@pass11", reader5.Item("pass11"))
                command6.Parameters.AddWithValue("@pass12", reader5.Item("pass12"))
                command6.Parameters.AddWithValue("@Street", reader5.Item("Street"))
                command6.Parameters.AddWithValue("@city", reader5.Item("city"))
                command6.Parameters.AddWithValue("@State", reader5.Item("State"))
                command6.Parameters.AddWithValue("@Zip", reader5.Item("Zip"))
                command6.Parameters.AddWithValue("@home", reader5.Item("home"))
                command6.Parameters.AddWithValue("@Cell", reader5.Item("Cell"))
                command6.Parameters.AddWithValue("@hire", reader5.Item("hire"))
                command6.Parameters.AddWithValue("@birth", reader5.Item("birth"))
                command6.Parameters.AddWithValue("@Email", reader5.Item("Email"))
                command6.Parameters.AddWithValue("@Comments", reader5.Item("Comments"))

                command6.ExecuteNonQuery()
            End Using

            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' The source Employee rows are removed only once the loop has inserted every row without
        ' an exception.
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        MsgBox("Table 9 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' timeclock rows refer to employees by empnumber, and they are copied only after the
        ' Employee step has finished.
        timeclockSDF()

    End Sub
    ''' <summary>
    ''' Step 10 appends the timeclock rows (date plus three in/out pairs) in one transaction,
    ''' commits them, and then clears the source table.
    ''' </summary>
    Private Sub timeclockSDF()
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM timeclock", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM timeclock", connection)
        Dim reader5 As SqlServerCe.SqlCeDataReader

        Dim connection2 As SQLite.SQLiteConnection

        Try
        connection.Open()
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        Dim transaction2 As SQLite.SQLiteTransaction = connection2.BeginTransaction()


        While reader5.Read

            Using command6 As New SQLite.SQLiteCommand("INSERT INTO timeclock (empnumber,[Date],in1,out1,in2,out2,in3,out3) VALUES (@empnumber,@Date,@in1,@out1,@in2,@out2,@in3,@out3)", connection2)
                command6.Parameters.AddWithValue("@empnumber", reader5.Item("empnumber"))
                command6.Parameters.AddWithValue("@Date", reader5.Item("Date"))
                command6.Parameters.AddWithValue("@in1", reader5.Item("in1"))
                command6.Parameters.AddWithValue("@out1", reader5.Item("out1"))
                command6.Parameters.AddWithValue("@in2", reader5.Item("in2"))
                command6.Parameters.AddWithValue("@out2", reader5.Item("out2"))
                command6.Parameters.AddWithValue("@in3", reader5.Item("in3"))
                command6.Parameters.AddWithValue("@out3", reader5.Item("out3"))
                command6.ExecuteNonQuery()
            End Using

            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        transaction2.Commit()
        ' The DELETE is issued after Commit, so a failure while inserting leaves pm.sdf's
        ' timeclock rows in place for another attempt.
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        MsgBox("Table 10 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' The chain moves on to step 11, the accounting register.
        accountingSDF()

    End Sub
    ''' <summary>
    ''' Step 11 copies the accounting rows, each with withdrawal, deposit, category, cleared flag,
    ''' date, payee and accountid. It appends them in one transaction, the same way as Cross and
    ''' timeclock.
    ''' </summary>
    Private Sub accountingSDF()
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM accounting", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM accounting", connection)
        Dim reader5 As SqlServerCe.SqlCeDataReader

        Dim connection2 As SQLite.SQLiteConnection

        Try
        connection.Open()
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        Dim transaction2 As SQLite.SQLiteTransaction = connection2.BeginTransaction()


        While reader5.Read

            Using command6 As New SQLite.SQLiteCommand("INSERT INTO accounting (checkid,Description,withdrawal,deposit,Category,cleared,[Date],payee,accountid) VALUES (@checkid, @Description, @withdrawal, @deposit, @Category, @cleared, @Date, @payee, @accountid)", connection2)
                command6.Parameters.AddWithValue("@checkid", reader5.Item("checkid"))
                command6.Parameters.AddWithValue("@Description", reader5.Item("Description"))
                command6.Parameters.AddWithValue("@withdrawal", reader5.Item("withdrawal"))
                command6.Parameters.AddWithValue("@deposit", reader5.Item("deposit"))
                command6.Parameters.AddWithValue("@Category", reader5.Item("Category"))
                command6.Parameters.AddWithValue("@cleared", reader5.Item("cleared"))
                command6.Parameters.AddWithValue("@Date", reader5.Item("Date"))
                command6.Parameters.AddWithValue("@payee", reader5.Item("payee"))
                command6.Parameters.AddWithValue("@accountid", reader5.Item("accountid"))
                command6.ExecuteNonQuery()
            End Using

            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        transaction2.Commit()
        ' Clearing the source happens only after the transaction is committed, so each accounting
        ' row is either in PM.db3 or still in pm.sdf.
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        MsgBox("Table 11 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' The next step replaces the cashbalance table instead of appending to it.
        cashbalanceSDF()

    End Sub
    ''' <summary>
    ''' Step 12 replaces PM.db3's cashbalance contents with pm.sdf's. The target is emptied first,
    ''' then each source row's ten coin and ten bill columns are inserted without a transaction.
    ''' </summary>
    Private Sub cashbalanceSDF()
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM cashbalance", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM cashbalance", connection)
        Dim reader5 As SqlServerCe.SqlCeDataReader

        Dim connection2 As SQLite.SQLiteConnection
        Dim deletecommand6 As SQLite.SQLiteCommand

        Try
        connection.Open()
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        deletecommand6 = New SQLite.SQLiteCommand("DELETE FROM cashbalance", connection2)
        ' Deleting before inserting means the target ends up with exactly the source rows. If
        ' pm.sdf's table is empty, PM.db3's cashbalance is left empty too.
        deletecommand6.ExecuteNonQuery()

        While reader5.Read

            Using command6 As New SQLite.SQLiteCommand("INSERT INTO cashbalance (coin1,coin2,coin3,coin4,coin5,coin6,coin7,coin8,coin9,coin10,bill1,bill2,bill3,bill4,bill5,bill6,bill7,bill8,bill9,bill10) VALUES (@coin1, @coin2, @coin3, @coin4, @coin5, @coin6, @coin7, @coin8, @coin9, @coin10, @bill1, @bill2, @bill3, @bill4, @bill5, @bill6, @bill7, @bill8, @bill9, @bill10)", connection2)
                command6.Parameters.AddWithValue("@coin1", reader5.Item("coin1"))
                command6.Parameters.AddWithValue("@coin2", reader5.Item("coin2"))
                command6.Parameters.AddWithValue("@coin3", reader5.Item("coin3"))
                command6.Parameters.AddWithValue("@coin4", reader5.Item("coin4"))
                command6.Parameters.AddWithValue("@coin5", reader5.Item("coin5"))
                command6.Parameters.AddWithValue("@coin6", reader5.Item("coin6"))
                command6.Parameters.AddWithValue("@coin7", reader5.Item("coin7"))
                command6.Parameters.AddWithValue("@coin8", reader5.Item("coin8"))
                command6.Parameters.AddWithValue("@coin9", reader5.Item("coin9"))
                command6.Parameters.AddWithValue("@coin10", reader5.Item("coin10"))
                command6.Parameters.AddWithValue("@bill1", reader5.Item("bill1"))
                command6.Parameters.AddWithValue("@bill2", reader5.Item("bill2"))
                command6.Parameters.AddWithValue("@bill3", reader5.Item("bill3"))
                command6.Parameters.AddWithValue("@bill4", reader5.Item("bill4"))
                command6.Parameters.AddWithValue("@bill5", reader5.Item("bill5"))
                command6.Parameters.AddWithValue("@bill6", reader5.Item("bill6"))
                command6.Parameters.AddWithValue("@bill7", reader5.Item("bill7"))
                command6.Parameters.AddWithValue("@bill8", reader5.Item("bill8"))
                command6.Parameters.AddWithValue("@bill9", reader5.Item("bill9"))
                command6.Parameters.AddWithValue("@bill10", reader5.Item("bill10"))
                command6.ExecuteNonQuery()
            End Using

            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' The source cashbalance rows are removed only after every insert has succeeded.
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        MsgBox("Table 12 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' The chain continues with the menu button table.
        mainsubmenubuttonsSDF()
    End Sub
    ''' <summary>
    ''' Step 13 replaces PM.db3's mainsubmenubuttons rows with those from pm.sdf. It empties the
    ''' target, inserts the eight button columns of each source row, and then clears the source.
    ''' </summary>
    Private Sub mainsubmenubuttonsSDF()
        Dim connection As New SqlServerCe.SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim command5 As New SqlServerCe.SqlCeCommand("SELECT * FROM mainsubmenubuttons", connection)
        Dim deletecommand5 As New SqlServerCe.SqlCeCommand("DELETE FROM mainsubmenubuttons", connection)
        Dim deletecommand6 As SQLite.SQLiteCommand
        Dim reader5 As SqlServerCe.SqlCeDataReader

        Dim connection2 As SQLite.SQLiteConnection

        Try
        connection.Open()
        reader5 = command5.ExecuteReader()
        connection2 = New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        connection2.Open()
        deletecommand6 = New SQLite.SQLiteCommand("DELETE FROM mainsubmenubuttons", connection2)

        ' The target is cleared only after both files have opened and the source reader is
        ' running, so a failure to open either file leaves PM.db3's buttons untouched.
        deletecommand6.ExecuteNonQuery()
        While reader5.Read

            Using command6 As New SQLite.SQLiteCommand("INSERT INTO mainsubmenubuttons (button1,button2,button3,button4,button5,button6,button7,button8) VALUES (@button1, @button2, @button3, @button4, @button5, @button6, @button7, @button8)", connection2)
                command6.Parameters.AddWithValue("@button1", reader5.Item("button1"))
                command6.Parameters.AddWithValue("@button2", reader5.Item("button2"))
                command6.Parameters.AddWithValue("@button3", reader5.Item("button3"))
                command6.Parameters.AddWithValue("@button4", reader5.Item("button4"))
                command6.Parameters.AddWithValue("@button5", reader5.Item("button5"))
                command6.Parameters.AddWithValue("@button6", reader5.Item("button6"))
                command6.Parameters.AddWithValue("@button7", reader5.Item("button7"))
                command6.Parameters.AddWithValue("@button8", reader5.Item("button8"))
                command6.ExecuteNonQuery()
            End Using

            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' As in the other steps, the source rows are deleted only after the loop has finished
        ' without an exception.
        deletecommand5.ExecuteNonQuery()
        reader5.Close()
        connection.Close()
        connection2.Close()
        Finally
            If reader5 IsNot Nothing Then reader5.Close()
            connection.Close()
            If connection2 IsNot Nothing Then connection2.Close()
        End Try
        MsgBox("Table 13 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' Control passes to MerchantWareSDF, which continues the numbered sequence after step 13.
        MerchantWareSDF()
    End Sub
End Class
