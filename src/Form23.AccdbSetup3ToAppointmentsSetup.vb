' Copies eleven tables, one per method, from the OLE DB database file pm.pos in the startup folder
' into the SQLite file PM.db3 beside it. Each method opens both databases and reads every source
' row with a data reader. It inserts each row into the SQLite table of the same name using
' parameters, adds to the shared counter k, shows the running total in Label11, then deletes the
' copied rows from the source table. Each method then announces its table number and calls the
' next, so calling setup3ACCDB runs the whole chain through AppointmentsSetupACCDB, which finishes
' with two upgrade steps and a restart. An exception in any step leaves through its Finally and
' stops the remaining steps.
Imports System.Data.SQLite

Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

#Region "Variable declaration"
#End Region

#Region "3CCDB"
#Region "Setup3 table"
    ''' <summary>
    ''' Copies setup3 row for row. The SQLite table is emptied first, inside the Try, so a rerun
    ''' replaces its rows rather than adding to them. A failure after that delete leaves only the
    ''' rows inserted before it.
    ''' </summary>
    Private Sub setup3ACCDB()
        ' The source connection and reader are opened before the Try. If either open fails, the
        ' exception leaves the method at once and no later step of the chain runs.
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM setup3", myConnection)
        ' This command is built now but runs only after every row is copied. It empties the source
        ' table, so after a successful run the copied data exists only in the SQLite file.
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM setup3", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        ' Both file paths are built from Application.StartupPath, so the current working directory
        ' does not affect which files are read or written.
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        ' Clearing setup3 in SQLite before inserting means the table ends up holding exactly the
        ' source rows, with nothing left over from an earlier run.
        Dim cmd As New SQLiteCommand("DELETE FROM setup3", cn)
        cmd.ExecuteNonQuery()
        While ContentReader.Read
            ' A new command is built and disposed for each row. Each source column maps to the
            ' SQLite column of the same name, and each value is bound as the reader returns it, so
            ' a source DBNull is stored as NULL.
            Using cmdss As New SQLiteCommand("INSERT INTO setup3 (menu,page,bp1,bp2,bp3,bp4,bp5,bp6,bp7,Button1,Button2,Button3,Button4,Button5,Button6,Button7) VALUES (@menu, @page, @bp1, @bp2, @bp3, @bp4, @bp5, @bp6, @bp7, @Button1, @Button2, @Button3, @Button4, @Button5, @Button6, @Button7)", cn)
                cmdss.Parameters.AddWithValue("@menu", ContentReader("menu"))
                cmdss.Parameters.AddWithValue("@page", ContentReader("page"))
                cmdss.Parameters.AddWithValue("@bp1", ContentReader("bp1"))
                cmdss.Parameters.AddWithValue("@bp2", ContentReader("bp2"))
                cmdss.Parameters.AddWithValue("@bp3", ContentReader("bp3"))
                cmdss.Parameters.AddWithValue("@bp4", ContentReader("bp4"))
                cmdss.Parameters.AddWithValue("@bp5", ContentReader("bp5"))
                cmdss.Parameters.AddWithValue("@bp6", ContentReader("bp6"))
                cmdss.Parameters.AddWithValue("@bp7", ContentReader("bp7"))
                cmdss.Parameters.AddWithValue("@Button1", ContentReader("Button1"))
                cmdss.Parameters.AddWithValue("@Button2", ContentReader("Button2"))
                cmdss.Parameters.AddWithValue("@Button3", ContentReader("Button3"))
                cmdss.Parameters.AddWithValue("@Button4", ContentReader("Button4"))
                cmdss.Parameters.AddWithValue("@Button5", ContentReader("Button5"))
                cmdss.Parameters.AddWithValue("@Button6", ContentReader("Button6"))
                cmdss.Parameters.AddWithValue("@Button7", ContentReader("Button7"))
                cmdss.ExecuteNonQuery()
            End Using
            ' k is a field shared by all the table methods, and none of them resets it, so it
            ' counts rows across tables. For example, if 120 rows were copied earlier and this
            ' table has 5, the label shows 125.
            k = k + 1
        End While
        ' The copy runs on the calling thread without yielding, so this text gives the total once
        ' the whole table is done, not row by row.
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ' The reader must be closed before myCommand2 runs on the same OLE DB connection, because
        ' that connection cannot run another command while a reader is open on it.
        ContentReader.Close()
        ' This runs only if every insert succeeded. An exception in the loop skips it, so the
        ' source rows stay in place.
        myCommand2.ExecuteNonQuery()
        Finally
            ' Closing an already-closed reader does nothing, so this Close covers the path where
            ' the loop threw before the reader was closed inside the Try.
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        ' This is reached only if nothing threw. The message box is modal, so the next table
        ' starts only after the user dismisses it.
        MsgBox("Table 19 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        ' Each table method calls the next one directly, so the calls nest ever deeper, and a
        ' failure anywhere stops all the tables after it.
        ChargeItProACCDB()
    End Sub
#End Region
#Region "ChargeItPro table"
    ''' <summary>
    ''' Unlike setup3, the SQLite table is not cleared first. Rows are added to whatever it already
    ''' holds, inside a transaction on the destination connection.
    ''' </summary>
    Private Sub ChargeItProACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM ChargeItPro", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM ChargeItPro", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        ' Commit is reached only after every row is inserted. If an insert throws, the Finally
        ' closes the connection with the transaction still open, so none of this table's inserts
        ' are committed.
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            ' The square brackets around password quote it as an identifier, which SQLite accepts.
            Using cmdss As New SQLiteCommand("INSERT INTO ChargeItPro (UserID,[password],Setup) VALUES (@UserID,@password,@Setup)", cn)
                cmdss.Parameters.AddWithValue("@UserID", ContentReader("UserID"))
                cmdss.Parameters.AddWithValue("@password", ContentReader("password"))
                cmdss.Parameters.AddWithValue("@Setup", ContentReader("Setup"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ' The commit comes before the source delete, so source rows are removed only after the
        ' SQLite rows are committed.
        tx.Commit()
        ContentReader.Close()
        ' The reader was closed just before this, which frees the OLE DB connection for the
        ' delete.
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 20 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        CouponClassACCDB()
    End Sub
#End Region
#Region "CouponClass table"
    ''' <summary>
    ''' This follows the ChargeItPro pattern: append inside a transaction, commit, then clear the
    ''' source. Only the table and its two columns, cpncode and Class, differ.
    ''' </summary>
    Private Sub CouponClassACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM CouponClass", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM CouponClass", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        ' As in the other transactional methods, the inserts below are not given this transaction
        ' explicitly. They run on the same connection, whose single open transaction holds them
        ' until Commit.
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO CouponClass (cpncode,Class) VALUES (@cpncode,@Class)", cn)
                cmdss.Parameters.AddWithValue("@cpncode", ContentReader("cpncode"))
                cmdss.Parameters.AddWithValue("@Class", ContentReader("Class"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ' If Commit throws, the source delete below is skipped and the source table keeps its
        ' rows.
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 21 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        CouponDateACCDB()
    End Sub
#End Region
#Region "CouponDate table"
    ''' <summary>
    ''' CouponDate is copied with the same append-then-clear-source pattern, using the cpncode and
    ''' CpnDate columns.
    ''' </summary>
    Private Sub CouponDateACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM CouponDate", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM CouponDate", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO CouponDate (cpncode,CpnDate) VALUES (@cpncode,@CpnDate)", cn)
                cmdss.Parameters.AddWithValue("@cpncode", ContentReader("cpncode"))
                ' The value is passed through as whatever type the reader returns. No date
                ' conversion happens here, so how it is stored depends on how the SQLite provider
                ' binds that type.
                cmdss.Parameters.AddWithValue("@CpnDate", ContentReader("CpnDate"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 22 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        CouponDayACCDB()
    End Sub
#End Region
#Region "CouponDay table"
    ''' <summary>
    ''' CouponDay is copied with the same append-in-a-transaction pattern, using the cpncode and
    ''' CpnDay columns.
    ''' </summary>
    Private Sub CouponDayACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM CouponDay", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM CouponDay", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO CouponDay (cpncode,CpnDay) VALUES (@cpncode,@CpnDay)", cn)
                cmdss.Parameters.AddWithValue("@cpncode", ContentReader("cpncode"))
                cmdss.Parameters.AddWithValue("@CpnDay", ContentReader("CpnDay"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ' Commit closes the transaction begun before the loop. With zero source rows it commits an
        ' empty transaction, and the source delete still runs.
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 23 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        CouponItemACCDB()
    End Sub
#End Region
#Region "CouponItem table"
    ''' <summary>
    ''' CouponItem is copied with the same pattern, pairing each cpncode with an Item.
    ''' </summary>
    Private Sub CouponItemACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM CouponItem", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM CouponItem", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO CouponItem (cpncode,Item) VALUES (@cpncode,@Item)", cn)
                cmdss.Parameters.AddWithValue("@cpncode", ContentReader("cpncode"))
                cmdss.Parameters.AddWithValue("@Item", ContentReader("Item"))
                cmdss.ExecuteNonQuery()
            End Using
            ' The counter goes up once per row after the insert command is disposed. A row whose
            ' insert throws is not counted.
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 24 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        CouponLinesACCDB()
    End Sub
