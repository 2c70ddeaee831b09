' Upgrades data from an older database into the local SQLite file PM.db3, one table at a time. The
' button handler asks which old version the user has, saves a timestamped copy of the old database
' file next to the program, closes the main form and starts one of three setup routines depending
' on UpgradeFrom. Each table method reads the whole Access table through ADO into a DataTable,
' inserts every row into the SQLite table of the same name inside one transaction, commits, and
' then deletes the rows from the Access source. Each table method ends by calling the next step,
' so cross leads to appointments and employee leads to timeclock and then setup3. The counter k
' and the Label11 status text are shared by these steps, and an exception in any step stops the
' chain there.
Option Explicit On

Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel

Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Data.SQLite

Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status line that each table copy overwrites with the running count in k.
    ''' </summary>
    Public WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' Moves the Employee table from the Access source into SQLite. On success it reports table 9
    ''' and calls timeclock, so the next table is only copied after this one has been committed and
    ''' cleared.
    ''' </summary>
    Private Sub employee()

        Dim fooConn As New ADODB.Connection, fooCmd As New ADODB.Command
        Dim fooRS As New ADODB.Recordset
        Dim connectionString As String


        ' Target database in the program's own folder. The Access source opened later is a fixed
        ' file under C:\POS, so source and target are separate files.
        Dim connection As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee", connection)
        Dim reader As SQLiteDataReader = Nothing
        Dim tx As SQLiteTransaction = Nothing


        connection.Open()
        Try
        reader = command.ExecuteReader()
        ' Every insert below runs on this same connection, so all of them fall inside this
        ' transaction. They become visible together at Commit, or none of them do if an error
        ' skips the Commit.
        tx = connection.BeginTransaction()


        ' Dbq together with DefaultDir makes the driver open C:\POS\PM229.mdb, which is the same
        ' file the button handler backs up before any copying starts.
        connectionString = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"

        fooConn.Open(connectionString)

        ' Loads the entire source table into memory at once. A very large Employee table is held
        ' in full in the DataTable before any insert runs.
        fooRS = fooConn.Execute("SELECT * FROM Employee")
        Dim dataTable As New DataTable()
        ' This OleDbDataAdapter.Fill overload takes an ADO Recordset and builds the DataTable's
        ' columns and rows from it. The adapter needs no OleDb connection or command for this.
        Using adapter As New OleDbDataAdapter()
            adapter.Fill(dataTable, fooRS)
        End Using

        For Each row As DataRow In dataTable.Rows

            ' A new command is built for each row, with one parameter per column. If any named
            ' column is absent from the source table, row(...) throws, the loop stops before
            ' Commit and nothing from this table is kept. DBNull values pass through AddWithValue
            ' and are stored as NULL.
            Using c = New SQLiteCommand("INSERT INTO Employee (empnumber,empfn,empln,payrate,dednotes,deduction1,deduction2,deduction3,hourly,commision,EmpPass,pass1,pass2,pass3,pass4,pass5,pass6,pass7,pass8,pass9,pass10,pass11,pass12,Street,city,State,Zip,home,Cell,hire,birth,Email,Comments) VALUES (@empnumber, @empfn, @empln, @payrate, @dednotes, @deduction1, @deduction2, @deduction3, @hourly, @commision, @EmpPass, @pass1, @pass2, @pass3, @pass4, @pass5, @pass6, @pass7, @pass8, @pass9, @pass10, @pass11,@pass12, @Street, @city, @State, @Zip, @home, @Cell, @hire, @birth, @Email, @Comments)", connection)
                c.Parameters.AddWithValue("@empnumber", row("empnumber"))
                c.Parameters.AddWithValue("@empfn", row("empfn"))
                c.Parameters.AddWithValue("@empln", row("empln"))
                c.Parameters.AddWithValue("@payrate", row("payrate"))
                c.Parameters.AddWithValue("@dednotes", row("dednotes"))
                c.Parameters.AddWithValue("@deduction1", row("deduction1"))
                c.Parameters.AddWithValue("@deduction2", row("deduction2"))
                c.Parameters.AddWithValue("@deduction3", row("deduction3"))
                c.Parameters.AddWithValue("@hourly", row("hourly"))
                c.Parameters.AddWithValue("@commision", row("commision"))
                c.Parameters.AddWithValue("@EmpPass", row("EmpPass"))
                c.Parameters.AddWithValue("@pass1", row("pass1"))
                c.Parameters.AddWithValue("@pass2", row("pass2"))
                c.Parameters.AddWithValue("@pass3", row("pass3"))
                c.Parameters.AddWithValue("@pass4", row("pass4"))
                c.Parameters.AddWithValue("@pass5", row("pass5"))
                c.Parameters.AddWithValue("@pass6", row("pass6"))
                c.Parameters.AddWithValue("@pass7", row("pass7"))
                c.Parameters.AddWithValue("@pass8", row("pass8"))
                c.Parameters.AddWithValue("@pass9", row("pass9"))
                c.Parameters.AddWithValue("@pass10", row("pass10"))
                c.Parameters.AddWithValue("@pass11", row("pass11"))
                c.Parameters.AddWithValue("@pass12", row("pass12"))
                c.Parameters.AddWithValue("@Street", row("Street"))
                c.Parameters.AddWithValue("@city", row("city"))
                c.Parameters.AddWithValue("@State", row("State"))
                c.Parameters.AddWithValue("@Zip", row("Zip"))
                c.Parameters.AddWithValue("@home", row("home"))
                c.Parameters.AddWithValue("@Cell", row("Cell"))
                c.Parameters.AddWithValue("@hire", row("hire"))
                c.Parameters.AddWithValue("@birth", row("birth"))
                c.Parameters.AddWithValue("@Email", row("Email"))
                c.Parameters.AddWithValue("@Comments", row("Comments"))
                c.ExecuteNonQuery()
            End Using

            ' k is not reset in this method, so the count shown keeps growing across the chained
            ' tables rather than restarting for each one.
            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit comes before the DELETE on the source. Source rows are only removed once the
        ' SQLite copy is stored, and a failed insert leaves the Access table untouched.
        tx.Commit()
        ' Empties the Access Employee table once its rows are in SQLite. The timestamped file copy
        ' made by the button handler still holds the original data.
        fooRS = fooConn.Execute("DELETE FROM Employee")
        Finally
            ' ADO raises an error when Close is called on a connection that is not open. The state
            ' bit is therefore tested first, which covers the case where fooConn.Open itself
            ' failed.
            If (fooConn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then fooConn.Close()
            If reader IsNot Nothing Then reader.Close()
            ' Disposing a transaction that was never committed rolls it back, so an exception
            ' between BeginTransaction and Commit discards every insert made for this table.
            If tx IsNot Nothing Then tx.Dispose()
            connection.Close()
        End Try
        fooRS = Nothing
        fooCmd = Nothing
        fooConn = Nothing
        ' Runs only when the Try block finished without an exception. An error propagates out
        ' before this point and the chain of table copies stops here.
        MsgBox("Table 9 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        timeclock()

    End Sub
    ''' <summary>
    ''' Same copy pattern as employee, applied to the timeclock table. On success it reports table
    ''' 10 and hands control to setup3.
    ''' </summary>
    Private Sub timeclock()

        Dim fooConn As New ADODB.Connection, fooCmd As New ADODB.Command
        Dim fooRS As New ADODB.Recordset
        Dim connectionString As String


        Dim connection As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM timeclock", connection)
        Dim reader As SQLiteDataReader = Nothing
        Dim tx As SQLiteTransaction = Nothing


        connection.Open()
        Try
        reader = command.ExecuteReader()
        tx = connection.BeginTransaction()


        connectionString = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"

        fooConn.Open(connectionString)

        fooRS = fooConn.Execute("SELECT * FROM timeclock")
        Dim dataTable As New DataTable()
        Using adapter As New OleDbDataAdapter()
            adapter.Fill(dataTable, fooRS)
        End Using

        For Each row As DataRow In dataTable.Rows

            ' Date is written in brackets so that both databases treat it as a column identifier.
            ' The Access row is still read with the plain name "Date".
            Using c = New SQLiteCommand("INSERT INTO timeclock (empnumber,[Date],in1,out1,in2,out2,in3,out3) VALUES (@empnumber,@Date,@in1,@out1,@in2,@out2,@in3,@out3)", connection)
                c.Parameters.AddWithValue("@empnumber", row("empnumber"))
                c.Parameters.AddWithValue("@Date", row("Date"))
                c.Parameters.AddWithValue("@in1", row("in1"))
                c.Parameters.AddWithValue("@out1", row("out1"))
                c.Parameters.AddWithValue("@in2", row("in2"))
                c.Parameters.AddWithValue("@out2", row("out2"))
                c.Parameters.AddWithValue("@in3", row("in3"))
                c.Parameters.AddWithValue("@out3", row("out3"))
                c.ExecuteNonQuery()
            End Using

            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit before deleting the source rows, for the same reason as in employee: a failed
        ' insert leaves the Access timeclock rows in place.
        tx.Commit()
        fooRS = fooConn.Execute("DELETE FROM timeclock")
        Finally
            If (fooConn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then fooConn.Close()
            If reader IsNot Nothing Then reader.Close()
            If tx IsNot Nothing Then tx.Dispose()
            connection.Close()
        End Try
        fooRS = Nothing
        fooCmd = Nothing
        fooConn = Nothing
        MsgBox("Table 10 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        setup3()

    End Sub
    ''' <summary>
    ''' Starts the upgrade. UpgradeFrom picks the source: 229 uses C:\POS\pm229.mdb and setup, 23
    ''' uses pm.sdf in the program folder and SetupSDF, and any other value uses pm.pos in the
    ''' program folder and SetupACCDB. Each branch asks for confirmation, backs up the file, closes
    ''' Form1 and then calls its setup routine.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Moves the button down one pixel, pauses and moves it back, which gives a visible press
        ' effect before any dialog appears.
        Button7.Top = Button7.Top + 1
        Dim pTime As Single = 0.04
        Pause(pTime)
        Button7.Top = Button7.Top - 1

        If UpgradeFrom = 229 Then

            Dim bmsgbox As String = "Is your other/old version of this software between versions 2.2997 and 2.29991? (otherwise this upgrade will fail and you may experience data discrepancies)"
            Dim bmsgyes As String = "Yes"
            Dim bmsgno As String = "No"
            Dim bmsgdefault As Boolean = False
            ' msgboxYN answers with a string, and only the exact text "vbYes" continues. Any other
            ' answer ends the click without a message.
            If msgboxYN(bmsgbox, bmsgyes, bmsgno, bmsgdefault) = "vbYes" Then

                MsgBox("The following operation may last a very long time(several minutes)." & vbLf & "Please do not shut the software down even if it looks like your PC froze," & vbLf & "this is just a very intensive operation and it may take a long time" & vbLf & "and make the PC look like it froze, but that is not the case.", MsgBoxStyle.Information, "Information")

                Dim path = Application.StartupPath & "\" 'directory of old database (same folder as new database) you can make it something generic instead too

                Dim oldDBpath As String = "C:\POS\pm229.mdb"
                Dim oldDBfile As String = "pm229.mdb"

                ' Strips the file name from the full path to get its folder. For example,
                ' "C:\POS\pm229.mdb" has 16 characters and "pm229.mdb" has 9, so Left keeps the
                ' first 7 characters, "C:\POS\".
                Dim DirectoryLeft As String = Microsoft.VisualBasic.Left(oldDBpath, Len(oldDBpath) - Len(oldDBfile))

                ' The backup name has the form pm229_Upgrade_ followed by the date as yyyyMMdd, an
                ' underscore and the time as HHmmss, ending in .mdb. Runs in different seconds
                ' therefore get different names and do not overwrite earlier backups.
                Dim pmoldname As String = "pm229_Upgrade_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & ".mdb"

                ' When the old file exists but DirExists(path) is false, the handler ends without
                ' copying anything and shows no message.
                If FExists(DirectoryLeft + oldDBfile) Then
                    If DirExists(path) Then

                        'close all forms (disconnect if you read from a database/connect then copy then reconnect, and change database path)
                        'close all forms then reconnect later
                        Form1.Button5_Click(Nothing, New System.EventArgs)
                        Form1.Close()

                        ' The backup is made before setup runs. This matters because the table
                        ' copy methods delete source rows after copying them.
                        FileCopy(DirectoryLeft & oldDBfile, path & pmoldname)

                        'setup old database
                        Me.Cursor = Cursors.WaitCursor

                        setup()

                    End If
                Else
                    MsgBox("The old database (" & DirectoryLeft & oldDBfile & "), that you need to upgrade from cannot be found!", MsgBoxStyle.Critical, "Error")
                End If


            End If

        ElseIf UpgradeFrom = 23 Then

            Dim bmsgbox As String = "Is your other/old version of this software between versions 2.314 and 2.318? (otherwise this upgrade will fail and you may experience data discrepancies)"
            Dim bmsgyes As String = "Yes"
            Dim bmsgno As String = "No"
            Dim bmsgdefault As Boolean = False
            If msgboxYN(bmsgbox, bmsgyes, bmsgno, bmsgdefault) = "vbYes" Then

                MsgBox("The following operation may last a very long time(several minutes)." & vbLf & "Please do not shut the software down even if it looks like your PC froze," & vbLf & "this is just a very intensive operation and it may take a long time" & vbLf & "and make the PC look like it froze, but that is not the case.", MsgBoxStyle.Information, "Information")

                Dim path = Application.StartupPath & "\" 'directory of old database (same folder as new database) you can make it something generic instead too

                ' For this branch the old file sits in the program folder itself, so DirectoryLeft
                ' works out to the same folder as path.
                Dim oldDBpath As String = Application.StartupPath & "\pm.sdf"
                Dim oldDBfile As String = "pm.sdf"

                Dim DirectoryLeft As String = Microsoft.VisualBasic.Left(oldDBpath, Len(oldDBpath) - Len(oldDBfile))

                ' Same timestamped naming scheme as the 229 branch, with a pmSDF_ prefix and the
                ' .sdf extension.
                Dim pmoldname As String = "pmSDF_Upgrade_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & ".sdf"

                If FExists(DirectoryLeft + oldDBfile) Then
                    If DirExists(path) Then

                        'close all forms (disconnect if you read from a database/connect then copy then reconnect, and change database path)
                        'close all forms then reconnect later
                        Form1.Button5_Click(Nothing, New System.EventArgs)
                        Form1.Close()

                        FileCopy(DirectoryLeft & oldDBfile, path & pmoldname)

                        'setup old database
                        Me.Cursor = Cursors.WaitCursor

                        ' The SQL Server Compact database is handled by SetupSDF instead of setup.
                        SetupSDF()

                    End If

                Else
                    MsgBox("The old database (" & DirectoryLeft & oldDBfile & "), that you need to upgrade from cannot be found!", MsgBoxStyle.Critical, "Error")
                End If

            End If

        Else

            ' This branch has no test of its own, so every UpgradeFrom value other than 229 and 23
            ' is treated as the pm.pos source.
            Dim bmsgbox As String = "Is your other/old version of this software between versions 2.32 and 2.323? (otherwise this upgrade will fail and you may experience data discrepancies)"
            Dim bmsgyes As String = "Yes"
            Dim bmsgno As String = "No"
            Dim bmsgdefault As Boolean = False
            If msgboxYN(bmsgbox, bmsgyes, bmsgno, bmsgdefault) = "vbYes" Then

                MsgBox("The following operation may last a very long time(several minutes)." & vbLf & "Please do not shut the software down even if it looks like your PC froze," & vbLf & "this is just a very intensive operation and it may take a long time" & vbLf & "and make the PC look like it froze, but that is not the case.", MsgBoxStyle.Information, "Information")

                Dim path = Application.StartupPath & "\" 'directory of old database (same folder as new database) you can make it something generic instead too

                Dim oldDBpath As String = Application.StartupPath & "\pm.pos"
                Dim oldDBfile As String = "pm.pos"

                Dim DirectoryLeft As String = Microsoft.VisualBasic.Left(oldDBpath, Len(oldDBpath) - Len(oldDBfile))

                ' Same timestamped naming scheme, with a pmaccdb_ prefix and the .pos extension
                ' kept from the source file.
                Dim pmoldname As String = "pmaccdb_Upgrade_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & ".pos"

                If FExists(DirectoryLeft + oldDBfile) Then
                    If DirExists(path) Then

                        'close all forms (disconnect if you read from a database/connect then copy then reconnect, and change database path)
                        'close all forms then reconnect later
                        Form1.Button5_Click(Nothing, New System.EventArgs)
                        Form1.Close()

                        FileCopy(DirectoryLeft & oldDBfile, path & pmoldname)

                        'setup old database
                        Me.Cursor = Cursors.WaitCursor

                        SetupACCDB()

                    End If

                Else
                    MsgBox("The old database (" & DirectoryLeft & oldDBfile & "), that you need to upgrade from cannot be found!", MsgBoxStyle.Critical, "Error")
                End If

            End If


        End If

    End Sub
    ''' <summary>
    ''' Copies the Cross table from the Access source into SQLite with the same read, insert, commit
    ''' and delete sequence as employee. On success it reports table 7 and calls appointments.
    ''' </summary>
    Private Sub cross()

        Dim fooConn As New ADODB.Connection, fooCmd As New ADODB.Command
        Dim fooRS As New ADODB.Recordset
        Dim connectionString As String


        Dim connection As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        ' The table name is bracketed because CROSS is an SQL keyword. The Access query writes it
        ' as [cross], and both databases match table names without regard to case.
        Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM [Cross]", connection)
        Dim reader As SQLiteDataReader = Nothing
        Dim tx As SQLiteTransaction = Nothing


        connection.Open()
        Try
        reader = command.ExecuteReader()
        tx = connection.BeginTransaction()


        connectionString = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;"

        fooConn.Open(connectionString)

        fooRS = fooConn.Execute("SELECT * FROM [cross]")
        Dim dataTable As New DataTable()
        Using adapter As New OleDbDataAdapter()
            adapter.Fill(dataTable, fooRS)
        End Using

        For Each row As DataRow In dataTable.Rows

            ' Column names and parameter names are listed in the same order. Adding a column means
            ' changing both the column list and the matching AddWithValue line.
            Using c = New SQLiteCommand("INSERT INTO [Cross] (invoiceid,lineid,itemid,qty,price,tax,tax2,warranty,shipping,specialorder,customerid) VALUES (@invoiceid, @lineid, @itemid, @qty, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid)", connection)
                c.Parameters.AddWithValue("@invoiceid", row("invoiceid"))
                c.Parameters.AddWithValue("@lineid", row("lineid"))
                c.Parameters.AddWithValue("@itemid", row("itemid"))
                c.Parameters.AddWithValue("@qty", row("qty"))
                c.Parameters.AddWithValue("@price", row("price"))
                c.Parameters.AddWithValue("@tax", row("tax"))
                c.Parameters.AddWithValue("@tax2", row("tax2"))
                c.Parameters.AddWithValue("@warranty", row("warranty"))
                c.Parameters.AddWithValue("@shipping", row("shipping"))
                c.Parameters.AddWithValue("@specialorder", row("specialorder"))
                c.Parameters.AddWithValue("@customerid", row("customerid"))
                c.ExecuteNonQuery()
            End Using

            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        ' Clears the Access cross table only after the SQLite transaction has committed.
        fooRS = fooConn.Execute("DELETE FROM [cross]")
        Finally
            If (fooConn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then fooConn.Close()
            If reader IsNot Nothing Then reader.Close()
            If tx IsNot Nothing Then tx.Dispose()
            connection.Close()
        End Try
        fooRS = Nothing
        fooCmd = Nothing
        fooConn = Nothing
        MsgBox("Table 7 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        ' The next table is copied only after this one has fully succeeded, because appointments
        ' is reached only when no exception was raised above.
        appointments()

    End Sub
End Class
