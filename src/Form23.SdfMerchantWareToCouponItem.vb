' Copies eleven tables, one per method, from the encrypted SQL Server Compact file pm.sdf into the
' SQLite file PM.db3, both in the startup folder, then empties each copied source table. Each
' method reads its source table through a data reader and sends every row into a parameterized
' INSERT. It adds the copied rows to the shared counter k, shows the total in Label11, then shows
' a message box and calls the next method. The tables therefore run strictly from MerchantWare
' through CouponItem before control passes to CouponLinesSDF. No method catches exceptions, so a
' failure stops the chain at that table once Finally has closed its reader and connections.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlServerCe
Imports System.Data.SQLite


Partial Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table 14 of the chain. The source column Key is written into the destination column Key1,
    ''' the only column renamed among the tables in this file.
    ''' </summary>
    Private Sub MerchantWareSDF()
        ' Both files are found through Application.StartupPath, so this reads whichever pm.sdf and
        ' PM.db3 sit beside the running executable.
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM MerchantWare", connectione)
        ' The reader and the SQLite connection start as Nothing before Try, so Finally can tell
        ' whether they were created when Open or ExecuteReader throws.
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        ' The reader stays open for the rest of the method and is closed only in Finally, after
        ' the source DELETE has already run.
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        ' The source DELETE is only built here. It runs after the commit, so rows leave pm.sdf
        ' only once the copy has succeeded, and a later run of this method then finds the table
        ' empty and copies nothing.
        cmdedelete = New SqlCeCommand("DELETE FROM MerchantWare", connectione)

        ' The inserts run in one transaction that commits after the loop, so a failure partway
        ' leaves none of them in PM.db3 while the source still holds every row.
        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            ' Using disposes each per-row command. The parameter names must match the INSERT, and
            ' the reader column names must exist in the source table; a missing column makes the
            ' lookup throw, which ends the chain here.
            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO MerchantWare (accountname,SiteID,Key1,ForcedDuplicates) VALUES (@accountname, @SiteID, @Key1, @ForcedDuplicates)", connectionr, trans)
                cmdr.Parameters.AddWithValue("@accountname", repe("accountname"))
                cmdr.Parameters.AddWithValue("@SiteID", repe("SiteID"))
                cmdr.Parameters.AddWithValue("@Key1", repe("Key"))
                cmdr.Parameters.AddWithValue("@ForcedDuplicates", repe("ForcedDuplicates"))


                cmdr.ExecuteNonQuery()
            End Using
            ' No method in this file resets k, so it counts rows across all tables. For example,
            ' if k is 120 on entry and MerchantWare has 3 rows, Label11 ends up reading "Status:
            ' 123 records copied...".
            k = k + 1
        Loop
        trans.Commit()
        ' With an empty source table the loop never runs, the empty transaction commits, Label11
        ' shows the unchanged total, and the DELETE removes nothing.
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        ' The reader is closed before its SQL CE connection and the SQLite connection is closed
        ' last. This also runs when an exception is leaving the method.
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        ' This is reached only when the Try block finished without an exception. The modal box
        ' blocks until it is dismissed, and the next table starts after that.
        MsgBox("Table 14 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        ' Each method calls the next one instead of returning to a driver, so every table adds one
        ' more frame to the call stack.
        PCChargeSDF()
    End Sub

    ''' <summary>
    ''' Table 15 copies nine columns, including password, which is bracketed in the INSERT so it is
    ''' read as a column name.
    ''' </summary>
    Private Sub PCChargeSDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM PCCharge", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM PCCharge", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        ' The transaction is begun here and committed after the loop; the source DELETE runs only
        ' after that commit.
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            ' A column missing from either schema makes this insert or the reader lookup throw.
            ' The missing space before VALUES still parses in SQLite.
            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO PCCharge (UserID,[password],IPaddress,port,processor,MerchantNum,swipetimeout,usbdevice, activated)VALUES (@UserID, @password, @IPaddress, @port, @processor, @MerchantNum, @swipetimeout, @usbdevice, @activated)", connectionr)
                cmdr.Parameters.AddWithValue("@UserID", repe("UserID"))
                cmdr.Parameters.AddWithValue("@password", repe("password"))
                cmdr.Parameters.AddWithValue("@IPaddress", repe("IPaddress"))
                cmdr.Parameters.AddWithValue("@port", repe("port"))
                cmdr.Parameters.AddWithValue("@processor", repe("processor"))
                cmdr.Parameters.AddWithValue("@MerchantNum", repe("MerchantNum"))
                cmdr.Parameters.AddWithValue("@swipetimeout", repe("swipetimeout"))
                cmdr.Parameters.AddWithValue("@usbdevice", repe("usbdevice"))
                cmdr.Parameters.AddWithValue("@activated", repe("activated"))

                cmdr.ExecuteNonQuery()
            End Using
            ' The shared total keeps growing; it continues from whatever MerchantWareSDF left in
            ' k.
            k = k + 1
        Loop
        trans.Commit()
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        ' This message appears only if this table's copy and source delete both completed.
        MsgBox("Table 15 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        refundsSDF()
    End Sub

    ''' <summary>
    ''' Table 16 copies Date, Amount and invoiceid. Date is bracketed in the INSERT so it is read as
    ''' a column name.
    ''' </summary>
    Private Sub refundsSDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM Refunds", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM Refunds", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO Refunds ([Date],Amount,invoiceid) VALUES (@Date, @Amount, @invoiceid)", connectionr)
                ' Values pass through as the reader returns them, so a NULL in the source arrives
                ' as DBNull and is bound as NULL.
                cmdr.Parameters.AddWithValue("@Date", repe("Date"))
                cmdr.Parameters.AddWithValue("@Amount", repe("Amount"))
                cmdr.Parameters.AddWithValue("@invoiceid", repe("invoiceid"))


                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        ' The commit comes before the source DELETE, so a failed copy leaves every Refunds row
        ' still in pm.sdf.
        trans.Commit()
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 16 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        XCHARGESDF()
    End Sub

    ''' <summary>
    ''' Table 17 copies four columns, UserID, password, MerchantID and xcpath, using the same
    ''' transaction-then-delete order as the tables before it.
    ''' </summary>
    Private Sub XCHARGESDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM XCHARGE", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM XCHARGE", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            ' Any extra columns in the source XCHARGE table are read by SELECT * but ignored,
            ' because only these four are bound.
            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO XCHARGE (UserID,[password],MerchantID,xcpath) VALUES (@UserID, @password, @MerchantID, @xcpath)", connectionr)
                cmdr.Parameters.AddWithValue("@UserID", repe("UserID"))
                cmdr.Parameters.AddWithValue("@password", repe("password"))
                cmdr.Parameters.AddWithValue("@MerchantID", repe("MerchantID"))
                cmdr.Parameters.AddWithValue("@xcpath", repe("xcpath"))


                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        trans.Commit()
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 17 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        ' Hands off to setup2SDF, which breaks the pattern by clearing its destination table and
        ' opening no transaction.
        setup2SDF()
    End Sub

    ''' <summary>
    ''' Table 18. Unlike most tables here, it opens no transaction and first empties setup2 in
    ''' PM.db3, so the rows read from pm.sdf replace the existing ones there instead of being added.
    ''' </summary>
    Private Sub setup2SDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM setup2", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM setup2", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()

        ''Delete memory
        Dim cmdsdelete As SQLiteCommand = New SQLiteCommand("DELETE FROM setup2", connectionr)
        ' The destination is cleared before any insert. Without a transaction each insert commits
        ' on its own, so a failure partway leaves PM.db3 with only the rows inserted so far.
        ' pm.sdf still holds all of them because its DELETE never ran.
        cmdsdelete.ExecuteNonQuery()

        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO setup2 (DateFormat,PostTaxInsertion,ReceiptFontName,ReceiptFontSize,ReceiptLogo,ReceiptBarcode,ReceiptCustomerName,ReceiptCustomerAddress,ReceiptCustomerPhone) VALUES (@DateFormat, @PostTaxInsertion, @ReceiptFontName, @ReceiptFontSize, @ReceiptLogo, @ReceiptBarcode, @ReceiptCustomerName, @ReceiptCustomerAddress, @ReceiptCustomerPhone)", connectionr)
                cmdr.Parameters.AddWithValue("@DateFormat", repe("DateFormat"))
                cmdr.Parameters.AddWithValue("@PostTaxInsertion", repe("PostTaxInsertion"))
                cmdr.Parameters.AddWithValue("@ReceiptFontName", repe("ReceiptFontName"))
                cmdr.Parameters.AddWithValue("@ReceiptFontSize", repe("ReceiptFontSize"))
                cmdr.Parameters.AddWithValue("@ReceiptLogo", repe("ReceiptLogo"))
                cmdr.Parameters.AddWithValue("@ReceiptBarcode", repe("ReceiptBarcode"))
                cmdr.Parameters.AddWithValue("@ReceiptCustomerName", repe("ReceiptCustomerName"))
                cmdr.Parameters.AddWithValue("@ReceiptCustomerAddress", repe("ReceiptCustomerAddress"))
                cmdr.Parameters.AddWithValue("@ReceiptCustomerPhone", repe("ReceiptCustomerPhone"))

                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        ' No Commit is needed, since each INSERT has already committed separately.
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 18 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        setup3SDF()
    End Sub

    ''' <summary>
    ''' Table 19 uses the same clear-then-copy pattern as setup2SDF, for the menu and page columns
    ''' and the seven bp and seven Button columns.
    ''' </summary>
    Private Sub setup3SDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM setup3", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM setup3", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()

        ''Delete memory
        Dim cmdsdelete As SQLiteCommand = New SQLiteCommand("DELETE FROM setup3", connectionr)
        ' Emptying setup3 in PM.db3 first means the copied rows replace any rows already there
        ' instead of being added to them.
        cmdsdelete.ExecuteNonQuery()

        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO setup3 (menu,page,bp1,bp2,bp3,bp4,bp5,bp6,bp7,Button1,Button2,Button3,Button4,Button5,Button6,Button7) VALUES (@menu, @page, @bp1, @bp2, @bp3, @bp4, @bp5, @bp6, @bp7, @Button1, @Button2, @Button3, @Button4, @Button5, @Button6, @Button7)", connectionr)
                cmdr.Parameters.AddWithValue("@menu", repe("menu"))
                cmdr.Parameters.AddWithValue("@page", repe("page"))
                cmdr.Parameters.AddWithValue("@bp1", repe("bp1"))
                cmdr.Parameters.AddWithValue("@bp2", repe("bp2"))
                cmdr.Parameters.AddWithValue("@bp3", repe("bp3"))
                cmdr.Parameters.AddWithValue("@bp4", repe("bp4"))
                cmdr.Parameters.AddWithValue("@bp5", repe("bp5"))
                cmdr.Parameters.AddWithValue("@bp6", repe("bp6"))
                cmdr.Parameters.AddWithValue("@bp7", repe("bp7"))
                cmdr.Parameters.AddWithValue("@Button1", repe("Button1"))
                cmdr.Parameters.AddWithValue("@Button2", repe("Button2"))
                cmdr.Parameters.AddWithValue("@Button3", repe("Button3"))
                cmdr.Parameters.AddWithValue("@Button4", repe("Button4"))
                cmdr.Parameters.AddWithValue("@Button5", repe("Button5"))
                cmdr.Parameters.AddWithValue("@Button6", repe("Button6"))
                cmdr.Parameters.AddWithValue("@Button7", repe("Button7"))

                cmdr.ExecuteNonQuery()
            End Using
            ' Every setup3 row counts once toward k, whatever its number of button columns.
            k = k + 1
        Loop
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        ' The chain reaches this message only after the source setup3 rows have been deleted.
        MsgBox("Table 19 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        ChargeItProSDF()
    End Sub

    ''' <summary>
    ''' Table 20 copies UserID, password and Setup, returning to the transaction-then-delete
    ''' pattern.
    ''' </summary>
    Private Sub ChargeItProSDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM ChargeItPro", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM ChargeItPro", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO ChargeItPro (UserID,[password],Setup) VALUES (@UserID,@password,@Setup)", connectionr)
                cmdr.Parameters.AddWithValue("@UserID", repe("UserID"))
                cmdr.Parameters.AddWithValue("@password", repe("password"))
                cmdr.Parameters.AddWithValue("@Setup", repe("Setup"))

                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        ' Only after this commit does the source ChargeItPro DELETE run, keeping pm.sdf intact if
        ' any insert fails.
        trans.Commit()
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 20 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        CouponClassSDF()
    End Sub

    ''' <summary>
    ''' Table 21 is the first of four coupon tables. Each pairs cpncode with one other column and is
    ''' copied the same way.
    ''' </summary>
    Private Sub CouponClassSDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM CouponClass", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM CouponClass", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        ' The destination CouponClass is not cleared first, so rows already in PM.db3 stay
        ' alongside the newly inserted ones.
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO CouponClass (cpncode,Class) VALUES (@cpncode,@Class)", connectionr)
                cmdr.Parameters.AddWithValue("@cpncode", repe("cpncode"))
                cmdr.Parameters.AddWithValue("@Class", repe("Class"))

                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        ' An exception before this point means the commit is never reached and the source rows are
        ' not deleted.
        trans.Commit()
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 21 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        CouponDateSDF()
    End Sub

    ''' <summary>
    ''' Table 22 pairs cpncode with CpnDate.
    ''' </summary>
    Private Sub CouponDateSDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM CouponDate", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM CouponDate", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        ' As with the other coupon tables, all inserts for this table share one transaction that
        ' commits after the loop.
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO CouponDate (cpncode,CpnDate) VALUES (@cpncode,@CpnDate)", connectionr)
                cmdr.Parameters.AddWithValue("@cpncode", repe("cpncode"))
                cmdr.Parameters.AddWithValue("@CpnDate", repe("CpnDate"))

                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        trans.Commit()
        ' The status line shows the running total across all tables so far, not this table's row
        ' count.
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 22 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        CouponDaySDF()
    End Sub

    ''' <summary>
    ''' Table 23 pairs cpncode with CpnDay.
    ''' </summary>
    Private Sub CouponDaySDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM CouponDay", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        cmdedelete = New SqlCeCommand("DELETE FROM CouponDay", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO CouponDay (cpncode,CpnDay) VALUES (@cpncode,@CpnDay)", connectionr)
                cmdr.Parameters.AddWithValue("@cpncode", repe("cpncode"))
                cmdr.Parameters.AddWithValue("@CpnDay", repe("CpnDay"))

                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        trans.Commit()
        ' An empty CouponDay table leaves this total unchanged, but the chain still continues to
        ' the next table.
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 23 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        CouponItemSDF()
    End Sub

    ''' <summary>
    ''' Table 24 pairs cpncode with Item.
    ''' </summary>
    Private Sub CouponItemSDF()
        Dim connectione As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf" & ";Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmde As New SqlCeCommand("SELECT * FROM CouponItem", connectione)
        Dim repe As SqlCeDataReader = Nothing
        Dim connectionr As SQLiteConnection = Nothing
        Try
        connectione.Open()
        repe = cmde.ExecuteReader

        ''Delete memory
        Dim cmdedelete As SqlCeCommand
        ' Deleting these source rows after the commit means a second run of this method finds
        ' CouponItem empty in pm.sdf and inserts nothing.
        cmdedelete = New SqlCeCommand("DELETE FROM CouponItem", connectione)

        connectionr = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")
        connectionr.Open()
        Dim trans As SQLiteTransaction = connectionr.BeginTransaction()
        Do While repe.Read

            Using cmdr As SQLiteCommand = New SQLiteCommand("INSERT INTO CouponItem (cpncode,Item) VALUES (@cpncode,@Item)", connectionr)
                cmdr.Parameters.AddWithValue("@cpncode", repe("cpncode"))
                cmdr.Parameters.AddWithValue("@Item", repe("Item"))

                cmdr.ExecuteNonQuery()
            End Using
            k = k + 1
        Loop
        trans.Commit()
        Label11.Text = "Status: " & k & " records copied..."

        ''Delete memory
        cmdedelete.ExecuteNonQuery()

        Finally
        If repe IsNot Nothing Then repe.Close()
        connectione.Close()
        If connectionr IsNot Nothing Then connectionr.Close()
        End Try

        MsgBox("Table 24 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")

        ' Hands off to CouponLinesSDF, which carries the chain on past the last table in this
        ' file.
        CouponLinesSDF()
    End Sub

End Class
