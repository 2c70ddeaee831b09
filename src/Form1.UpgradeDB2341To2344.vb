' Brings SQLite database files to schema versions 2.341, 2.342 and 2.344, with each method
' applying one step and then writing that version number into Setup. Each step exists twice: one
' method opens the file named by dbpath, and the other opens PM.db3 in the application's startup
' folder. Each method builds all its commands on one connection, opens it, and runs the commands
' in a fixed order. Every statement failure is caught and discarded, so later statements still run
' after an earlier one fails. A table is reshaped by renaming the old table, creating the new
' layout, copying rows across, and dropping the old table only when the copy succeeded. None of
' the methods reads the current version before acting.
Imports Microsoft.Office.Interop

Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Security.Cryptography


Imports System.Drawing.Printing

Imports System.Management
Imports ADODB
Imports cipeinet

Imports System.Net.NetworkInformation

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports Newtonsoft.Json

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Setup in the file named by dbpath so it gains the BlackListChecked column, then
    ''' records version 2.341. Each statement commits on its own. A failure part way leaves the
    ''' earlier steps applied, and the later steps are still attempted, except that SetupOld is
    ''' only dropped after the copy succeeds.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2341()

        ' The same password string is repeated in every connection in this file, so changing it
        ' means changing each one.
        Dim cn As SQLiteConnection
        cn = New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        'upgrade Setup Table

        Dim cmd0 As New SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", cn)

        ' The new table has 45 columns, but the copy below fills only 44 of them. BlackListChecked
        ' is left out, so every copied row takes its declared default. DBver is copied from the
        ' old row and then overwritten by cmd4.
        Dim cmd1 As New SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', DBver text NOT NULL DEFAULT '2.341')", cn)

        ' The two column lists are matched by position. Every name listed must exist in SetupOld.
        ' If one is missing, the copy fails, its error is dropped, and SetupOld is kept.
        Dim cmd2 As New SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2, DBver) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2, DBver FROM SetupOld", cn)

        Dim cmd3 As New SQLiteCommand("DROP TABLE SetupOld", cn)

        ' With no WHERE clause, this sets the version on every row of Setup. SQLite matches column
        ' names without regard to case, so dbver names the DBver column. If the copy failed and
        ' the new Setup is empty, no row changes and no version is recorded.
        Dim cmd4 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", cn)

        cmd4.Parameters.AddWithValue("@dbver", "2.341")

        ' Open sits outside any Try, so a failure to open the file is thrown to the caller before
        ' any statement runs. After this point, no statement error leaves the method.
        cn.Open()
        Try
            ' Renaming first keeps the old rows under SetupOld so the new Setup can be created
            ' under the same name. If the rename fails, for example because Setup is missing, the
            ' CREATE can still succeed, but the copy then fails and copied stays False.
            cmd0.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' copied becomes True whenever the INSERT returns without an exception. An INSERT that
        ' copies zero rows still counts, so an empty SetupOld is dropped as well.
        Dim copied As Boolean = False
        Try
            cmd2.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try
        Try
            ' This runs only when the copy succeeded, so SetupOld is kept otherwise.
            If copied Then cmd3.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn.Close()


    End Sub

    ''' <summary>
    ''' Repeats the steps of ExecuteUpgradeDB2341 statement for statement, but against PM.db3 in the
    ''' startup folder instead of the file named by dbpath.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2341Local()

        Dim cn As SQLiteConnection
        cn = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")

        'upgrade Setup Table

        Dim cmd0 As New SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", cn)

        ' As in the dbpath version, the copy below does not list BlackListChecked, so each copied
        ' row receives that column's default.
        Dim cmd1 As New SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', DBver text NOT NULL DEFAULT '2.341')", cn)

        ' Both column lists are paired by position. A name missing from SetupOld makes the whole
        ' INSERT fail, so no rows are copied.
        Dim cmd2 As New SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2, DBver) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2, DBver FROM SetupOld", cn)

        Dim cmd3 As New SQLiteCommand("DROP TABLE SetupOld", cn)

        Dim cmd4 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", cn)

        cmd4.Parameters.AddWithValue("@dbver", "2.341")

        cn.Open()
        Try
            cmd0.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' This flag ties the drop to a completed copy. Without it, a failed copy would be followed
        ' by the loss of the only remaining rows, in SetupOld.
        Dim copied As Boolean = False
        Try
            cmd2.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try
        Try
            If copied Then cmd3.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This updates every Setup row. If Setup ends up empty, nothing records 2.341.
            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn.Close()


    End Sub

    ''' <summary>
    ''' Adds one new twelve-column table to the dbpath file and records 2.342. No existing table is
    ''' reshaped and no rows are copied.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2342()
        Dim cn As SQLiteConnection
        cn = New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        ' If the table already exists, for example on a second run, this CREATE fails silently and
        ' the existing table and its rows stay as they were.
        Dim cmd1 As New SQLiteCommand("CREATE TABLE MercuryPay (UserID text NOT NULL DEFAULT 'none', Password text NOT NULL DEFAULT 'none', MerchantID text NOT NULL DEFAULT 'none', SecureDevice text NOT NULL DEFAULT 'none', PADType text NOT NULL DEFAULT 'none', COMPort text NOT NULL DEFAULT '0', NETePayHost text NOT NULL DEFAULT 'none', GIFTePayHost text NOT NULL DEFAULT 'none', ConnectTimeout text NOT NULL DEFAULT '5', RepsonseTimeout text NOT NULL DEFAULT '60', ShowDialogs logical NOT NULL DEFAULT '0', KeyedTransaction logical NOT NULL DEFAULT '0')", cn)

        Dim cmd4 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", cn)

        ' Binding the value as a parameter stores the text 2.342, not a number, which matches the
        ' text type of the DBver column.
        cmd4.Parameters.AddWithValue("@dbver", "2.342")

        cn.Open()

        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The version is written even when the CREATE failed, so the recorded version alone does
        ' not prove the table exists.
        Try
            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Runs the same two statements as ExecuteUpgradeDB2342 against PM.db3 in the startup folder.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2342Local()
        Dim cn As SQLiteConnection
        cn = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")

        Dim cmd1 As New SQLiteCommand("CREATE TABLE MercuryPay (UserID text NOT NULL DEFAULT 'none', Password text NOT NULL DEFAULT 'none', MerchantID text NOT NULL DEFAULT 'none', SecureDevice text NOT NULL DEFAULT 'none', PADType text NOT NULL DEFAULT 'none', COMPort text NOT NULL DEFAULT '0', NETePayHost text NOT NULL DEFAULT 'none', GIFTePayHost text NOT NULL DEFAULT 'none', ConnectTimeout text NOT NULL DEFAULT '5', RepsonseTimeout text NOT NULL DEFAULT '60', ShowDialogs logical NOT NULL DEFAULT '0', KeyedTransaction logical NOT NULL DEFAULT '0')", cn)

        Dim cmd4 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", cn)

        cmd4.Parameters.AddWithValue("@dbver", "2.342")

        cn.Open()

        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' Applies step 2.344 to the dbpath file. It adds Matrix, rebuilds Inventory with a MatrixItem
    ''' column, replaces SalesGrid with an empty table, rebuilds SavedTickets with a
    ''' MatrixVariations column, recreates accountingtemp, and records 2.344.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2344()
        Dim cn As SQLiteConnection
        cn = New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        ' The three-column key allows many rows per ItemID but only one per combination of
        ' variations. For example, (A, Red, Small) and (A, Red, Large) can both exist, but a
        ' second (A, Red, Small) is rejected.
        Dim cmd2 As New SQLiteCommand("CREATE TABLE Matrix (ItemID text NOT NULL DEFAULT 'none', Variation1 text NOT NULL DEFAULT 'none', Variation2 text NOT NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', PRIMARY KEY('ItemID','Variation1','Variation2'))", cn)

        'upgrade Inventory Table

        Dim cmd1 As New SQLiteCommand("ALTER TABLE Inventory RENAME TO InventoryOld", cn)

        ' MatrixItem is the only column here that the copy below does not fill, so every copied
        ' item gets 0. Running this step on a file that has already been rebuilt therefore resets
        ' MatrixItem to 0 for every item.
        Dim cmd3 As New SQLiteCommand("CREATE TABLE Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', PRIMARY KEY('ItemID'))", cn)

        ' ItemID is the primary key of the new table, so two old rows sharing an ItemID abort the
        ' whole INSERT. In that case inventoryCopied stays False and InventoryOld is kept.
        Dim cmd4 As New SQLiteCommand("INSERT INTO Inventory (ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed) SELECT ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed FROM InventoryOld", cn)

        Dim cmd5 As New SQLiteCommand("DROP TABLE InventoryOld", cn)

        'Create SaleGrid
        Dim cmd6 As New SQLiteCommand("DROP TABLE SalesGrid", cn)

        ' SalesGrid is dropped rather than renamed, so none of its rows carry over and the new
        ' table starts empty.
        Dim cmd7 As New SQLiteCommand("CREATE TABLE SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', MatrixVariations text NOT NULL DEFAULT 'none')", cn)

        'create Saved Tickets

        Dim cmd8 As New SQLiteCommand("ALTER TABLE SavedTickets RENAME TO SavedTicketsOld", cn)

        ' Unlike in SalesGrid, ItemNo is not a key here, so the same number may appear on many
        ' rows.
        Dim cmd9 As New SQLiteCommand("CREATE TABLE SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none', MatrixVariations text NOT NULL DEFAULT 'none')", cn)

        ' MatrixVariations is left out of this list, so each copied row gets 'none' there. Each of
        ' the other twelve names must exist in SavedTicketsOld, or the copy fails and
        ' SavedTicketsOld stays.
        Dim cmd10 As New SQLiteCommand("INSERT INTO SavedTickets (ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation) SELECT ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation FROM SavedTicketsOld", cn)

        Dim cmd11 As New SQLiteCommand("DROP TABLE SavedTicketsOld", cn)

        'check bank commands
        Dim cmd12 As New SQLiteCommand("DROP TABLE accountingtemp", cn) 'To help rebuild the checkbook if accessed

        ' TempPrimaryKey is declared INTEGER PRIMARY KEY, so SQLite uses it as the rowid and
        ' assigns a value when an insert leaves it out.
        Dim cmd13 As New SQLiteCommand("CREATE TABLE accountingtemp (checkID text NULL DEFAULT 'none', date datetime NULL DEFAULT CURRENT_TIMESTAMP, payee text NULL DEFAULT 'none', cleared text NULL DEFAULT 'none', withdrawal real NULL DEFAULT '0', deposit real NULL DEFAULT '0', category text NULL DEFAULT 'none', description text NULL DEFAULT 'none', balance real NULL DEFAULT '0', IdentityColumn integer NOT NULL DEFAULT 0, AccountID text NULL DEFAULT 'none', TempPrimaryKey INTEGER PRIMARY KEY)", cn)

        Dim cmd14 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", cn)

        cmd14.Parameters.AddWithValue("@dbver", "2.344")

        ' Matrix is created before Inventory is touched. Each table's steps then run back to back,
        ' so a failure in one table's steps does not stop the next table's steps.
        cn.Open()
        Try
            cmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd3.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' As with Setup, this flag allows InventoryOld to be dropped only after its rows were
        ' copied without an error.
        Dim inventoryCopied As Boolean = False
        Try
            cmd4.ExecuteNonQuery()
            inventoryCopied = True
        Catch ex As Exception

        End Try
        Try
            If inventoryCopied Then cmd5.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' If SalesGrid does not exist, the DROP fails silently and the CREATE below still
            ' builds the new table.
            cmd6.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd7.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' If SavedTicketsOld already exists, this rename fails. The CREATE then fails too,
            ' because SavedTickets still exists, and the later copy reads from the existing
            ' SavedTicketsOld.
            cmd8.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd9.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' copied here guards only the SavedTickets drop. It is separate from inventoryCopied, so
        ' each old table's fate depends only on its own copy.
        Dim copied As Boolean = False
        Try
            cmd10.ExecuteNonQuery()
            copied = True
        Catch ex As Exception

        End Try
        Try
            If copied Then cmd11.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' When both the drop and the create succeed, accountingtemp always ends up empty. Its
            ' earlier rows are not kept anywhere.
            cmd12.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd13.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            ' The version is recorded even if some earlier steps failed, so 2.344 in Setup does
            ' not show that every table was rebuilt.
            cmd14.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' Closing here runs after every statement, because each one caught its own error.
        cn.Close()
    End Sub

End Class
