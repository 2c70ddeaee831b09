' Upgrades and repairs a local SQLite database, with two routines that share only the Form1
' members they both touch. ExecuteUpgradeDB2352Local opens PM.db3 in the application folder. It
' adds four AutomatedSales tables, then rebuilds Inventory and Setup by renaming each table,
' creating the new layout, copying the old rows across and dropping the old copy. Finally it
' stamps the version. RepairDatabase walks through several tables, calling an Open* method before
' each section and then using SQLConnectionString, TableString and SqlCommandString. It removes
' case- and space-variant duplicate keys, renumbers button order, ensures a default customer
' exists, and raises the stored customer and invoice counters to match the data.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions
Imports System.Array
Imports System.Text.Encoding
Imports System.Math
Imports System.DateTime
Imports System.Net.Mail
Imports System.Data.SqlServerCe
Imports System.Management
Imports System.Security.Cryptography
Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports SIM
Imports System.IO.Ports
Imports System.Xml.XPath
Imports Newtonsoft.Json

Imports Newtonsoft.Json.Linq
Imports System.Xml.Serialization
Imports System.Web.UI

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Private Sub ExecuteUpgradeDB2352Local()

        ' All statements are prepared on this one connection, which is opened only after every
        ' command has been built.
        Dim sqlConnection14 As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        ' A CREATE TABLE fails if the table already exists; the matching Try below swallows that,
        ' so a rerun of the upgrade moves on to the next step.
        Dim cmd208 As New SQLiteCommand("CREATE TABLE AutomatedSales (SaleName text NOT NULL DEFAULT 'none', BuyQty real NOT NULL DEFAULT '0', GetPercentageOff  real NOT NULL DEFAULT '0')", sqlConnection14)
        Dim cmd209 As New SQLiteCommand("CREATE TABLE AutomatedSalesDate (SaleName text NOT NULL DEFAULT 'none', SaleDate text NOT NULL DEFAULT 'none')", sqlConnection14)
        Dim cmd2091 As New SQLiteCommand("CREATE TABLE AutomatedSalesTime (SaleName text NOT NULL DEFAULT 'none', SaleTime text NOT NULL DEFAULT 'none')", sqlConnection14)
        Dim cmd2092 As New SQLiteCommand("CREATE TABLE AutomatedSalesDay (SaleName text NOT NULL DEFAULT 'none', SaleDay text NOT NULL DEFAULT 'none')", sqlConnection14)


        ' Inventory is rebuilt through rename, create, copy and drop, in that order, so the new
        ' layout gains the AutomatedSale column while existing rows are kept.
        Dim cmd2093 As New SQLiteCommand("ALTER TABLE Inventory RENAME TO InventoryOld", sqlConnection14)
        ' ItemID is the primary key of the new table, so the copy below fails as a whole if
        ' InventoryOld holds two rows with the same ItemID.
        Dim cmd2094 As New SQLiteCommand("CREATE TABLE Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', TrackSerial logical NOT NULL DEFAULT '0', AutomatedSale text NOT NULL DEFAULT 'none', PRIMARY KEY('ItemID'))", sqlConnection14)
        ' AutomatedSale is left out of both column lists, so every copied row takes its default
        ' 'none'.
        Dim cmd2095 As New SQLiteCommand("INSERT INTO Inventory (ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem, TrackSerial) SELECT ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem, TrackSerial FROM InventoryOld", sqlConnection14)
        Dim cmd2096 As New SQLiteCommand("DROP TABLE InventoryOld", sqlConnection14)

        Dim cmd2097 As New SQLiteCommand("ALTER TABLE Setup RENAME TO SetupOld", sqlConnection14)

        ' The new Setup layout adds email, securityquestion and securityanswer. These are not in
        ' the copy below, so copied rows get 'none' in each.
        Dim cmd2098 As New SQLiteCommand("CREATE TABLE Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', NetworkingMode text NOT NULL DEFAULT 'Sqlite', DBHost text NOT NULL DEFAULT 'none', DBName text NOT NULL DEFAULT 'none', DBPort text NOT NULL DEFAULT 'none', DBUser text NOT NULL DEFAULT 'none', DBPassword text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', securityquestion text NOT NULL DEFAULT 'none', securityanswer text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.341')", sqlConnection14)
        ' DBver is copied from the old row here; the UPDATE at the end then overwrites it.
        Dim cmd2099 As New SQLiteCommand("INSERT INTO Setup (Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, NetworkingMode, DBHost, DBName, DBPort, DBUser, DBPassword, DBver) SELECT Pass, CompanyName, CompanyPhone, CompanyAddress, DatabasePath, ManagerPass, register, location, Printer, CustInfo, Barcode, endmsg, endmsg2, endmsg3, curency, printeroff, logo, Drawer, CashDrawerString, BarcodeFont, tax1, tax2, InvNum, Language, CustNum, ReceiptPrinter, ReportsPrinter, BarcodePrinter, bDayNote, bDayNoteDays, Ver, HorizontalReceiptMargin, Decimals, PolePORT, PoleChars, CCProcessing, ScalePORT, AutoComplete, TaxCodependent, backup1, ModemPort, ModemATCommand1, ModemAtCommand2,  BlackListChecked, NetworkingMode, DBHost, DBName, DBPort, DBUser, DBPassword, DBver FROM SetupOld", sqlConnection14)
        Dim cmd2100 As New SQLiteCommand("DROP TABLE SetupOld", sqlConnection14)

        ' Has no WHERE clause, so every Setup row gets dbver 2.356 and pass '0'.
        Dim cmd2101 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver, pass = '0'", sqlConnection14)
        cmd2101.Parameters.AddWithValue("@dbver", "2.356")


        ' Each statement runs in its own Try with an empty Catch. A failing step is skipped
        ' silently and the steps after it still run in the same order.
        sqlConnection14.Open()
        Try
            cmd208.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmd209.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmd2091.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmd2092.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmd2093.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmd2094.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Set only when the copy succeeds. If the copy fails, for example on a duplicate ItemID,
        ' InventoryOld is kept and its rows are not lost.
        Dim copiedInventory As Boolean = False
        Try
            cmd2095.ExecuteNonQuery()
            copiedInventory = True
        Catch ex As Exception
        End Try

        Try
            ' Dropping the old table is gated on the copy flag, so data is deleted only after it
            ' has reached the new table.
            If copiedInventory Then cmd2096.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmd2097.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            cmd2098.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' The same guard as for Inventory: SetupOld is dropped only if its rows were copied into
        ' the new Setup.
        Dim copiedSetup As Boolean = False
        Try
            cmd2099.ExecuteNonQuery()
            copiedSetup = True
        Catch ex As Exception
        End Try
        Try
            If copiedSetup Then cmd2100.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Runs even if the Setup rebuild failed, so the version stamp is written to whichever
        ' Setup table exists at this point.
        Try
            cmd2101.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        ' Every statement is wrapped in its own Try, so an SQL error in any step still reaches
        ' this Close.
        sqlConnection14.Close()

    End Sub
    ''' <summary>
    ''' Runs a fixed sequence of repairs. Each section calls its Open* method first and then reads
    ''' the connection string and table name that the section uses.
    ''' </summary>
    Public Sub RepairDatabase()
        OpenInventory()
        Dim sqlcon As New SQLiteConnection(SQLConnectionString)
        ' Groups ItemIDs by their trimmed upper-case form and keeps only groups with more than one
        ' row. For example, "abc", "ABC " and "Abc" form one group with count 3, and the ItemID
        ' column returns the raw value of one row from that group.
        Dim cmd As New SQLiteCommand("SELECT ItemID, COUNT(ItemID) FROM inventory GROUP BY Trim(UPPER(ItemID)) HAVING COUNT(Trim(UPPER(ItemID))) > 1", sqlcon)
        Dim rs As SQLiteDataReader

        ' i2 counts the duplicate groups and j sums the rows in them; both are used to size the
        ' arrays below.
        Dim i2 As Short = 0
        Dim j As Short = 0

        sqlcon.Open()
        rs = cmd.ExecuteReader
        While rs.Read
            i2 = i2 + 1
            j = j + CInt(rs("COUNT(ItemID)").ToString)
        End While
        rs.Close()

        Dim ZCount2 As Short
        If i2 > 0 Then
            Dim DuplicateRows(i2 - 1, 1) As String
            ' Rows beyond one per group. For example, groups of 3 and 2 give j = 5 and i2 = 2, so
            ' ZCount2 = 3.
            ZCount2 = j - i2
            Dim DuplicatesToDelete(ZCount2 - 1, 0) As String
            Dim k As Short = 0
            ' The same grouping query is run again, now to fill DuplicateRows with each group's
            ' key and count in the order counted above.
            rs = cmd.ExecuteReader
            While rs.Read
                DuplicateRows(k, 0) = rs("ItemID")
                DuplicateRows(k, 1) = rs("COUNT(ItemID)")
                k = k + 1
            End While
            rs.Close()

            ' Reads rows through SqlCommandString and checks every ItemID against every group key.
            cmd = New SQLiteCommand(SqlCommandString, sqlcon)
            rs = cmd.ExecuteReader
            Dim x2 As Short
            While rs.Read
                For x2 = 0 To i2 - 1
                    ' A row whose key matches a group after trimming and upper-casing, but differs
                    ' in raw text, is stored in the group's own slot x2. A later variant of the
                    ' same group therefore replaces an earlier one. Rows identical to the group
                    ' key are kept.
                    If UCase(Trim(rs("ItemID"))) = UCase(Trim(DuplicateRows(x2, 0))) Then
                        If rs("ItemID") <> DuplicateRows(x2, 0) Then
                            DuplicatesToDelete(x2, 0) = rs("ItemID")
                        Else
                            'exact duplicate row
                        End If
                    End If
                Next
            End While
            rs.Close()
            ' Deletes by exact raw ItemID, so each stored variant removes every row that carries
            ' that exact text.
            For x2 = 0 To UBound(DuplicatesToDelete)
                cmd = New SQLiteCommand("DELETE FROM inventory WHERE ItemID = @itemID", sqlcon)
                cmd.Parameters.AddWithValue("@itemID", DuplicatesToDelete(x2, 0))
                cmd.ExecuteNonQuery()
            Next
        End If

        ' Normalises every ItemID to trimmed upper case. If two rows would still map to the same
        ' value and the key rejects it, the update fails and the user is asked to run the repair
        ' again.
        Dim cmd3 As New SQLiteCommand("UPDATE Inventory SET ItemID = Trim(UPPER(ItemID))", sqlcon)
        Try
            cmd3.ExecuteNonQuery()
        Catch e As Exception
            MsgBox("Some errors that were found, need multiple database repair sessions in order to fully complete their repair. Please run the Database Repair one more time after it finishes. As long as you keep on getting this message, please re-run the Database Repair again!", MsgBoxStyle.Information, "Information")
        End Try







        sqlcon.Close()

        ' The Markup section repeats the Inventory procedure on the class column: find groups,
        ' record variants, delete them, then upper-case and trim.
        OpenMarkup()


        sqlcon = New SQLiteConnection(SQLConnectionString)
        cmd = New SQLiteCommand("SELECT class, COUNT(class) FROM Markup GROUP BY Trim(UPPER(class)) HAVING COUNT(Trim(UPPER(class))) > 1", sqlcon)

        i2 = 0
        j = 0

        sqlcon.Open()
        rs = cmd.ExecuteReader
        While rs.Read
            i2 = i2 + 1
            j = j + CInt(rs("COUNT(class)").ToString)
        End While
        rs.Close()

        If i2 > 0 Then
            Dim DuplicateRows(i2 - 1, 1) As String
            ZCount2 = j - i2
            Dim DuplicatesToDelete(ZCount2 - 1, 0) As String
            Dim k As Short = 0
            rs = cmd.ExecuteReader
            While rs.Read
                DuplicateRows(k, 0) = rs("class")
                DuplicateRows(k, 1) = rs("COUNT(class)")
                k = k + 1
            End While
            rs.Close()

            cmd = New SQLiteCommand(SqlCommandString, sqlcon)
            Dim rs3 As SQLiteDataReader
            rs3 = cmd.ExecuteReader
            Dim x2 As Short
            While rs3.Read
                For x2 = 0 To i2 - 1
                    If UCase(Trim(rs3("class"))) = UCase(Trim(DuplicateRows(x2, 0))) Then
                        If rs3("class") <> DuplicateRows(x2, 0) Then
                            DuplicatesToDelete(x2, 0) = rs3("class")
                        Else
                            'exact duplicate row
                        End If
                    End If
                Next
            End While
            rs3.Close()
            For x2 = 0 To UBound(DuplicatesToDelete)
                cmd = New SQLiteCommand("DELETE FROM Markup WHERE class = @class", sqlcon)
                cmd.Parameters.AddWithValue("@class", DuplicatesToDelete(x2, 0))
                cmd.ExecuteNonQuery()
            Next
        End If

        Dim cmd32 As New SQLiteCommand("UPDATE Markup SET Class = Trim(UPPER(Class))", sqlcon)
        Try
            cmd32.ExecuteNonQuery()
        Catch e As Exception
            MsgBox("Some errors that were found, need multiple database repair sessions in order to fully complete their repair. Please run the Database Repair one more time after it finishes. As long as you keep on getting this message, please re-run the Database Repair again!", MsgBoxStyle.Information, "Information")
        End Try

        sqlcon.Close()

        OpenAccountingTemp()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        sqlcon.Open()
        ' Used as a probe: if selecting TempPrimaryKey fails, the column is taken as missing and
        ' the 2338 upgrade is applied before the user is asked to restart.
        cmd = New SQLiteCommand("SELECT TempPrimaryKey from AccountingTemp", sqlcon)
        Try
            cmd.ExecuteNonQuery()
        Catch e As Exception
            ExecuteUpgradeDB2338()
            MsgBox("Please restart the software after this repair, in order for the repair to take full effect (simply exit and start the software again)!", MsgBoxStyle.Information, "Information")
        End Try
        sqlcon.Close()

        OpenQuickButtons()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        sqlcon.Open()
        ' Renumbers ButtonOrder from 1 in the order SubMenu, ButtonOrder, IdentityColumn, with no
        ' restart per SubMenu. For example, three buttons in two submenus become 1, 2 and 3. The
        ' updates run on the same connection while this reader is still open.
        cmd = New SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY  SubMenu, ButtonOrder, IdentityColumn", sqlcon)
        Dim rs2 As SQLiteDataReader = cmd.ExecuteReader
        Dim i As Short = 1
        While rs2.Read
            Dim cmd6 As New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @ButtonOrder WHERE IdentityColumn = @IdentityColumn", sqlcon)
            cmd6.Parameters.AddWithValue("@ButtonOrder", i)
            cmd6.Parameters.AddWithValue("@IdentityColumn", rs2("IdentityColumn"))
            cmd6.ExecuteNonQuery()
            i = i + 1
        End While
        rs2.Close()

        sqlcon.Close()

        OpenQuickSubMenuButtons()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        sqlcon.Open()
        ' Submenu buttons are renumbered the same way, sorted only by ButtonOrder and then
        ' IdentityColumn.
        cmd = New SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY ButtonOrder, IdentityColumn", sqlcon)
        Dim rs5 As SQLiteDataReader = cmd.ExecuteReader
        Dim i3 As Short = 1
        While rs5.Read
            Dim cmd6 As New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @ButtonOrder WHERE IdentityColumn = @IdentityColumn", sqlcon)
            cmd6.Parameters.AddWithValue("@ButtonOrder", i3)
            cmd6.Parameters.AddWithValue("@IdentityColumn", rs5("IdentityColumn"))
            cmd6.ExecuteNonQuery()
            i3 = i3 + 1
        End While
        rs5.Close()

        sqlcon.Close()

        Dim maxNumber As String
        Dim post1 As String
        Dim post3 As String

        OpenCustomer()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        ' Makes sure a default customer row with CustomerID '0' exists, inserting one when the
        ' count is zero.
        cmd = New SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE CustomerID='0'", sqlcon)
        sqlcon.Open()
        Dim DefaultCustomerCount As Integer = cmd.ExecuteScalar

        If DefaultCustomerCount < 1 Then
            cmd = New SQLiteCommand("INSERT INTO " & TableString & " (customerID) VALUES (@customerID)", sqlcon)
            cmd.Parameters.AddWithValue("@customerID", "0")
            cmd.ExecuteNonQuery()
        End If

        ' Because the '0' row is guaranteed above, MAX has at least one row to read here.
        cmd = New SQLiteCommand("SELECT MAX(CustomerID) FROM " & TableString, sqlcon)
        maxNumber = cmd.ExecuteScalar

        sqlcon.Close()
        ' CustNum in the setup table is overwritten only when the highest CustomerID is neither
        ' blank nor "0".
        If Trim(maxNumber) <> "" And Trim(maxNumber) <> "0" Then

            OpenSetupNT()
            sqlcon = New SQLiteConnection(SQLConnectionString)
            cmd = New SQLiteCommand("UPDATE " & TableString & " SET CustNum = @CustNum", sqlcon)
            cmd.Parameters.AddWithValue("@CustNum", maxNumber)
            sqlcon.Open()
            cmd.ExecuteNonQuery()
            sqlcon.Close()
        End If

        'get MAx Invoice for invoices
        OpenInvoice()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        cmd = New SQLiteCommand("SELECT MAX(InvoiceID) FROM " & TableString, sqlcon)
        sqlcon.Open()
        ' ExecuteScalar is called twice, once for the null test and once for the value. An empty
        ' invoice table gives a null MAX, which becomes 0.
        If IsDBNull(cmd.ExecuteScalar) Then
            post1 = 0
        Else
            post1 = cmd.ExecuteScalar
        End If

        sqlcon.Close()
        'Now get Max Invoice for Cross
        OpenCross()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        cmd = New SQLiteCommand("SELECT MAX(InvoiceID) FROM " & TableString, sqlcon)
        sqlcon.Open()
        If IsDBNull(cmd.ExecuteScalar) Then
            post3 = 0
        Else
            post3 = cmd.ExecuteScalar
        End If

        ' Fills a zero Supply in each cross row from the SupplyPrice of the Inventory item with
        ' the same ItemID. The EXISTS test leaves rows with no matching item untouched, and errors
        ' are ignored.
        cmd = New SQLiteCommand("UPDATE [cross] SET Supply = (SELECT SupplyPrice FROM Inventory WHERE Inventory.ItemID = [cross].ItemID) WHERE EXISTS (SELECT SupplyPrice FROM Inventory WHERE Inventory.ItemID = [cross].ItemID) and Supply =0", sqlcon)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlcon.Close()

        ' Blank results are forced to 0 so that the CSng comparison below always gets a number.
        If Trim(post1) = "" Then
            post1 = 0
        End If
        If Trim(post3) = "" Then
            post3 = 0
        End If

        ' Takes the larger of the two invoice maxima. For example, post1 "120" and post3 "95" make
        ' maxNumber 120.
        If CSng(post1) > CSng(post3) Then
            maxNumber = post1
        Else
            maxNumber = post3
        End If


        OpenSetupNT()
        sqlcon = New SQLiteConnection(SQLConnectionString)
        cmd = New SQLiteCommand(SqlCommandString, sqlcon)

        Dim rs4 As SQLiteDataReader
        sqlcon.Open()
        rs4 = cmd.ExecuteReader
        ' Only the first setup row is read, because of the Exit While. InvNum is raised to
        ' maxNumber when it is lower and never lowered: InvNum 100 with maxNumber 120 becomes 120.
        ' The UPDATE has no WHERE clause, so it applies to every row in the table.
        While rs4.Read
            If CInt(maxNumber) > CInt(rs4("InvNum")) Then

                cmd = New SQLiteCommand("UPDATE " & TableString & " SET InvNum = @InvNum", sqlcon)
                cmd.Parameters.AddWithValue("@InvNum", maxNumber)
                cmd.ExecuteNonQuery()
            End If
            Exit While
        End While
        rs4.Close()
        sqlcon.Close()

    End Sub

End Class
