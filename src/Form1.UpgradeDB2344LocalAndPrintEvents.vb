' Upgrades the local SQLite database to version 2.344, offers a backup menu choice, and records a
' sale's invoice lines when printing ends. The upgrade runs every schema step in a fixed order on
' one open connection. Each step sits in its own Try block, so one failed statement does not stop
' the later steps. The print handlers work as a pair: BeginPrint clears PrintingPassedOK, and
' EndPrint writes the grid rows to the table named by TableString only while that flag is still
' False.
Imports System.Data.SqlServerCe
Imports System.Runtime.InteropServices
Imports System.Security
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SQLite
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Inventory and SavedTickets by renaming the old table, creating the new one, copying
    ''' the rows and then dropping the old copy, because each new table gains a column. SalesGrid
    ''' and accountingtemp are dropped and created again with nothing copied, so their previous rows
    ''' are not kept.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2344Local()
        Dim cnn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")

        ' The primary key spans all three columns, so one item can hold one Qty row for each
        ' distinct pair of variations.
        Dim cmd25 As New SQLiteCommand("CREATE TABLE Matrix (ItemID text NOT NULL DEFAULT 'none', Variation1 text NOT NULL DEFAULT 'none', Variation2 text NOT NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', PRIMARY KEY('ItemID','Variation1','Variation2'))", cnn)
        Dim cmd As New SQLiteCommand("ALTER TABLE Inventory RENAME TO InventoryOld", cnn)
        Dim cmd2 As New SQLiteCommand("CREATE TABLE Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', PRIMARY KEY('ItemID'))", cnn)
        ' MatrixItem is left out of the copy column list, so every copied row gets its default of
        ' 0.
        Dim cmd3 As New SQLiteCommand("INSERT INTO Inventory (ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed) SELECT ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed FROM InventoryOld", cnn)
        Dim cmd4 As New SQLiteCommand("DROP TABLE InventoryOld", cnn)
        Dim cmd5 As New SQLiteCommand("DROP TABLE SalesGrid", cnn)
        Dim cmd6 As New SQLiteCommand("CREATE TABLE SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', MatrixVariations text NOT NULL DEFAULT 'none')", cnn)
        Dim acmd0 As New SQLiteCommand("ALTER TABLE SavedTickets RENAME TO SavedTicketsOld", cnn)
        Dim acmd0A As New SQLiteCommand("CREATE TABLE SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none', MatrixVariations text NOT NULL DEFAULT 'none')", cnn)
        Dim acmd0B As New SQLiteCommand("INSERT INTO SavedTickets (ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation) SELECT ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation FROM SavedTicketsOld", cnn)
        Dim acmd0C As New SQLiteCommand("DROP TABLE SavedTicketsOld", cnn)
        Dim cmd7 As New SQLiteCommand("DROP TABLE accountingtemp", cnn)
        Dim cmd8 As New SQLiteCommand("CREATE TABLE accountingtemp (checkID text NULL DEFAULT 'none', date datetime NULL DEFAULT CURRENT_TIMESTAMP, payee text NULL DEFAULT 'none', cleared text NULL DEFAULT 'none', withdrawal real NULL DEFAULT '0', deposit real NULL DEFAULT '0', category text NULL DEFAULT 'none', description text NULL DEFAULT 'none', balance real NULL DEFAULT '0', IdentityColumn integer NOT NULL DEFAULT 0, AccountID text NULL DEFAULT 'none', TempPrimaryKey INTEGER PRIMARY KEY)", cnn)
        ' The version is written last, after all the schema steps have been tried, whether or not
        ' they succeeded.
        Dim cmd9 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", cnn)
        cmd9.Parameters.AddWithValue("@dbver", "2.344")
        ' These flags record whether each copy step succeeded, and they guard the drop of the
        ' matching old table.
        Dim inventoryCopied As Boolean = False
        Dim ticketsCopied As Boolean = False
        cnn.Open()
        ' Every exception is caught and ignored. For example, when Matrix already exists, the
        ' CREATE fails and the upgrade moves on to the Inventory rebuild.
        Try
            cmd25.ExecuteNonQuery()
        Catch ex As Exception

        End Try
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
            inventoryCopied = True
        Catch ex As Exception

        End Try
        Try
            ' InventoryOld is dropped only after the rows were copied out. If the INSERT failed,
            ' the old rows stay in InventoryOld.
            If inventoryCopied Then cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd5.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd6.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            acmd0.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            acmd0A.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' MatrixVariations is not in the column list, so copied ticket lines take the default
            ' 'none'.
            acmd0B.ExecuteNonQuery()
            ticketsCopied = True
        Catch ex As Exception

        End Try
        Try
            ' The same guard as for Inventory: SavedTicketsOld is kept whenever its rows could not
            ' be copied.
            If ticketsCopied Then acmd0C.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd7.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd8.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmd9.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' The connection is closed only here and outside any Try. Because every statement error is
        ' caught above, execution reaches this line after statement failures.
        cnn.Close()
    End Sub
    ''' <summary>
    ''' Shows a warning and calls CmdExit_Click only when the user presses OK. Cancel returns
    ''' without any further action.
    ''' </summary>
    Private Sub BackupNowDataRestorePointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupNowDataRestorePointToolStripMenuItem.Click
        Dim prompt1 As String
        Dim prompt2 As String
        prompt1 = "Given that the database needs to close completely, in order for a copy to be made out of it as a back-up, the software needs to be closed completely in this process as well." &
            " So if you are ready to proceed, simply press ""OK"", otherwise if you have unfinished work and do not want the software to be shut down at the moment, select ""Cancel"". If you go ahead with the backup process," &
            " please note that the backup happens almost instantly and it will look as if you just turned the software off, so all you will need to do is start it up again after this instant backup process." &
            " Also please note that the software only keeps the newest/last 50 backup files."
        prompt2 = "Are you sure?"
        If MsgBox(prompt1, MsgBoxStyle.OkCancel, prompt2) = MsgBoxResult.Ok Then
            CmdExit_Click()
        End If
    End Sub


    ''' <summary>
    ''' Clears the flag at the start of every print job, so EndPrint sees it as False unless other
    ''' code sets it to True while the job runs.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintingPassedOK = False
    End Sub
    ''' <summary>
    ''' Inserts one row into the TableString table for each DataGridView1 row, tagged with the
    ''' current invoiceid and customerid, and rebuilds QtyTotal from the quantities.
    ''' </summary>
    Private Sub PrintDocument1_EndPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        If PrintingPassedOK = False Then

            Dim price1 As Single
            Dim qty1 As Single
            Dim itemno As Int16
            Dim itemid As String
            Dim specialorder As String
            Dim warranty As Single
            Dim shipping As Single
            Dim description As String
            Dim supply As Single
            Dim Serial1 As String
            Dim rc As Int16
            Dim tax As Single
            Dim tax2 As Single

            ' The totals are reset before the loop. QtyTotal is reset a few lines below and then
            ' built up from zero.
            gt = 0
            tx = 0
            tx2 = 0

            ' rc is set here but not used again. The loop reads RowCount directly on each pass.
            rc = DataGridView1.RowCount
            Dim i As Integer = 0
            QtyTotal = 0
            OpenCross()

            Dim cnn1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd1 As New SQLiteCommand(SqlCommandString, cnn1)

            cnn1.Open()
            ' The Finally block closes the connection even if a cell conversion or an insert
            ' throws partway through. Rows inserted before the error stay in the table.
            Try

            Do While i <= DataGridView1.RowCount - 1

                ' itemno is an Int16, so a line number above 32767 throws an overflow exception
                ' and leaves the loop through Finally.
                itemno = DataGridView1.Rows(i).Cells("itemno").Value
                price1 = CSng(DataGridView1.Rows(i).Cells("price").Value)
                qty1 = CSng(DataGridView1.Rows(i).Cells("qty").Value)
                itemid = CStr(DataGridView1.Rows(i).Cells("itemid").Value)
                specialorder = CStr(DataGridView1.Rows(i).Cells("specialorder").Value)
                warranty = CSng(DataGridView1.Rows(i).Cells("warranty").Value)
                shipping = CSng(DataGridView1.Rows(i).Cells("shipping").Value)
                description = CStr(DataGridView1.Rows(i).Cells("description").Value)
                tax = CSng(DataGridView1.Rows(i).Cells("tax").Value)
                tax2 = CSng(DataGridView1.Rows(i).Cells("tax2").Value)
                supply = CSng(DataGridView1.Rows(i).Cells("supply").Value)
                Serial1 = CStr(DataGridView1.Rows(i).Cells("Serial").Value) 'This is the passed column Serial Value From the datagridview.

                ' The counter moves forward right after the row's cells are read. Nothing later in
                ' the pass reads the row again.
                i = i + 1

                ' Each pass reads the same text boxes, so the totals simply end up holding their
                ' values. The rounding goes through a string: with Decimals1 = 2, the text
                ' "12.3456" becomes "12.35" and then the Single 12.35.
                tx = CSng(FormatNumber(CSng(Text2.Text), Decimals1))
                tx2 = CSng(FormatNumber(CSng(Text8.Text), Decimals1))
                gt = CSng(FormatNumber(CSng(Text5.Text), Decimals1))

                ' The table name comes from TableString and is joined into the SQL text, while
                ' every value is passed as a parameter.
                Dim cmd2 As New SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,qty,supply,price,tax,tax2,warranty,shipping,specialorder,customerid,serial) VALUES (@invoiceid, @lineid, @itemid, @qty, @supply, @price, @tax, @tax2, @warranty, @shipping, @specialorder, @customerid, @serial)", cnn1)
                cmd2.Parameters.AddWithValue("@invoiceid", invoiceid)
                ' The grid's itemno value is stored as the line id, so the line numbers shown in
                ' the grid carry over to the saved rows.
                cmd2.Parameters.AddWithValue("@lineid", itemno)
                cmd2.Parameters.AddWithValue("@itemid", itemid)
                cmd2.Parameters.AddWithValue("@qty", qty1)
                cmd2.Parameters.AddWithValue("@supply", supply)
                cmd2.Parameters.AddWithValue("@price", price1)
                cmd2.Parameters.AddWithValue("@tax", tax)
                cmd2.Parameters.AddWithValue("@tax2", tax2)
                cmd2.Parameters.AddWithValue("@warranty", warranty)
                cmd2.Parameters.AddWithValue("@shipping", shipping)
                cmd2.Parameters.AddWithValue("@specialorder", specialorder)
                ' customerid and invoiceid are the same for every row of this print job, which
                ' ties all of its lines to one invoice.
                cmd2.Parameters.AddWithValue("@customerid", customerid)
                cmd2.Parameters.AddWithValue("@serial", Serial1)
                cmd2.ExecuteNonQuery()
                ' QtyTotal grows only after the row's insert succeeds. For example, rows with
                ' quantities 2 and 3 give QtyTotal = 5.
                QtyTotal += qty1


            Loop
            Finally
            ' This is the only close of cnn1, and it runs whether the loop finishes or throws.
            cnn1.Close()
            End Try
        End If
    End Sub

End Class
