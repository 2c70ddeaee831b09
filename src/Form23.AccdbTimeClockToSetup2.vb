' Moves a series of tables from the password-protected Access file pm.pos into the SQLite database
' PM.db3, one table per method. Each method reads every source row through an OleDb reader and
' inserts it into the same-named SQLite table with parameterized commands. It adds each row to the
' form-level counter k and shows the count in Label11, then deletes all rows from the Access
' table. Each method calls the next one after its Finally block and a message box, so the chain
' runs timeclock, accounting, cashbalance, mainsubmenubuttons, MerchantWare, PCCharge, Refunds,
' XCHARGE, setup2, then setup3ACCDB. Some methods wrap the inserts in a SQLite transaction, while
' cashbalance, mainsubmenubuttons and setup2 instead empty the target table first.
Imports System.Data.SQLite
Imports System.Data.OleDb

Partial Class Form23
    Inherits System.Windows.Forms.Form

    ' -------------------------------------------------------------------------------------------
    ' convert from ACCESS TO SQLITE
    ' -------------------------------------------------------------------------------------------

    Private Sub timeclockACCDB()
        ' Copies timeclock rows into PM.db3 and then empties the Access table. The target is not
        ' cleared first, so rows already in the SQLite timeclock table stay and the copied rows
        ' are added after them.
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        ' The select, the delete and the reader all use the one OleDb connection conn. The delete
        ' is only executed after the reader is closed.
        Dim cmdselect As New OleDbCommand("SELECT * FROM timeclock", conn)
        Dim cmddelete As New OleDbCommand("DELETE FROM timeclock", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        ' There is no Catch block. An exception still closes the reader and both connections in
        ' Finally, but it then leaves the method, so the message box and every later table in the
        ' chain are skipped.
        Try
        connpos.Open()
        Dim tx As SQLiteTransaction = connpos.BeginTransaction()

        ' The loop runs once per source row. An empty Access table inserts nothing, leaves k
        ' unchanged and still commits and deletes.
        Do While myreader.Read()
            Using Cmd As New SQLiteCommand("INSERT INTO timeclock (empnumber,[Date],in1,out1,in2,out2,in3,out3) VALUES (@empnumber,@Date,@in1,@out1,@in2,@out2,@in3,@out3)", connpos)
                ' The reader indexer returns DBNull.Value for a NULL column, and AddWithValue
                ' passes that on, so NULLs in Access stay NULL in SQLite.
                Cmd.Parameters.AddWithValue("@empnumber", myreader("empnumber"))
                Cmd.Parameters.AddWithValue("@Date", myreader("Date"))
                Cmd.Parameters.AddWithValue("@in1", myreader("in1"))
                Cmd.Parameters.AddWithValue("@out1", myreader("out1"))
                Cmd.Parameters.AddWithValue("@in2", myreader("in2"))
                Cmd.Parameters.AddWithValue("@out2", myreader("out2"))
                Cmd.Parameters.AddWithValue("@in3", myreader("in3"))
                Cmd.Parameters.AddWithValue("@out3", myreader("out3"))
                ' The inserts run in one transaction. If an insert throws, none of them stays in
                ' PM.db3, and the source delete below is never reached.
                Cmd.ExecuteNonQuery()
            End Using
            ' k is shared by every method in the chain and none of them resets it. The status
            ' count therefore accumulates: 5 timeclock rows followed by 3 accounting rows shows 8.
            k = k + 1
        Loop

        Label11.Text = "Status: " & k & " records copied..."
        ' The commit comes before the Access delete, so source rows are only removed once their
        ' copies are committed in PM.db3.
        tx.Commit()

        ' The reader must be closed here, before cmddelete runs on the same connection conn. The
        ' second Close in Finally covers the path where an exception skipped this one.
        myreader.Close()
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        ' MsgBox is modal, so the next table starts only after the user dismisses it. The next
        ' call is made from inside this method, so each later copy runs nested in the earlier
        ' methods' calls.
        MsgBox("Table 10 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        accountingACCDB()
    End Sub


    ''' <summary>
    ''' Uses the same pattern as timeclockACCDB: it appends to the existing SQLite accounting table
    ''' inside one transaction and then empties the Access table.
    ''' </summary>
    Private Sub accountingACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' ACCOUNTING
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM accounting", conn)
        Dim cmddelete As New OleDbCommand("DELETE FROM accounting", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()
        Dim tx As SQLiteTransaction = connpos.BeginTransaction()

        Do While myreader.Read()
            ' Date is bracketed in the column list, which quotes the name for SQLite. Every
            ' parameter name matches the Access column read for it.
            Using Cmd As New SQLiteCommand("INSERT INTO accounting (checkid,Description,withdrawal,deposit,Category,cleared,[Date],payee,accountid) VALUES (@checkid, @Description, @withdrawal, @deposit, @Category, @cleared, @Date, @payee, @accountid)", connpos)
                Cmd.Parameters.AddWithValue("@checkid", myreader("checkid"))
                Cmd.Parameters.AddWithValue("@Description", myreader("Description"))
                Cmd.Parameters.AddWithValue("@withdrawal", myreader("withdrawal"))
                Cmd.Parameters.AddWithValue("@deposit", myreader("deposit"))
                Cmd.Parameters.AddWithValue("@Category", myreader("Category"))
                Cmd.Parameters.AddWithValue("@cleared", myreader("cleared"))
                Cmd.Parameters.AddWithValue("@Date", myreader("Date"))
                Cmd.Parameters.AddWithValue("@payee", myreader("payee"))
                Cmd.Parameters.AddWithValue("@accountid", myreader("accountid"))
                Cmd.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        Label11.Text = "Status: " & k & " records copied..."
        ' Until this commit, a failure in any insert leaves no accounting rows added to PM.db3 and
        ' keeps the Access rows in place.
        tx.Commit()

        myreader.Close()
        ' This runs only after a successful commit, because any exception above jumps straight to
        ' Finally.
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 11 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        cashbalanceACCDB()
    End Sub

    ''' <summary>
    ''' Differs from the transaction-based methods: it first deletes every row of the SQLite
    ''' cashbalance table and then inserts without a transaction. Afterwards the target holds only
    ''' the rows copied from Access.
    ''' </summary>
    Private Sub cashbalanceACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' CASHBALANCE
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM cashbalance", conn)
        Dim cmddeleteSQLITE As SQLiteCommand
        Dim cmddelete As New OleDbCommand("DELETE FROM cashbalance", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()

        ' This delete runs as its own statement on connpos. It takes effect before any insert, so
        ' if a later insert throws, the target table keeps only the rows inserted before the
        ' failure.
        cmddeleteSQLITE = New SQLiteCommand("DELETE FROM cashbalance", connpos)
        cmddeleteSQLITE.ExecuteNonQuery()

        ' Without a transaction, each insert is committed as soon as it executes. A failure
        ' partway through leaves the earlier rows in PM.db3 while the Access rows stay undeleted.
        Do While myreader.Read()
            Using Cmd As New SQLiteCommand("INSERT INTO cashbalance (coin1,coin2,coin3,coin4,coin5,coin6,coin7,coin8,coin9,coin10,bill1,bill2,bill3,bill4,bill5,bill6,bill7,bill8,bill9,bill10) VALUES (@coin1, @coin2, @coin3, @coin4, @coin5, @coin6, @coin7, @coin8, @coin9, @coin10, @bill1, @bill2, @bill3, @bill4, @bill5, @bill6, @bill7, @bill8, @bill9, @bill10)", connpos)
                Cmd.Parameters.AddWithValue("@coin1", myreader("coin1"))
                Cmd.Parameters.AddWithValue("@coin2", myreader("coin2"))
                Cmd.Parameters.AddWithValue("@coin3", myreader("coin3"))
                Cmd.Parameters.AddWithValue("@coin4", myreader("coin4"))
                Cmd.Parameters.AddWithValue("@coin5", myreader("coin5"))
                Cmd.Parameters.AddWithValue("@coin6", myreader("coin6"))
                Cmd.Parameters.AddWithValue("@coin7", myreader("coin7"))
                Cmd.Parameters.AddWithValue("@coin8", myreader("coin8"))
                Cmd.Parameters.AddWithValue("@coin9", myreader("coin9"))
                Cmd.Parameters.AddWithValue("@coin10", myreader("coin10"))
                Cmd.Parameters.AddWithValue("@bill1", myreader("bill1"))
                Cmd.Parameters.AddWithValue("@bill2", myreader("bill2"))
                Cmd.Parameters.AddWithValue("@bill3", myreader("bill3"))
                Cmd.Parameters.AddWithValue("@bill4", myreader("bill4"))
                Cmd.Parameters.AddWithValue("@bill5", myreader("bill5"))
                Cmd.Parameters.AddWithValue("@bill6", myreader("bill6"))
                Cmd.Parameters.AddWithValue("@bill7", myreader("bill7"))
                Cmd.Parameters.AddWithValue("@bill8", myreader("bill8"))
                Cmd.Parameters.AddWithValue("@bill9", myreader("bill9"))
                Cmd.Parameters.AddWithValue("@bill10", myreader("bill10"))
                Cmd.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop

        ' There is no commit step here, because every insert has already been written on its own.
        Label11.Text = "Status: " & k & " records copied..."

        myreader.Close()
        ' The Access rows are removed only when every insert above has succeeded.
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 12 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        ' Control passes to the menu-button table only after cashbalance has finished without an
        ' exception and the message box has been closed.
        mainsubmenubuttonsACCDB()
    End Sub

    ''' <summary>
    ''' Follows the cashbalance pattern: it empties the SQLite mainsubmenubuttons table, then
    ''' inserts each Access row outside any transaction.
    ''' </summary>
    Private Sub mainsubmenubuttonsACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' 'mainsubmenubuttons
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM mainsubmenubuttons", conn)
        Dim cmddeleteSQLITE As SQLiteCommand
        Dim cmddelete As New OleDbCommand("DELETE FROM mainsubmenubuttons", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()

        ' Clearing the target first means running this copy twice does not duplicate rows. The
        ' target simply ends up matching the last Access contents read.
        cmddeleteSQLITE = New SQLiteCommand("DELETE FROM mainsubmenubuttons", connpos)
        cmddeleteSQLITE.ExecuteNonQuery()

        Do While myreader.Read()
            Using Cmd As New SQLiteCommand("INSERT INTO mainsubmenubuttons (button1,button2,button3,button4,button5,button6,button7,button8) VALUES (@button1, @button2, @button3, @button4, @button5, @button6, @button7, @button8)", connpos)
                Cmd.Parameters.AddWithValue("@button1", myreader("button1"))
                Cmd.Parameters.AddWithValue("@button2", myreader("button2"))
                Cmd.Parameters.AddWithValue("@button3", myreader("button3"))
                Cmd.Parameters.AddWithValue("@button4", myreader("button4"))
                Cmd.Parameters.AddWithValue("@button5", myreader("button5"))
                Cmd.Parameters.AddWithValue("@button6", myreader("button6"))
                Cmd.Parameters.AddWithValue("@button7", myreader("button7"))
                Cmd.Parameters.AddWithValue("@button8", myreader("button8"))
                Cmd.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        Label11.Text = "Status: " & k & " records copied..."

        myreader.Close()
        ' Once this succeeds, the Access table is empty. A later run of this method would then
        ' clear the SQLite table and insert nothing.
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 13 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        MerchantWareACCDB()
    End Sub

    ''' <summary>
    ''' Copies MerchantWare rows inside one transaction and appends to whatever the SQLite table
    ''' already holds.
    ''' </summary>
    Private Sub MerchantWareACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' 'MerchantWare
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM MerchantWare", conn)
        Dim cmddelete As New OleDbCommand("DELETE FROM MerchantWare", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()
        Dim tx As SQLiteTransaction = connpos.BeginTransaction()

        Do While myreader.Read()
            Using Cmd As New SQLiteCommand("INSERT INTO MerchantWare (accountname,SiteID,Key1,ForcedDuplicates) VALUES (@accountname, @SiteID, @Key1, @ForcedDuplicates)", connpos)
                Cmd.Parameters.AddWithValue("@accountname", myreader("accountname"))
                Cmd.Parameters.AddWithValue("@SiteID", myreader("SiteID"))
                ' The source column is named Key but the target column is Key1, so the parameter
                ' is filled from myreader("Key"). Renaming either side requires changing this
                ' mapping.
                Cmd.Parameters.AddWithValue("@Key1", myreader("Key"))
                Cmd.Parameters.AddWithValue("@ForcedDuplicates", myreader("ForcedDuplicates"))
                Cmd.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop


        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()

        myreader.Close()
        ' The Access delete follows the commit, so a failed insert keeps the source rows for
        ' another attempt.
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 14 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        PCChargeACCDB()
    End Sub

    ''' <summary>
    ''' Copies PCCharge rows inside one transaction, appending to the existing SQLite rows, then
    ''' empties the Access table.
    ''' </summary>
    Private Sub PCChargeACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' PCCHARGE
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM PCCharge", conn)
        Dim cmddelete As New OleDbCommand("DELETE FROM PCCharge", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()
        Dim tx As SQLiteTransaction = connpos.BeginTransaction()

        Do While myreader.Read()
            ' The password column is bracketed in the insert. The values are bound as parameters,
            ' so their text is never spliced into the SQL.
            Using Cmd As New SQLiteCommand("INSERT INTO PCCharge (UserID,[password],IPaddress,port,processor,MerchantNum,swipetimeout,usbdevice, activated)VALUES (@UserID, @password, @IPaddress, @port, @processor, @MerchantNum, @swipetimeout, @usbdevice, @activated)", connpos)
                Cmd.Parameters.AddWithValue("@UserID", myreader("UserID"))
                Cmd.Parameters.AddWithValue("@password", myreader("password"))
                Cmd.Parameters.AddWithValue("@IPaddress", myreader("IPaddress"))
                Cmd.Parameters.AddWithValue("@port", myreader("port"))
                Cmd.Parameters.AddWithValue("@processor", myreader("processor"))
                Cmd.Parameters.AddWithValue("@MerchantNum", myreader("MerchantNum"))
                Cmd.Parameters.AddWithValue("@swipetimeout", myreader("swipetimeout"))
                Cmd.Parameters.AddWithValue("@usbdevice", myreader("usbdevice"))
                Cmd.Parameters.AddWithValue("@activated", myreader("activated"))
                Cmd.ExecuteNonQuery()
            End Using

            k = k + 1

        Loop
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()

        myreader.Close()
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 15 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        ' The chain continues only after the PCCharge delete and the Finally block have both
        ' completed.
        refundsACCDB()
    End Sub
    ''' <summary>
    ''' Copies Refunds rows inside one transaction, appending to the SQLite table, then empties the
    ''' Access table.
    ''' </summary>
    Private Sub refundsACCDB()
        '$$$$$$$$$$$$$$$$$$$
        ' REFUNDS
        '$$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM Refunds", conn)
        Dim cmddelete As New OleDbCommand("DELETE FROM Refunds", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()
        Dim tx As SQLiteTransaction = connpos.BeginTransaction()

        Do While myreader.Read()
            ' Only three columns are copied. Any other columns in the SQLite Refunds table receive
            ' their defaults or NULL.
            Using Cmd As New SQLiteCommand("INSERT INTO Refunds ([Date],Amount,invoiceid) VALUES (@Date, @Amount, @invoiceid)", connpos)
                Cmd.Parameters.AddWithValue("@Date", myreader("Date"))
                Cmd.Parameters.AddWithValue("@Amount", myreader("Amount"))
                Cmd.Parameters.AddWithValue("@invoiceid", myreader("invoiceid"))
                Cmd.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop

        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()

        myreader.Close()
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 16 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        ' Control moves to XCHARGE only after Refunds has been committed and deleted from Access.
        XCHARGEACCDB()
    End Sub
    ''' <summary>
    ''' Copies XCHARGE rows inside one transaction, appending to the SQLite table, then empties the
    ''' Access table.
    ''' </summary>
    Private Sub XCHARGEACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' XCHARGE
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM XCHARGE", conn)
        Dim cmddelete As New OleDbCommand("DELETE FROM XCHARGE", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()
        Dim tx As SQLiteTransaction = connpos.BeginTransaction()

        Do While myreader.Read()
            ' Each row becomes one insert with four bound values. The reader's column names must
            ' exist in the Access table, or the indexer throws and the transaction is never
            ' committed.
            Using Cmd As New SQLiteCommand("INSERT INTO XCHARGE (UserID,[password],MerchantID,xcpath) VALUES (@UserID, @password, @MerchantID, @xcpath)", connpos)
                Cmd.Parameters.AddWithValue("@UserID", myreader("UserID"))
                Cmd.Parameters.AddWithValue("@password", myreader("password"))
                Cmd.Parameters.AddWithValue("@MerchantID", myreader("MerchantID"))
                Cmd.Parameters.AddWithValue("@xcpath", myreader("xcpath"))
                Cmd.ExecuteNonQuery()
            End Using

            k = k + 1

        Loop
        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()

        myreader.Close()
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 17 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        setup2ACCDB()
    End Sub

    ''' <summary>
    ''' Follows the cashbalance pattern: it clears the SQLite setup2 table, then inserts each Access
    ''' row without a transaction, so the target ends up holding only the copied settings.
    ''' </summary>
    Private Sub setup2ACCDB()
        '$$$$$$$$$$$$$$$$$$
        ' SETUP2
        '$$$$$$$$$$$$$$$$$$
        Dim conn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim cmdselect As New OleDbCommand("SELECT * FROM setup2", conn)
        Dim cmddeleteSQLITE As SQLiteCommand
        Dim cmddelete As New OleDbCommand("DELETE FROM setup2", conn)
        Dim myreader As OleDbDataReader
        conn.Open()
        myreader = cmdselect.ExecuteReader()

        ' ONLY USE THIS AT THE START OF PROGRAM ACCESSED BY SETUP2 OR SETTINGS
        Dim connpos As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        connpos.Open()

        ' Without this delete, a second run would add a further set of rows beside the ones
        ' already copied.
        cmddeleteSQLITE = New SQLiteCommand("DELETE FROM setup2", connpos)
        cmddeleteSQLITE.ExecuteNonQuery()

        Do While myreader.Read()
            ' All nine columns are read by name from the Access row. A missing source column
            ' throws on that read, after any earlier inserts have already been committed one by
            ' one.
            Using Cmd As New SQLiteCommand("INSERT INTO setup2 (DateFormat,PostTaxInsertion,ReceiptFontName,ReceiptFontSize,ReceiptLogo,ReceiptBarcode,ReceiptCustomerName,ReceiptCustomerAddress,ReceiptCustomerPhone) VALUES (@DateFormat, @PostTaxInsertion, @ReceiptFontName, @ReceiptFontSize, @ReceiptLogo, @ReceiptBarcode, @ReceiptCustomerName, @ReceiptCustomerAddress, @ReceiptCustomerPhone)", connpos)
                Cmd.Parameters.AddWithValue("@DateFormat", myreader("DateFormat"))
                Cmd.Parameters.AddWithValue("@PostTaxInsertion", myreader("PostTaxInsertion"))
                Cmd.Parameters.AddWithValue("@ReceiptFontName", myreader("ReceiptFontName"))
                Cmd.Parameters.AddWithValue("@ReceiptFontSize", myreader("ReceiptFontSize"))
                Cmd.Parameters.AddWithValue("@ReceiptLogo", myreader("ReceiptLogo"))
                Cmd.Parameters.AddWithValue("@ReceiptBarcode", myreader("ReceiptBarcode"))
                Cmd.Parameters.AddWithValue("@ReceiptCustomerName", myreader("ReceiptCustomerName"))
                Cmd.Parameters.AddWithValue("@ReceiptCustomerAddress", myreader("ReceiptCustomerAddress"))
                Cmd.Parameters.AddWithValue("@ReceiptCustomerPhone", myreader("ReceiptCustomerPhone"))
                Cmd.ExecuteNonQuery()
            End Using

            k = k + 1

        Loop
        Label11.Text = "Status: " & k & " records copied..."

        myreader.Close()
        ' Deleting the Access setup2 rows happens last, so a failure during the copy keeps them
        ' available for a rerun, which clears the SQLite table again first.
        cmddelete.ExecuteNonQuery()
        Finally
            myreader.Close()
            conn.Close()
            connpos.Close()
        End Try
        MsgBox("Table 18 of 29 was copied succesfully, moving on to the next table now.", vbOKOnly + vbInformation, "Information")
        ' Hands off to setup3ACCDB, still nested inside every earlier method of the chain, so an
        ' exception there passes back up through all of them.
        setup3ACCDB()
    End Sub

End Class