#End Region
#Region "CouponLines table"
    ''' <summary>
    ''' CouponLines carries ten columns per row: text, layout and font settings. lineNo is
    ''' bracket-quoted in the insert, as password is in ChargeItPro.
    ''' </summary>
    Private Sub CouponLinesACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM CouponLines", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM CouponLines", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            ' The column list and the parameter names must stay in the same order and spelling as
            ' the reader fields below. A field name the source lacks makes the reader indexer
            ' throw, which ends the chain.
            Using cmdss As New SQLiteCommand("INSERT INTO CouponLines (cpnname, [lineNo], lntext, fntsize, fntcolor, fntstyle, fnteffect, fntname, txtalignment, LineSpacing) VALUES (@cpnname, @lineNo, @lntext, @fntsize, @fntcolor, @fntstyle, @fnteffect, @fntname, @txtalignment, @LineSpacing)", cn)
                cmdss.Parameters.AddWithValue("@cpnname", ContentReader("cpnname"))
                cmdss.Parameters.AddWithValue("@lineNo", ContentReader("lineNo"))
                cmdss.Parameters.AddWithValue("@lntext", ContentReader("lntext"))
                cmdss.Parameters.AddWithValue("@fntsize", ContentReader("fntsize"))
                cmdss.Parameters.AddWithValue("@fntcolor", ContentReader("fntcolor"))
                cmdss.Parameters.AddWithValue("@fntstyle", ContentReader("fntstyle"))
                cmdss.Parameters.AddWithValue("@fnteffect", ContentReader("fnteffect"))
                cmdss.Parameters.AddWithValue("@fntname", ContentReader("fntname"))
                cmdss.Parameters.AddWithValue("@txtalignment", ContentReader("txtalignment"))
                cmdss.Parameters.AddWithValue("@LineSpacing", ContentReader("LineSpacing"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        ' This shows the total across all tables so far, not the number of CouponLines rows.
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 25 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        CouponsACCDB()
    End Sub
#End Region
#Region "Coupons table"
    ''' <summary>
    ''' Like setup3 and AppointmentsSetup, this method clears the SQLite table first and inserts
    ''' without a transaction. Each insert is committed on its own as it runs.
    ''' </summary>
    Private Sub CouponsACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM Coupons", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM Coupons", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        ' The destination delete runs inside the Try, after the SQLite connection opens but before
        ' any source row is read from the reader.
        Dim cmd As New SQLiteCommand("DELETE FROM Coupons", cn)
        cmd.ExecuteNonQuery()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO Coupons (cpncode, brcdfntsize, pricedscnt, percentagedscnt, barcodeAlignment, cpnname) VALUES (@cpncode, @brcdfntsize, @pricedscnt, @percentagedscnt, @barcodeAlignment, @cpnname)", cn)
                cmdss.Parameters.AddWithValue("@cpncode", ContentReader("cpncode"))
                cmdss.Parameters.AddWithValue("@brcdfntsize", ContentReader("brcdfntsize"))
                cmdss.Parameters.AddWithValue("@pricedscnt", ContentReader("pricedscnt"))
                cmdss.Parameters.AddWithValue("@percentagedscnt", ContentReader("percentagedscnt"))
                cmdss.Parameters.AddWithValue("@barcodeAlignment", ContentReader("barcodeAlignment"))
                cmdss.Parameters.AddWithValue("@cpnname", ContentReader("cpnname"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ContentReader.Close()
        ' Coupons is emptied in the source only after all its rows reach SQLite, following the
        ' same order as every other table here.
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 26 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        ' CouponTime is copied after Coupons, continuing the fixed table order announced in the
        ' numbered messages.
        CouponTimeACCDB()
    End Sub
#End Region
#Region "CouponTime table"
    ''' <summary>
    ''' CouponTime is copied with the transactional append pattern, using the cpncode and cpntime
    ''' columns.
    ''' </summary>
    Private Sub CouponTimeACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM CouponTime", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM CouponTime", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO CouponTime (cpncode,cpntime) VALUES (@cpncode,@cpntime)", cn)
                cmdss.Parameters.AddWithValue("@cpncode", ContentReader("cpncode"))
                cmdss.Parameters.AddWithValue("@cpntime", ContentReader("cpntime"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ' The commit has to come before the source delete so a failed commit keeps the source
        ' rows.
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 27 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        PackagesACCDB()
    End Sub
#End Region
#Region "Packages table"
    ''' <summary>
    ''' Packages is copied with the transactional append pattern, pairing each package with a
    ''' serviceproduct.
    ''' </summary>
    Private Sub PackagesACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM Packages", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM Packages", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim tx As SQLiteTransaction = cn.BeginTransaction()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO Packages (package,serviceproduct) VALUES (@package,@serviceproduct)", cn)
                cmdss.Parameters.AddWithValue("@package", ContentReader("package"))
                cmdss.Parameters.AddWithValue("@serviceproduct", ContentReader("serviceproduct"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        tx.Commit()
        ContentReader.Close()
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try
        MsgBox("Table 28 of 29 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        ' Packages is table 28, so this call moves on to the last table, which also finishes the
        ' whole upgrade.
        AppointmentsSetupACCDB()
    End Sub
#End Region
#Region "AppointmentsSetup table"
    ''' <summary>
    ''' This is the last table of the chain, the twenty-ninth, so it shows no per-table message. It
    ''' clears the SQLite table first and inserts without a transaction, then runs the follow-up
    ''' upgrade steps and restarts.
    ''' </summary>
    Private Sub AppointmentsSetupACCDB()
        Dim myConnection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=pm321;")
        Dim myCommand As New System.Data.OleDb.OleDbCommand("SELECT * FROM AppointmentsSetup", myConnection)
        Dim myCommand2 As New System.Data.OleDb.OleDbCommand("DELETE FROM AppointmentsSetup", myConnection)
        Dim ContentReader As System.Data.OleDb.OleDbDataReader
        myConnection.Open()
        ContentReader = myCommand.ExecuteReader
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        cn.Open()
        Dim cmd As New SQLiteCommand("DELETE FROM AppointmentsSetup", cn)
        ' With this delete, the SQLite AppointmentsSetup table holds exactly the TimeFrom and
        ' TimeTo rows read from the source.
        cmd.ExecuteNonQuery()
        While ContentReader.Read
            Using cmdss As New SQLiteCommand("INSERT INTO AppointmentsSetup (TimeFrom,TimeTo) VALUES (@TimeFrom,@TimeTo)", cn)
                cmdss.Parameters.AddWithValue("@TimeFrom", ContentReader("TimeFrom"))
                cmdss.Parameters.AddWithValue("@TimeTo", ContentReader("TimeTo"))
                cmdss.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & CStr(k) & " records copied..."
        ContentReader.Close()
        ' The source table is emptied only after every row has been inserted.
        myCommand2.ExecuteNonQuery()
        Finally
            ContentReader.Close()
            myConnection.Close()
            cn.Close()
        End Try

        ' These two steps run only after every table in the chain has been copied, because an
        ' exception anywhere earlier never returns control to this point.
        UpgradeToNewButtons()
        UpgradeSupplyPricesInCrossTable()

        ' The cursor is restored only on success. If any table throws, this line is skipped and
        ' the cursor stays as it was.
        Me.Cursor = Cursors.Default
        MsgBox("Upgrade completed successfully!" & vbLf & "The software will restart now, in order for these changes to take effect.", vbOKOnly, "Information")
        ' This calls Form1's Button5 click handler directly, with Nothing as the sender and a new
        ' EventArgs, so it runs without any real button click.
        Form1.Button5_Click(Nothing, New EventArgs)
        ' Application.Restart closes the application and starts a new instance, so the remaining
        ' calls on the nested chain above this one do nothing more of note.
        Application.Restart()
    End Sub
#End Region
#End Region
End Class
