Imports System
Imports VB = Microsoft.VisualBasic
Imports System.Data.SQLite
Imports System.Web.Mail
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.IO.File
Imports System.IO.FileStream
Imports System.Drawing.Printing


Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the BulkDeletion form only if the current login passes at least one of two checks: a
    ''' matching employee with pass14 set, or a match against managerpass in the first row of the
    ''' setup query. Both checks run every time, and either one is enough.
    ''' </summary>
    Private Sub BulkSalesDeletionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BulkSalesDeletionToolStripMenuItem.Click
        ' The connection string, table name and second query text are shared fields read after
        ' OpenEmployee and OpenSetupNT run, so these calls must stay ahead of the connections that
        ' follow them.
        OpenEmployee()
        ' result is a shared field reset here. The two checks below can only set it to True, never
        ' back to False, so the second check cannot undo a grant from the first.
        result = False
        Dim readfrom As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        ' A row matches only when EmpPass equals the login text and pass14 equals the bound True
        ' value. An employee with the right password but pass14 at 0 gives no row here.
        Dim mycommand As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass14 = @pass", readfrom)
        mycommand.Parameters.AddWithValue("@LogIn", LogIn)
        mycommand.Parameters.AddWithValue("@pass", True)
        readfrom.Open()
        Dim dr As SQLiteDataReader = mycommand.ExecuteReader()
        Dim dt As DataTable = New DataTable(TableString)
        dt.Load(dr)
        ' The rows are bound through BindingSource1, so its Count reports how many employee rows
        ' matched. One or more matches grants access.
        BindingSource1.DataSource = dt
        Dim p As DataRowView = CType(BindingSource1.Current, DataRowView)
        If BindingSource1.Count > 0 Then
            result = True
        End If
        dr.Close()
        readfrom.Close()

        OpenSetupNT()
        readfrom = New SQLiteConnection(SQLConnectionString)
        ' The second query's text comes from SqlCommandString rather than a literal, and its rows
        ' replace the employee rows in BindingSource1.
        mycommand = New SQLiteCommand(SqlCommandString, readfrom)
        readfrom.Open()
        dr = mycommand.ExecuteReader()
        dt = New DataTable(TableString)
        dt.Load(dr)
        BindingSource1.DataSource = dt
        ' After rebinding, Current is the first row of the setup result, so only that row's
        ' managerpass is compared.
        p = CType(BindingSource1.Current, DataRowView)
        ' For example, an employee whose pass14 is 0 fails the first check, but entering the
        ' managerpass value still sets result to True here.
        If p.Row("managerpass") = LogIn Then
            result = True
        End If
        dr.Close()
        readfrom.Close()
        ' Showing and activating brings the form to the front even if it is already open.
        If result = True Then
            BulkDeletion.Show()
            BulkDeletion.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds Employee in the database at dbpath to add the Pass14 column, then records version
    ''' 2.3481. The steps are rename, create, copy and drop, run on one connection with no
    ''' transaction, so each statement commits on its own.
    ''' </summary>
    Private Sub ExecuteUpgradeDB23481()
        Dim sqlite As SQLiteConnection
        sqlite = New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        Dim myalter As SQLiteCommand
        ' The rename comes first so the new table can take the name Employee while the old rows
        ' stay readable under EmployeeOld for the copy.
        myalter = New SQLiteCommand("ALTER TABLE Employee RENAME TO EmployeeOld", sqlite)

        Dim mycreate As SQLiteCommand
        ' The new layout has the same columns as the copy list plus Pass14, with the same not-null
        ' defaults.
        mycreate = New SQLiteCommand("CREATE TABLE Employee (EmpNumber text NOT NULL DEFAULT 'none', EmpFN text NOT NULL DEFAULT 'none', EmpLN text NOT NULL DEFAULT 'none', Hourly logical NOT NULL DEFAULT '0', Commision logical NOT NULL DEFAULT '0', Dednotes text NOT NULL DEFAULT 'none', Deduction1 real NOT NULL DEFAULT '0', Deduction2 real NOT NULL DEFAULT '0', Deduction3 real NOT NULL DEFAULT '0', Payrate real NOT NULL DEFAULT '0', EmpPass text NOT NULL DEFAULT 'none', Pass1 logical NOT NULL DEFAULT '0', Pass2 logical NOT NULL DEFAULT '0', Pass3 logical NOT NULL DEFAULT '0', Pass4 logical NOT NULL DEFAULT '0', Pass5 logical NOT NULL DEFAULT '0', Pass6 logical NOT NULL DEFAULT '0', Pass7 logical NOT NULL DEFAULT '0', Pass8 logical NOT NULL DEFAULT '0', Pass9 logical NOT NULL DEFAULT '0', Pass10 logical NOT NULL DEFAULT '0', Pass11 logical NOT NULL DEFAULT '0', Pass12 logical NOT NULL DEFAULT '0', Pass13 logical NOT NULL DEFAULT '0', Pass14 logical NOT NULL DEFAULT '0', Street text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', Cell text NOT NULL DEFAULT 'none', Hire text NOT NULL DEFAULT 'none', Birth text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', PRIMARY KEY('EmpNumber'))", sqlite)

        Dim mycopy As SQLiteCommand
        ' Pass14 is in neither column list, so every copied employee gets the default of 0. After
        ' this upgrade, no existing employee passes the pass14 test in
        ' BulkSalesDeletionToolStripMenuItem_Click until that flag is set.
        mycopy = New SQLiteCommand("INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, Hourly, Commision, Dednotes, Deduction1, Deduction2, Deduction3, Payrate, EmpPass, Pass1, Pass2, Pass3, Pass4, Pass5, Pass6, Pass7, Pass8, Pass9, Pass10, Pass11,  Pass12,Pass13, Street, City, State, Zip, Home, Cell, Hire, Birth, email, comments) SELECT EmpNumber, EmpFN , EmpLN , Hourly , Commision, Dednotes , Deduction1 , Deduction2 , Deduction3 , Payrate , EmpPass , Pass1 , Pass2 , Pass3 , Pass4 , Pass5 , Pass6 , Pass7 , Pass8 , Pass9 , Pass10 , Pass11 , Pass12, Pass13 , Street , City , State , Zip , Home , Cell , Hire , Birth , email , comments  FROM EmployeeOld", sqlite)

        Dim mydrop As SQLiteCommand
        mydrop = New SQLiteCommand("DROP TABLE EmployeeOld", sqlite)

        Dim myupdate As SQLiteCommand
        myupdate = New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqlite)
        myupdate.Parameters.AddWithValue("@dbver", "2.3481")

        ' copied starts False and turns True only after the copy returns, so any copy error leaves
        ' it False.
        Dim copied As Boolean = False
        ' Each step has its own empty Catch, so a failure, such as a table that already exists,
        ' does not stop the steps after it.
        sqlite.Open()
        Try
            myalter.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycreate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycopy.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try
        Try
            ' The drop depends on copied, so if the copy failed, EmployeeOld and its rows are kept
            ' instead of being lost.
            If copied Then mydrop.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' This update runs whatever the earlier steps did, so 2.3481 is recorded even if the
            ' rebuild did not complete. Having no WHERE clause, it sets dbver on every Setup row.
            myupdate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlite.Close()
    End Sub

    ''' <summary>
    ''' Applies the same Employee rebuild and 2.3481 version stamp as ExecuteUpgradeDB23481, but to
    ''' the PM.db3 file in the application's startup folder instead of dbpath.
    ''' </summary>
    Private Sub ExecuteUpgradeDB23481Local()
        Dim sqlite As SQLiteConnection
        ' Only this data source differs from the dbpath variant. Every command below is identical,
        ' so a change to either upgrade should be made in both.
        sqlite = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")

        Dim myalter As SQLiteCommand
        myalter = New SQLiteCommand("ALTER TABLE Employee RENAME TO EmployeeOld", sqlite)

        Dim mycreate As SQLiteCommand
        mycreate = New SQLiteCommand("CREATE TABLE Employee (EmpNumber text NOT NULL DEFAULT 'none', EmpFN text NOT NULL DEFAULT 'none', EmpLN text NOT NULL DEFAULT 'none', Hourly logical NOT NULL DEFAULT '0', Commision logical NOT NULL DEFAULT '0', Dednotes text NOT NULL DEFAULT 'none', Deduction1 real NOT NULL DEFAULT '0', Deduction2 real NOT NULL DEFAULT '0', Deduction3 real NOT NULL DEFAULT '0', Payrate real NOT NULL DEFAULT '0', EmpPass text NOT NULL DEFAULT 'none', Pass1 logical NOT NULL DEFAULT '0', Pass2 logical NOT NULL DEFAULT '0', Pass3 logical NOT NULL DEFAULT '0', Pass4 logical NOT NULL DEFAULT '0', Pass5 logical NOT NULL DEFAULT '0', Pass6 logical NOT NULL DEFAULT '0', Pass7 logical NOT NULL DEFAULT '0', Pass8 logical NOT NULL DEFAULT '0', Pass9 logical NOT NULL DEFAULT '0', Pass10 logical NOT NULL DEFAULT '0', Pass11 logical NOT NULL DEFAULT '0', Pass12 logical NOT NULL DEFAULT '0', Pass13 logical NOT NULL DEFAULT '0', Pass14 logical NOT NULL DEFAULT '0', Street text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', Cell text NOT NULL DEFAULT 'none', Hire text NOT NULL DEFAULT 'none', Birth text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', PRIMARY KEY('EmpNumber'))", sqlite)

        Dim mycopy As SQLiteCommand
        mycopy = New SQLiteCommand("INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, Hourly, Commision, Dednotes, Deduction1, Deduction2, Deduction3, Payrate, EmpPass, Pass1, Pass2, Pass3, Pass4, Pass5, Pass6, Pass7, Pass8, Pass9, Pass10, Pass11,  Pass12,Pass13, Street, City, State, Zip, Home, Cell, Hire, Birth, email, comments) SELECT EmpNumber, EmpFN , EmpLN , Hourly , Commision, Dednotes , Deduction1 , Deduction2 , Deduction3 , Payrate , EmpPass , Pass1 , Pass2 , Pass3 , Pass4 , Pass5 , Pass6 , Pass7 , Pass8 , Pass9 , Pass10 , Pass11 , Pass12, Pass13 , Street , City , State , Zip , Home , Cell , Hire , Birth , email , comments  FROM EmployeeOld", sqlite)

        Dim mydrop As SQLiteCommand
        mydrop = New SQLiteCommand("DROP TABLE EmployeeOld", sqlite)

        Dim myupdate As SQLiteCommand
        myupdate = New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqlite)
        myupdate.Parameters.AddWithValue("@dbver", "2.3481")


        ' The step order matches the dbpath variant: rename, create, copy, then a drop that
        ' depends on the copy, then the version update.
        Dim copied As Boolean = False
        sqlite.Open()
        Try
            myalter.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycreate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycopy.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try
        Try
            ' EmployeeOld is removed only after the copy has run without error.
            If copied Then mydrop.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' This runs even when earlier steps failed, and it stamps every Setup row with 2.3481.
            myupdate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlite.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds Setup and MerchantWARE in the database at dbpath to add new columns, then records
    ''' version 2.3483. Each table goes through rename, create, copy and drop, guarded by its own
    ''' copy flag.
    ''' </summary>
    Private Sub ExecuteUpgradeDB23483()
        Dim sqlite As SQLiteConnection
        sqlite = New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        Dim myalter As SQLiteCommand
        ' Setup is renamed first so the new table can take its name while the old row stays
        ' readable for the copy.
        myalter = New SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", sqlite)

        Dim mycreate As SQLiteCommand
        ' Compared with the copy list, the new layout adds NetworkingMode, DBHost, DBName, DBPort,
        ' DBUser and DBPassword, each with a not-null default.
        mycreate = New SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', NetworkingMode text NOT NULL DEFAULT 'Sqlite', DBHost text NOT NULL DEFAULT 'none', DBName text NOT NULL DEFAULT 'none', DBPort text NOT NULL DEFAULT 'none', DBUser text NOT NULL DEFAULT 'none', DBPassword text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.341')", sqlite)

        Dim mycopy As SQLiteCommand
        ' The six new columns are left out, so each copied row gets NetworkingMode 'Sqlite' and
        ' 'none' for the five DB fields. DBver is copied across and then overwritten by the update
        ' at the end.
        mycopy = New SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, DBver) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, DBver FROM SetupOld", sqlite)

        Dim mydrop As SQLiteCommand
        mydrop = New SQLiteCommand("DROP TABLE SetupOld", sqlite)

        Dim myalter2 As SQLiteCommand
        myalter2 = New SQLiteCommand("ALTER TABLE MerchantWARE RENAME TO MerchantWAREOld", sqlite)

        Dim mycreate2 As SQLiteCommand
        ' The new MerchantWARE layout adds TerminalID. It is keyed on SiteID, so copied rows with
        ' a duplicate SiteID would make the copy fail.
        mycreate2 = New SQLiteCommand("CREATE TABLE MerchantWARE (SiteID text NOT NULL DEFAULT 'none', AccountName text NOT NULL DEFAULT 'none', ForcedDuplicates logical NOT NULL DEFAULT '0', Key1 text NOT NULL DEFAULT 'none', Genius logical NOT NULL DEFAULT '0', IPAddress text NOT NULL DEFAULT 'none', TerminalID text NOT NULL DEFAULT 'none', PRIMARY KEY('SiteID'))", sqlite)

        Dim mycopy2 As SQLiteCommand
        ' TerminalID is not copied, so every existing merchant row gets 'none' for it.
        mycopy2 = New SQLiteCommand("INSERT INTO MerchantWARE (SiteID, AccountName, ForcedDuplicates, Key1, Genius, IPAddress) SELECT SiteID, AccountName, ForcedDuplicates, Key1, Genius, IPAddress FROM MerchantWAREOld", sqlite)

        Dim mydrop2 As SQLiteCommand
        mydrop2 = New SQLiteCommand("DROP TABLE MerchantWAREOld", sqlite)

        Dim myupdate As SQLiteCommand
        myupdate = New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqlite)
        myupdate.Parameters.AddWithValue("@dbver", "2.3483")

        ' copied guards only the Setup drop. MerchantWARE uses its own flag, so one table's
        ' outcome cannot decide whether the other's old copy is dropped.
        Dim copied As Boolean = False
        sqlite.Open()
        Try
            myalter.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycreate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycopy.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try
        Try
            If copied Then mydrop.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            myalter2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycreate2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' copied2 tracks the MerchantWARE copy alone, so MerchantWAREOld is kept if that copy
        ' fails, even when Setup succeeded.
        Dim copied2 As Boolean = False
        Try
            mycopy2.ExecuteNonQuery()
            copied2 = True
        Catch ex As Exception
        End Try
        Try
            If copied2 Then mydrop2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' This runs last so it targets the rebuilt Setup. If the Setup copy failed, the new
            ' table has no rows and this update changes nothing.
            myupdate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlite.Close()
    End Sub

    ''' <summary>
    ''' Applies the same Setup and MerchantWARE rebuilds and 2.3483 stamp as ExecuteUpgradeDB23483,
    ''' but to PM.db3 in the application's startup folder.
    ''' </summary>
    Private Sub ExecuteUpgradeDB23483Local()
        Dim sqlite As SQLiteConnection
        ' Only the data source differs from the dbpath variant, so both methods need matching
        ' edits when the schema changes.
        sqlite = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")

        Dim myalter As SQLiteCommand
        myalter = New SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", sqlite)

        Dim mycreate As SQLiteCommand
        mycreate = New SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', NetworkingMode text NOT NULL DEFAULT 'Sqlite', DBHost text NOT NULL DEFAULT 'none', DBName text NOT NULL DEFAULT 'none', DBPort text NOT NULL DEFAULT 'none', DBUser text NOT NULL DEFAULT 'none', DBPassword text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.341')", sqlite)

        Dim mycopy As SQLiteCommand
        mycopy = New SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, DBver) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, DBver FROM SetupOld", sqlite)

        Dim mydrop As SQLiteCommand
        mydrop = New SQLiteCommand("DROP TABLE SetupOld", sqlite)


        Dim myalter2 As SQLiteCommand
        myalter2 = New SQLiteCommand("ALTER TABLE MerchantWARE RENAME TO MerchantWAREOld", sqlite)

        Dim mycreate2 As SQLiteCommand
        mycreate2 = New SQLiteCommand("CREATE TABLE MerchantWARE (SiteID text NOT NULL DEFAULT 'none', AccountName text NOT NULL DEFAULT 'none', ForcedDuplicates logical NOT NULL DEFAULT '0', Key1 text NOT NULL DEFAULT 'none', Genius logical NOT NULL DEFAULT '0', IPAddress text NOT NULL DEFAULT 'none', TerminalID text NOT NULL DEFAULT 'none', PRIMARY KEY('SiteID'))", sqlite)

        Dim mycopy2 As SQLiteCommand
        mycopy2 = New SQLiteCommand("INSERT INTO MerchantWARE (SiteID, AccountName, ForcedDuplicates, Key1, Genius, IPAddress) SELECT SiteID, AccountName, ForcedDuplicates, Key1, Genius, IPAddress FROM MerchantWAREOld", sqlite)

        Dim mydrop2 As SQLiteCommand
        mydrop2 = New SQLiteCommand("DROP TABLE MerchantWAREOld", sqlite)

        Dim myupdate As SQLiteCommand
        myupdate = New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqlite)
        myupdate.Parameters.AddWithValue("@dbver", "2.3483")

        ' As in the dbpath variant, each table's drop waits on its own copy flag, and the version
        ' update runs whatever happens before it.
        Dim copied As Boolean = False
        sqlite.Open()
        Try
            myalter.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycreate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycopy.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try
        Try
            If copied Then mydrop.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            myalter2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mycreate2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' A separate flag keeps the MerchantWARE drop tied to the MerchantWARE copy alone.
        Dim copied2 As Boolean = False
        Try
            mycopy2.ExecuteNonQuery()
            copied2 = True
        Catch ex As Exception
        End Try
        Try
            If copied2 Then mydrop2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' Every Setup row is stamped with 2.3483 here, even if a rebuild above did not
            ' complete.
            myupdate.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlite.Close()
    End Sub

End Class
