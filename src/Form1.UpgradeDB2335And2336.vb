' Upgrades the program's SQLite database to schema versions 2.335 and 2.336 by rebuilding one
' table at a time. The table is renamed aside, recreated with the new columns, and refilled from
' the renamed copy. The copy is then dropped, and the version stored in Setup is updated. The
' 2.335 pair rebuilds Setup and adds three modem columns, while the 2.336 pair rebuilds Employee
' and adds Pass13 plus a primary key on EmpNumber. In each pair, one method opens the database at
' the path held in dbpath and its Local twin opens PM.db3 in the application's startup folder,
' running the same SQL. Every step sits in its own Try with an empty Catch, so a failing step is
' skipped silently and the next one still runs.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Setup for version 2.335 in the database named by dbpath. All commands are built
    ''' first and then run in a fixed order on one open connection. The rename must come before the
    ''' create because both use the name Setup, and the copy needs both tables to exist.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2335()
        Dim conn As New SQLite.SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        Dim RenameSetup As New SQLite.SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", conn)
        ' The new Setup adds ModemPort, ModemATCommand1 and ModemAtCommand2, which the copy below
        ' does not list, so every migrated row gets 'none' in all three. DBver is copied from the
        ' old row, so it still holds the previous version until the UPDATE at the end overwrites
        ' it.
        Dim CreateSetup As New SQLite.SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.335')", conn)
        ' Columns are matched by position between the two lists, both of which put DBver before
        ' backup1. If SetupOld lacks any listed column, or a copied value is NULL in a NOT NULL
        ' column, the statement throws and none of its rows are inserted.
        Dim InsertInSetup As New SQLite.SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, DBver, backup1) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, DBver, backup1 FROM SetupOld", conn)
        Dim DropOldSetup As New SQLite.SQLiteCommand("DROP TABLE SetupOld", conn)
        ' There is no WHERE clause, so dbver is set on every row of Setup. SQLite column names are
        ' case-insensitive, so dbver matches the DBver column. If Setup has no rows, nothing
        ' changes.
        Dim UpdateVersion As New SQLite.SQLiteCommand("UPDATE Setup SET dbver = @dbver", conn)
        UpdateVersion.Parameters.AddWithValue("@dbver", "2.335")
        ' Open is outside every Try, so a failure to open the file propagates to the caller and
        ' none of the steps run.
        conn.Open()
        ' An exception here is swallowed, and the remaining steps still run against whatever
        ' tables exist at that point.
        Try
            RenameSetup.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' If the rename failed and Setup still exists, this CREATE throws and is ignored, so the
        ' steps below work against the existing Setup table.
        Try
            CreateSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' copied becomes True only after the INSERT returns without throwing. It gates the DROP,
        ' so SetupOld, which then holds the only copy of the settings, is kept whenever the copy
        ' fails.
        Dim copied As Boolean = False
        Try

            InsertInSetup.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try

        Try

            If copied Then DropOldSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Runs regardless of how the rebuild steps above turned out.
        Try

            UpdateVersion.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Every ExecuteNonQuery above is caught, so Close is skipped only when Open itself throws.
        conn.Close()

    End Sub

    ''' <summary>
    ''' Performs the same Setup rebuild as ExecuteUpgradeDB2335, statement for statement, but on
    ''' PM.db3 in the application's startup folder instead of dbpath. The two methods hold separate
    ''' copies of the SQL, so editing one leaves the other unchanged.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2335Local()
        ' Application.StartupPath carries no trailing separator, which is why the backslash before
        ' PM.db3 is written here.
        Dim conn As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim RenameSetup As New SQLite.SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", conn)
        Dim CreateSetup As New SQLite.SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.335')", conn)
        Dim InsertInSetup As New SQLite.SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, DBver, backup1) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, DBver, backup1 FROM SetupOld", conn)
        Dim DropOldSetup As New SQLite.SQLiteCommand("DROP TABLE SetupOld", conn)
        Dim UpdateVersion As New SQLite.SQLiteCommand("UPDATE Setup SET dbver = @dbver", conn)
        UpdateVersion.Parameters.AddWithValue("@dbver", "2.335")
        conn.Open()
        Try
            RenameSetup.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            CreateSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' As in the dbpath version, SetupOld is dropped only when the copy into the new Setup
        ' succeeded.
        Dim copied As Boolean = False
        Try

            InsertInSetup.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try

        Try

            If copied Then DropOldSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            UpdateVersion.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        conn.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds Employee for version 2.336 in the database named by dbpath. The command variables
    ''' keep the Setup-based names of the 2.335 methods, but the rename, create, copy and drop all
    ''' act on Employee and EmployeeOld. Only the final UPDATE touches Setup.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2336()
        Dim conn As New SQLite.SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        Dim RenameSetup As New SQLite.SQLiteCommand("ALTER TABLE Employee RENAME TO EmployeeOld", conn)
        ' The new table makes EmpNumber the primary key and adds Pass13, which the copy below
        ' omits, so migrated rows get '0' there. Because of the key, two old rows sharing an
        ' EmpNumber make the whole INSERT fail with no rows copied.
        Dim CreateSetup As New SQLite.SQLiteCommand("CREATE TABLE Employee (EmpNumber text NOT NULL DEFAULT 'none', EmpFN text NOT NULL DEFAULT 'none', EmpLN text NOT NULL DEFAULT 'none', Hourly logical NOT NULL DEFAULT '0', Commision logical NOT NULL DEFAULT '0', Dednotes text NOT NULL DEFAULT 'none', Deduction1 real NOT NULL DEFAULT '0', Deduction2 real NOT NULL DEFAULT '0', Deduction3 real NOT NULL DEFAULT '0', Payrate real NOT NULL DEFAULT '0', EmpPass text NOT NULL DEFAULT 'none', Pass1 logical NOT NULL DEFAULT '0', Pass2 logical NOT NULL DEFAULT '0', Pass3 logical NOT NULL DEFAULT '0', Pass4 logical NOT NULL DEFAULT '0', Pass5 logical NOT NULL DEFAULT '0', Pass6 logical NOT NULL DEFAULT '0', Pass7 logical NOT NULL DEFAULT '0', Pass8 logical NOT NULL DEFAULT '0', Pass9 logical NOT NULL DEFAULT '0', Pass10 logical NOT NULL DEFAULT '0', Pass11 logical NOT NULL DEFAULT '0', Pass12 logical NOT NULL DEFAULT '0', Pass13 logical NOT NULL DEFAULT '0', Street text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', Cell text NOT NULL DEFAULT 'none', Hire text NOT NULL DEFAULT 'none', Birth text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', PRIMARY KEY('EmpNumber'))", conn)
        ' Copies Pass1 through Pass12 and the remaining columns by position. If this throws,
        ' copied stays False and EmployeeOld is kept with the original rows.
        Dim InsertInSetup As New SQLite.SQLiteCommand("INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, Hourly, Commision, Dednotes, Deduction1, Deduction2, Deduction3, Payrate, EmpPass, Pass1, Pass2, Pass3, Pass4, Pass5, Pass6, Pass7, Pass8, Pass9, Pass10, Pass11,  Pass12, Street, City, State, Zip, Home, Cell, Hire, Birth, email, comments) SELECT EmpNumber, EmpFN , EmpLN , Hourly , Commision, Dednotes , Deduction1 , Deduction2 , Deduction3 , Payrate , EmpPass , Pass1 , Pass2 , Pass3 , Pass4 , Pass5 , Pass6 , Pass7 , Pass8 , Pass9 , Pass10 , Pass11 , Pass12 , Street , City , State , Zip , Home , Cell , Hire , Birth , email , comments  FROM EmployeeOld", conn)
        Dim DropOldSetup As New SQLite.SQLiteCommand("DROP TABLE EmployeeOld", conn)
        ' The version is stored in Setup, not Employee. If Setup is missing, this UPDATE throws
        ' and is ignored, so no version is recorded.
        Dim UpdateVersion As New SQLite.SQLiteCommand("UPDATE Setup SET dbver = @dbver", conn)
        UpdateVersion.Parameters.AddWithValue("@dbver", "2.336")
        conn.Open()
        Try
            RenameSetup.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            CreateSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Dim copied As Boolean = False
        Try

            InsertInSetup.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try

        Try

            ' Without the copied check, a failed copy would be followed by dropping EmployeeOld
            ' while it holds the only employee records.
            If copied Then DropOldSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            UpdateVersion.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        conn.Close()

    End Sub

    ''' <summary>
    ''' Performs the same Employee rebuild as ExecuteUpgradeDB2336, but on PM.db3 in the startup
    ''' folder. The SQL here is a separate copy, so edits to one method do not reach the other.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2336Local()
        Dim conn As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim RenameSetup As New SQLite.SQLiteCommand("ALTER TABLE Employee RENAME TO EmployeeOld", conn)
        Dim CreateSetup As New SQLite.SQLiteCommand("CREATE TABLE Employee (EmpNumber text NOT NULL DEFAULT 'none', EmpFN text NOT NULL DEFAULT 'none', EmpLN text NOT NULL DEFAULT 'none', Hourly logical NOT NULL DEFAULT '0', Commision logical NOT NULL DEFAULT '0', Dednotes text NOT NULL DEFAULT 'none', Deduction1 real NOT NULL DEFAULT '0', Deduction2 real NOT NULL DEFAULT '0', Deduction3 real NOT NULL DEFAULT '0', Payrate real NOT NULL DEFAULT '0', EmpPass text NOT NULL DEFAULT 'none', Pass1 logical NOT NULL DEFAULT '0', Pass2 logical NOT NULL DEFAULT '0', Pass3 logical NOT NULL DEFAULT '0', Pass4 logical NOT NULL DEFAULT '0', Pass5 logical NOT NULL DEFAULT '0', Pass6 logical NOT NULL DEFAULT '0', Pass7 logical NOT NULL DEFAULT '0', Pass8 logical NOT NULL DEFAULT '0', Pass9 logical NOT NULL DEFAULT '0', Pass10 logical NOT NULL DEFAULT '0', Pass11 logical NOT NULL DEFAULT '0', Pass12 logical NOT NULL DEFAULT '0', Pass13 logical NOT NULL DEFAULT '0', Street text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', Cell text NOT NULL DEFAULT 'none', Hire text NOT NULL DEFAULT 'none', Birth text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', PRIMARY KEY('EmpNumber'))", conn)
        Dim InsertInSetup As New SQLite.SQLiteCommand("INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, Hourly, Commision, Dednotes, Deduction1, Deduction2, Deduction3, Payrate, EmpPass, Pass1, Pass2, Pass3, Pass4, Pass5, Pass6, Pass7, Pass8, Pass9, Pass10, Pass11,  Pass12, Street, City, State, Zip, Home, Cell, Hire, Birth, email, comments) SELECT EmpNumber, EmpFN , EmpLN , Hourly , Commision, Dednotes , Deduction1 , Deduction2 , Deduction3 , Payrate , EmpPass , Pass1 , Pass2 , Pass3 , Pass4 , Pass5 , Pass6 , Pass7 , Pass8 , Pass9 , Pass10 , Pass11 , Pass12 , Street , City , State , Zip , Home , Cell , Hire , Birth , email , comments  FROM EmployeeOld", conn)
        Dim DropOldSetup As New SQLite.SQLiteCommand("DROP TABLE EmployeeOld", conn)
        Dim UpdateVersion As New SQLite.SQLiteCommand("UPDATE Setup SET dbver = @dbver", conn)
        ' Records 2.336 in this local file's Setup only. The database at dbpath is updated by
        ' ExecuteUpgradeDB2336.
        UpdateVersion.Parameters.AddWithValue("@dbver", "2.336")
        conn.Open()
        Try
            RenameSetup.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            CreateSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Dim copied As Boolean = False
        Try

            InsertInSetup.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try

        Try

            If copied Then DropOldSetup.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            UpdateVersion.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        conn.Close()

    End Sub

End Class
