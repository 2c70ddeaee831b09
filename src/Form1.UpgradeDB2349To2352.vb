' Schema upgrades for the application's password-protected SQLite databases: the shared database
' at Module1.dbpath and a local PM.db3 in the program's startup folder. Each method opens its own
' connection, prepares every statement, and then runs them one at a time in order. Each statement
' sits in its own Try whose Catch discards the exception, so a failed step never stops the later
' ones. Each method ends by writing a version string into Setup.dbver: "2.349", "2.352" or
' "2.356". Tables are widened by a rebuild: rename the old table, create the new shape, copy the
' shared columns across, then drop the old table.
Imports cipeinet
Imports System.Data.SQLite
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "Database Upgrades"
    ''' <summary>
    ''' Adds the MercuryPay2 table to the shared database and stamps the version "2.349".
    ''' </summary>
    Private Sub ExecuteUpgradeDB2349()
        Dim cn As New SQLiteConnection("Data Source=" & Module1.dbpath & ";Password=YOUR_DB_PASSWORD")
        ' TerminalID and TerminalSerial form a composite key, so two rows may share a TerminalID
        ' if their serials differ. If the table already exists, the CREATE throws and the
        ' exception is discarded.
        Dim create As String = "CREATE TABLE MercuryPay2 (TerminalID text NOT NULL DEFAULT 'none', TerminalSerial text NOT NULL DEFAULT 'none', ApiKey text NOT NULL DEFAULT 'none', ApiPassword text NOT NULL DEFAULT 'none', PRIMARY KEY('TerminalID','TerminalSerial'))"
        Dim cmd As New SQLiteCommand(create, cn)

        ' There is no WHERE clause, so every row in Setup gets the new dbver.
        Dim updatedbver As String = "UPDATE Setup SET dbver = @dbver"
        Dim ucmd As New SQLiteCommand(updatedbver, cn)
        ucmd.Parameters.AddWithValue("@dbver", "2.349")

        ' The open is outside any Try. If it fails, the exception goes to the caller before any
        ' statement has run.
        cn.Open()
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ' This runs even when the CREATE failed, so a database that already has MercuryPay2 is
            ' still stamped "2.349".
            ucmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Copies the MercuryPay and chargeitpro rows from the shared database into the local PM.db3.
    ''' It then applies the same MercuryPay2 creation and "2.349" stamp to the local file.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2349Local()
        Dim cn2 As SQLiteConnection
        Dim cnServer As New SQLiteConnection("Data Source=" & Module1.dbpath & ";Password=YOUR_DB_PASSWORD")
        ' The local file sits in Application.StartupPath and uses the same password as the shared
        ' database.
        Dim cn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\" & "PM.db3;Password=YOUR_DB_PASSWORD")
        cnServer.Open()
        cn.Open()
        Dim SelectSet As String = "SELECT userID,[password],MerchantID,SecureDevice,PADType,COMPort,NETePayHost,GIFTePayHost,ConnectTimeout,RepsonseTimeout,ShowDialogs,KeyedTransaction FROM MercuryPay"
        Dim selcmd As New SQLiteCommand(SelectSet, cnServer)
        ' Both readers stay open on cnServer at the same time. They only read, and all inserts go
        ' through the separate local connection cn.
        Dim dr As SQLiteDataReader = selcmd.ExecuteReader

        Dim SelectSetchargeitpro As String = "SELECT UserID,[password],Setup FROM chargeitpro"
        Dim selcmdchargeitpro As New SQLiteCommand(SelectSetchargeitpro, cnServer)
        Dim drchargeitpro As SQLiteDataReader = selcmdchargeitpro.ExecuteReader

        ' Each shared row becomes one INSERT on the local file. Fields read with ToString turn a
        ' DBNull into an empty string, so a NULL MerchantID arrives locally as "".
        While dr.Read
            Dim UpDateMercuryPay As String = "INSERT INTO MercuryPay (userID,[password],MerchantID,SecureDevice,PADType,COMPort,NETePayHost,GIFTePayHost,ConnectTimeout,RepsonseTimeout,ShowDialogs,KeyedTransaction) VALUES (@UserID, @password, @MerchantID, @SecureDevice, @PADType, @COMPort, @NETePayHost, @GIFTePayHost, @ConnectTimeout, @RepsonseTimeout, @ShowDialogs, @KeyedTransaction)"
            Dim ucmd As New SQLiteCommand(UpDateMercuryPay, cn)
            ucmd.Parameters.AddWithValue("@UserID", dr("UserID").ToString)
            ucmd.Parameters.AddWithValue("@password", dr("password").ToString)
            ucmd.Parameters.AddWithValue("@MerchantID", dr("MerchantID").ToString)
            ucmd.Parameters.AddWithValue("@SecureDevice", dr("SecureDevice").ToString)
            ucmd.Parameters.AddWithValue("@PADType", dr("PADType").ToString)
            ' COMPort, ShowDialogs and KeyedTransaction are passed as raw values rather than
            ' strings. This keeps their stored type, and a DBNull stays a NULL.
            ucmd.Parameters.AddWithValue("@COMPort", dr("COMPort"))
            ucmd.Parameters.AddWithValue("@NETePayHost", dr("NETePayHost").ToString)
            ucmd.Parameters.AddWithValue("@GIFTePayHost", dr("GIFTePayHost").ToString)
            ucmd.Parameters.AddWithValue("@ConnectTimeout", dr("ConnectTimeout").ToString)
            ucmd.Parameters.AddWithValue("@RepsonseTimeout", dr("RepsonseTimeout").ToString)
            ucmd.Parameters.AddWithValue("@ShowDialogs", dr("ShowDialogs"))
            ucmd.Parameters.AddWithValue("@KeyedTransaction", dr("KeyedTransaction"))
            Try
                ' A failed insert only skips that row and the loop moves on. A failure here could
                ' be a row the local table's constraints reject, or a local table that does not
                ' exist.
                ucmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End While

        ' The chargeitpro rows are copied only after every MercuryPay row has been read, using the
        ' same skip-on-failure rule.
        While drchargeitpro.Read
            Dim UpdateSetup As String = "INSERT INTO chargeitpro (UserID,[password],Setup) VALUES (@UserID,@password,@Setup)"
            Dim ucmd As New SQLiteCommand(UpdateSetup, cn)
            ucmd.Parameters.AddWithValue("@UserID", drchargeitpro("UserID").ToString)
            ucmd.Parameters.AddWithValue("@password", drchargeitpro("password").ToString)
            ucmd.Parameters.AddWithValue("@Setup", drchargeitpro("Setup").ToString)

            Try
                ucmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End While
        ' The readers are closed before the connection they read from is closed.
        dr.Close()
        drchargeitpro.Close()
        cnServer.Close()
        cn.Close()
        ' cn2 points at the same local file as cn. It is opened only after cn has closed.
        cn2 = New SQLiteConnection("Data Source=" & Application.StartupPath & "\" & "PM.db3;Password=YOUR_DB_PASSWORD")

        ' This is the same DDL as in ExecuteUpgradeDB2349, so both databases end up with an
        ' identical MercuryPay2.
        Dim create As String = "CREATE TABLE MercuryPay2 (TerminalID text NOT NULL DEFAULT 'none', TerminalSerial text NOT NULL DEFAULT 'none', ApiKey text NOT NULL DEFAULT 'none', ApiPassword text NOT NULL DEFAULT 'none', PRIMARY KEY('TerminalID','TerminalSerial'))"
        Dim cmd As New SQLiteCommand(create, cn2)

        Dim updatedbver As String = "UPDATE Setup SET dbver = @dbver"
        Dim ucmd2 As New SQLiteCommand(updatedbver, cn2)
        ucmd2.Parameters.AddWithValue("@dbver", "2.349")


        cn2.Open()
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ucmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn2.Close()
    End Sub


    ''' <summary>
    ''' Adds the emailSetup table with one starter row to the shared database, rebuilds Customer
    ''' with a new Carrier column, and stamps "2.352".
    ''' </summary>
    Private Sub ExecuteUpgradeDB235()
        Dim cn As New SQLiteConnection("Data Source=" & Module1.dbpath & ";Password=YOUR_DB_PASSWORD")
        Dim create As String = "CREATE TABLE emailSetup (email text NOT NULL DEFAULT 'none', server text NOT NULL DEFAULT 'none', port text NOT NULL DEFAULT 'none', username text NOT NULL DEFAULT 'none', password text NOT NULL DEFAULT 'none', ssl logical NOT NULL DEFAULT '0')"
        Dim cmd As New SQLiteCommand(create, cn)
        ' Only email is supplied, so the single starter row takes the column defaults for the
        ' rest: server, port, username and password become 'none', and ssl becomes 0.
        Dim insert As String = "INSERT INTO emailSetup (email) VALUES (@email)"
        Dim cmd2 As New SQLiteCommand(insert, cn)
        cmd2.Parameters.AddWithValue("@email", "none")
        ' First step of the Customer rebuild. The existing data is kept under CustomerOld until
        ' the copy into the new Customer has succeeded.
        Dim change As String = "ALTER TABLE Customer RENAME TO CustomerOld"
        Dim cmd3 As New SQLiteCommand(change, cn)
        'customer table

        Dim create4 As String = "CREATE TABLE Customer (FName text NOT NULL DEFAULT 'none', LName text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', SpecialsSent logical NOT NULL DEFAULT '0', CustomerID integer primary key NOT NULL DEFAULT '0', Address text NOT NULL DEFAULT 'none', MI text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Country text NOT NULL DEFAULT 'none', cell text NOT NULL DEFAULT 'none', work text NOT NULL DEFAULT 'none', Birthdate text NOT NULL DEFAULT 'none', picture text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', comment2 text NOT NULL DEFAULT 'none', comment3 text NOT NULL DEFAULT 'none', Carrier text NOT NULL DEFAULT 'none')"
        ' The new Customer has the same columns as before plus Carrier. CustomerID is declared as
        ' integer primary key, which makes it the SQLite rowid.
        Dim cmd4 As New SQLiteCommand(create4, cn)

        ' The copy lists 19 columns and leaves out Carrier. Every copied customer therefore gets
        ' Carrier = 'none', while CustomerID values are carried over unchanged. An INSERT ...
        ' SELECT is a single statement, so one failing row makes the whole copy fail.
        Dim insert4 As String = "INSERT INTO Customer (FName, Lname, home, SpecialsSent, customerid, Address, MI, city, State, Zip, Country, Cell, Work, Birthdate, picture, email, comments, comment2, comment3) SELECT FName, Lname, home, SpecialsSent, customerid, Address, MI, city, State, Zip, Country, Cell, Work, Birthdate, picture, email, comments, comment2, comment3 FROM CustomerOld"
        Dim cmd5 As New SQLiteCommand(insert4, cn)

        Dim del4 As String = "DROP TABLE CustomerOld"
        Dim cmd6 As New SQLiteCommand(del4, cn)

        Dim updatedbver As String = "UPDATE Setup SET dbver = @dbver"
        Dim ucmd2 As New SQLiteCommand(updatedbver, cn)
        ucmd2.Parameters.AddWithValue("@dbver", "2.352")


        ' The steps run in order on one connection. Each step runs whether or not the one before
        ' it succeeded, except the drop, which runs only after a successful copy.
        cn.Open()
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmd3.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Dim copied As Boolean = False
        Try

            ' The copy can fail in two ways. CustomerOld may be missing because the rename failed.
            ' Or an old row may hold a NULL in a column the new table declares NOT NULL, since
            ' defaults do not replace explicit NULLs. In either case copied stays False and the
            ' old data is left in place.
            cmd5.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try
        Try

            If copied Then cmd6.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ' The stamp runs whether or not the rebuild succeeded.
            ucmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Applies the same emailSetup creation, Customer rebuild and "2.352" stamp to the local
    ''' PM.db3. The statements and their order are the same as in ExecuteUpgradeDB235.
    ''' </summary>
    Private Sub ExecuteUpgradeDB235Local()
        Dim cn2 As New SQLiteConnection("Data Source=" & Application.StartupPath & "\" & "PM.db3;Password=YOUR_DB_PASSWORD")
        Dim create As String = "CREATE TABLE emailSetup (email text NOT NULL DEFAULT 'none', server text NOT NULL DEFAULT 'none', port text NOT NULL DEFAULT 'none', username text NOT NULL DEFAULT 'none', password text NOT NULL DEFAULT 'none', ssl logical NOT NULL DEFAULT '0')"
        Dim cmd As New SQLiteCommand(create, cn2)
        Dim insert As String = "INSERT INTO emailSetup (email) VALUES (@email)"
        Dim cmd2 As New SQLiteCommand(insert, cn2)
        cmd2.Parameters.AddWithValue("@email", "none")
        Dim change As String = "ALTER TABLE Customer RENAME TO CustomerOld"
        Dim cmd3 As New SQLiteCommand(change, cn2)
        'customer table

        Dim create4 As String = "CREATE TABLE Customer (FName text NOT NULL DEFAULT 'none', LName text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', SpecialsSent logical NOT NULL DEFAULT '0', CustomerID integer primary key NOT NULL DEFAULT '0', Address text NOT NULL DEFAULT 'none', MI text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Country text NOT NULL DEFAULT 'none', cell text NOT NULL DEFAULT 'none', work text NOT NULL DEFAULT 'none', Birthdate text NOT NULL DEFAULT 'none', picture text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', comment2 text NOT NULL DEFAULT 'none', comment3 text NOT NULL DEFAULT 'none', Carrier text NOT NULL DEFAULT 'none')"
        Dim cmd4 As New SQLiteCommand(create4, cn2)

        Dim insert4 As String = "INSERT INTO Customer (FName, Lname, home, SpecialsSent, customerid, Address, MI, city, State, Zip, Country, Cell, Work, Birthdate, picture, email, comments, comment2, comment3) SELECT FName, Lname, home, SpecialsSent, customerid, Address, MI, city, State, Zip, Country, Cell, Work, Birthdate, picture, email, comments, comment2, comment3 FROM CustomerOld"
        Dim cmd5 As New SQLiteCommand(insert4, cn2)

        Dim del4 As String = "DROP TABLE CustomerOld"
        Dim cmd6 As New SQLiteCommand(del4, cn2)

        Dim updatedbver As String = "UPDATE Setup SET dbver = @dbver"
        Dim ucmd2 As New SQLiteCommand(updatedbver, cn2)
        ucmd2.Parameters.AddWithValue("@dbver", "2.352")


        cn2.Open()
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmd3.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' As in the shared upgrade, CustomerOld is dropped only if the copy into the new Customer
        ' succeeded.
        Dim copied As Boolean = False
        Try

            cmd5.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try
        Try

            If copied Then cmd6.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ' This stamps the local Setup rows with "2.352" even if the Customer rebuild failed.
            ucmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn2.Close()
    End Sub

    ''' <summary>
    ''' On the shared database, this creates four AutomatedSales tables, rebuilds Inventory and
    ''' Setup with extra columns, then stamps "2.356" and resets Pass.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2352()
        Dim cn As New SQLiteConnection("Data Source=" & Module1.dbpath & ";Password=YOUR_DB_PASSWORD")
        ' None of the four sale tables has a key. AutomatedSalesDate, AutomatedSalesTime and
        ' AutomatedSalesDay relate to AutomatedSales only through a matching SaleName text value.
        Dim createSales As String = "CREATE TABLE AutomatedSales (SaleName text NOT NULL DEFAULT 'none', BuyQty real NOT NULL DEFAULT '0', GetPercentageOff  real NOT NULL DEFAULT '0')"
        Dim cmdSales As New SQLiteCommand(createSales, cn)
        ' These four are declared without New and assigned once the Setup statements are built
        ' further down.
        Dim cmdCreateSetup, cmdCopySetup, cmdDropSetup, ucmd As SQLiteCommand

        Dim createSalesDate As String = "CREATE TABLE AutomatedSalesDate (SaleName text NOT NULL DEFAULT 'none', SaleDate text NOT NULL DEFAULT 'none')"
        Dim cmdSalesDate As New SQLiteCommand(createSalesDate, cn)

        Dim createSalesTime As String = "CREATE TABLE AutomatedSalesTime (SaleName text NOT NULL DEFAULT 'none', SaleTime text NOT NULL DEFAULT 'none')"
        Dim cmdSalesTime As New SQLiteCommand(createSalesTime, cn)

        Dim createSalesDay As String = "CREATE TABLE AutomatedSalesDay (SaleName text NOT NULL DEFAULT 'none', SaleDay text NOT NULL DEFAULT 'none')"
        Dim cmdSalesDay As New SQLiteCommand(createSalesDay, cn)

        'inventory table
        Dim renameInventory As String = "ALTER TABLE Inventory RENAME TO InventoryOld"
        Dim cmdRenameInventory As New SQLiteCommand(renameInventory, cn)

        ' The new Inventory adds the AutomatedSale column and makes ItemID the primary key.
        Dim createInventory As String = "CREATE TABLE Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', TrackSerial logical NOT NULL DEFAULT '0', AutomatedSale text NOT NULL DEFAULT 'none', PRIMARY KEY('ItemID'))"
        Dim cmdCreateInventory As New SQLiteCommand(createInventory, cn)

        ' The copy lists 24 columns and leaves out AutomatedSale, so each copied item gets
        ' AutomatedSale = 'none'. Because ItemID is now the primary key, two old rows with the
        ' same ItemID make the whole copy fail, and InventoryOld is then kept.
        Dim copyInventory As String = "INSERT INTO Inventory (ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem, TrackSerial) SELECT ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem, TrackSerial FROM InventoryOld"
        Dim cmdCopyInventory As New SQLiteCommand(copyInventory, cn)

        Dim dropInventory As String = "DROP TABLE InventoryOld"
        Dim cmdDropInventory As New SQLiteCommand(dropInventory, cn)

        'setup table
        Dim renameSetup As String = "ALTER TABLE Setup RENAME TO SetupOld"
        Dim cmdRenameSetup As New SQLiteCommand(renameSetup, cn)

        ' Compared with the copy below, the new Setup adds email, securityquestion and
        ' securityanswer. Each gets 'none' for copied rows.
        cmdCreateSetup = New SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', NetworkingMode text NOT NULL DEFAULT 'Sqlite', DBHost text NOT NULL DEFAULT 'none', DBName text NOT NULL DEFAULT 'none', DBPort text NOT NULL DEFAULT 'none', DBUser text NOT NULL DEFAULT 'none', DBPassword text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', securityquestion text NOT NULL DEFAULT 'none', securityanswer text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.341')", cn)

        ' DBver is in the copy list, so a copied row keeps its old version string. The '2.341'
        ' default applies only to rows inserted without a DBver.
        cmdCopySetup = New SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, NetworkingMode, DBHost, DBName, DBPort, DBUser, DBPassword, DBver) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, NetworkingMode, DBHost, DBName, DBPort, DBUser, DBPassword, DBver FROM SetupOld", cn)

        cmdDropSetup = New SQLiteCommand("DROP TABLE SetupOld", cn)
        ' There is no WHERE clause. Every Setup row gets dbver "2.356" and Pass '0'. For example,
        ' a row copied with DBver '2.352' and Pass 'abc' ends as '2.356' and '0'.
        ucmd = New SQLiteCommand("UPDATE Setup SET dbver = @dbver, pass = '0'", cn)
        ucmd.Parameters.AddWithValue("@dbver", "2.356")

        ' All Inventory steps finish before the Setup rebuild starts, and the version stamp comes
        ' last.
        cn.Open()
        Try

            cmdSales.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmdSalesDate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmdSalesTime.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmdSalesDay.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmdRenameInventory.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmdCreateInventory.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' Guards the InventoryOld drop, so existing items are never removed unless the copy
        ' succeeded.
        Dim copiedInventory As Boolean = False
        Try

            cmdCopyInventory.ExecuteNonQuery()
            copiedInventory = True
        Catch ex As Exception

        End Try
        Try

            If copiedInventory Then cmdDropInventory.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ' If this rename fails, SetupOld does not exist. The copy that follows then fails,
            ' the drop is skipped, and the stamp still runs against the old Setup.
            cmdRenameSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            cmdCreateSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' Same guard for SetupOld: its rows survive unless the copy into the new Setup succeeded.
        Dim copiedSetup As Boolean = False
        Try

            cmdCopySetup.ExecuteNonQuery()
            copiedSetup = True
        Catch ex As Exception

        End Try
        Try

            If copiedSetup Then cmdDropSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ' If the Setup copy failed after the new table was created, the new Setup is empty.
            ' This UPDATE then changes zero rows.
            ucmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' The connection is closed only on this normal path. An exception from cn.Open leaves the
        ' method before any statement has run.
        cn.Close()

    End Sub
#End Region

End Class
