' Holds two near-identical schema upgrades and the gift card menu handler. ExecuteUpgradeDB2337
' works on the database at dbpath, and ExecuteUpgradeDB2337Local works on PM.db3 in the startup
' folder. Both run the same statements in the same order and end by writing dbver into Setup. The
' gift card handler reads one setup row and checks its managerpass column against LogIn. It then
' opens the processor form named by CCProcessing, with some buttons hidden and the card and amount
' boxes made editable.
Imports System.Data.SQLite

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upgrades the configured database at dbpath to schema 2.337. Each step has its own empty
    ''' Catch, so a failing step is skipped and the next one still runs. Each table is renamed before
    ''' its new version is created, rows are copied before the old table is dropped, and the old Cross
    ''' and MerchantWARE tables are dropped only when their copy succeeded.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2337()
        ' Every command below is created against this one connection before it opens. The
        ' connection is opened once, just before the first command runs.
        Dim sqlConnection1 As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        ' cmd through cmd14 run in numeric order, grouped by table: Cross uses cmd to cmd3,
        ' SalesGrid uses cmd4 and cmd5, SavedTickets uses cmd6, MerchantWARE uses cmd7 to cmd10,
        ' and CCTransactionLog uses cmd11 to cmd14.
        Dim cmd As SQLiteCommand
        Dim cmd1 As SQLiteCommand
        Dim cmd2 As SQLiteCommand
        Dim cmd3 As SQLiteCommand
        Dim cmd4 As SQLiteCommand
        Dim cmd5 As SQLiteCommand
        Dim cmd6 As SQLiteCommand
        Dim cmd7 As SQLiteCommand
        Dim cmd8 As SQLiteCommand
        Dim cmd9 As SQLiteCommand
        Dim cmd10 As SQLiteCommand
        Dim cmd11 As SQLiteCommand
        Dim cmd12 As SQLiteCommand
        Dim cmd13 As SQLiteCommand
        Dim cmd14 As SQLiteCommand


        ' The rename must come first so the new Cross can take the name. If the rename fails, the
        ' old Cross still holds the name, so cmd1's CREATE fails as well.
        cmd = New SQLiteCommand("ALTER TABLE Cross RENAME TO CrossOld", sqlConnection1)
        ' The rebuilt Cross carries a Supply column and a composite key on InvoiceID and LineID,
        ' so two rows may share an invoice only with different line numbers.
        cmd1 = New SQLiteCommand("CREATE TABLE Cross (InvoiceID integer NOT NULL DEFAULT 0, LineID integer NOT NULL DEFAULT 0, ItemID text NOT NULL DEFAULT none, CustomerID integer NOT NULL DEFAULT 0, Supply real NOT NULL DEFAULT 0, Price real NOT NULL DEFAULT 0, Warranty real NOT NULL DEFAULT 0, Shipping real NOT NULL DEFAULT 0, SpecialOrder text NOT NULL DEFAULT none, Qty real NOT NULL DEFAULT 0, Tax real NOT NULL DEFAULT 0, Tax2 real NOT NULL DEFAULT 0, PRIMARY KEY('InvoiceID','LineID'))", sqlConnection1)
        ' Supply is filled from Inventory.SupplyPrice through a left join. A CrossOld row whose
        ' ItemID has no Inventory match is still copied, with a Supply of 0. If the copy breaks the
        ' InvoiceID/LineID key, the whole INSERT fails and copies nothing, and CrossOld is then
        ' kept.
        cmd2 = New SQLiteCommand("INSERT INTO Cross (invoiceid, LineID, ItemID, customerid, Supply, Price, Warranty, Shipping, SpecialOrder, Qty, Tax, Tax2) SELECT CrossOld.InvoiceID, CrossOld.LineID , CrossOld.ItemID , CrossOld.CustomerID , IFNULL(Inventory.SupplyPrice, 0) , CrossOld.Price , CrossOld.Warranty , CrossOld.Shipping , CrossOld.SpecialOrder , CrossOld.Qty , CrossOld.Tax , CrossOld.Tax2  FROM CrossOld LEFT JOIN Inventory ON Inventory.ItemID=CrossOld.ItemID", sqlConnection1)
        ' This drop runs only when crossCopied was set.
        cmd3 = New SQLiteCommand("DROP TABLE CrossOld", sqlConnection1)

        ' SalesGrid is dropped without copying its rows, so any rows it held are lost. If it does
        ' not exist, the drop fails and cmd5 still creates it.
        cmd4 = New SQLiteCommand("DROP TABLE SalesGrid", sqlConnection1)
        ' ItemNo is declared INTEGER PRIMARY KEY, which makes it SQLite's rowid alias, so each row
        ' has a distinct ItemNo.
        cmd5 = New SQLiteCommand("CREATE TABLE SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0')", sqlConnection1)

        ' SavedTickets repeats the SalesGrid columns and adds Designation. ItemNo is not a key
        ' here, so many rows may share one ItemNo. If the table already exists, this CREATE fails
        ' and the existing table is left as it is.
        cmd6 = New SQLiteCommand("CREATE TABLE SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none')", sqlConnection1)


        cmd7 = New SQLiteCommand("ALTER TABLE MerchantWARE RENAME TO MerchantWAREOld", sqlConnection1)
        ' The rebuilt table adds Genius and IPAddress. SiteID becomes the primary key, so each
        ' SiteID may appear only once.
        cmd8 = New SQLiteCommand("CREATE TABLE MerchantWARE (SiteID text NOT NULL DEFAULT 'none', AccountName text NOT NULL DEFAULT 'none', ForcedDuplicates logical NOT NULL DEFAULT '0', Key1 text NOT NULL DEFAULT 'none', Genius logical NOT NULL DEFAULT '0', IPAddress text NOT NULL DEFAULT 'none', PRIMARY KEY('SiteID'))", sqlConnection1)
        ' Only four columns are copied, so every copied row gets Genius '0' and IPAddress 'none'
        ' from the defaults. A duplicate or NULL SiteID in the old table makes the whole INSERT
        ' fail, and then merchantCopied stays False and MerchantWAREOld is kept.
        cmd9 = New SQLiteCommand("INSERT INTO MerchantWARE (SiteID, AccountName, ForcedDuplicates, Key1) SELECT SiteID, AccountName, ForcedDuplicates, Key1 FROM MerchantWAREOld", sqlConnection1)
        cmd10 = New SQLiteCommand("DROP TABLE MerchantWAREOld", sqlConnection1)


        cmd11 = New SQLiteCommand("ALTER TABLE CCTransactionLog RENAME TO CCTransactionLogOld", sqlConnection1)
        ' The new log adds TransactionType and PaymentType; all other columns keep their earlier
        ' names.
        cmd12 = New SQLiteCommand("CREATE TABLE CCTransactionLog (DT datetime NULL DEFAULT current_timestamp, Integration text NULL DEFAULT 'none', MerchantID text NULL DEFAULT 'none', UserID text NULL DEFAULT 'none', Amount text NULL DEFAULT 'none', Invoice text NULL DEFAULT 'none', Employee text NULL DEFAULT 'none', Last4Digits text NULL DEFAULT 'none', TransactionType text NULL DEFAULT 'none', PaymentType text NULL DEFAULT 'none', Approval text NULL DEFAULT 'none', ErrorCode text NULL DEFAULT 'none', ErrorMessage text NULL DEFAULT 'none')", sqlConnection1)
        ' TransactionType and PaymentType are left out of the copy, so every migrated log row gets
        ' 'none' in both.
        cmd13 = New SQLiteCommand("INSERT INTO CCTransactionLog (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, ErrorCode, ErrorMessage) SELECT DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, ErrorCode, ErrorMessage FROM CCTransactionLogOld", sqlConnection1)
        ' No flag guards this drop, so it runs whether or not cmd13 copied the rows.
        cmd14 = New SQLiteCommand("DROP TABLE CCTransactionLogOld", sqlConnection1)

        ' The UPDATE has no WHERE clause, so every row in Setup gets the new dbver. The value is
        ' bound as the text "2.337".
        Dim cmd111 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqlConnection1)
        cmd111.Parameters.AddWithValue("@dbver", "2.337")


        ' Each flag is set only when its copy INSERT returns without an exception, and it gates
        ' the DROP of the matching old table.
        Dim crossCopied As Boolean = False
        Dim merchantCopied As Boolean = False
        ' Open is outside every Try, so a bad path or password throws out of the method before any
        ' step runs. Once the connection is open, every step's exception is swallowed, so Close is
        ' always reached.
        sqlConnection1.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd2.ExecuteNonQuery()
            ' This line is skipped if ExecuteNonQuery throws. An empty CrossOld still counts as
            ' copied, because the INSERT succeeds with zero rows.
            crossCopied = True
        Catch ex As Exception
        End Try
        Try
            ' If the copy failed, CrossOld is kept and no error is shown.
            If crossCopied Then cmd3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd4.ExecuteNonQuery()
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
            cmd7.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd8.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd9.ExecuteNonQuery()
            ' As with Cross, this flag is set only after the INSERT completes.
            merchantCopied = True
        Catch ex As Exception
        End Try
        Try
            ' The drop is skipped if the copy threw, so the old merchant settings stay in
            ' MerchantWAREOld.
            If merchantCopied Then cmd10.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd11.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd12.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' No flag is recorded for this copy; cmd14 below runs regardless.
            cmd13.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd14.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' This runs even when earlier steps failed, so the stored version can read 2.337 on a
            ' schema that was only partly changed.
            cmd111.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlConnection1.Close()

    End Sub

    ''' <summary>
    ''' Runs the same statements, in the same order and with the same crossCopied and merchantCopied
    ''' guards, as ExecuteUpgradeDB2337. It targets PM.db3 in the application's startup folder
    ''' instead of dbpath.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2337Local()
        ' The path is the startup folder with "\PM.db3" appended; dbpath is not used here.
        Dim sqlConnection1 As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")

        Dim cmd As SQLiteCommand
        Dim cmd1 As SQLiteCommand
        Dim cmd2 As SQLiteCommand
        Dim cmd3 As SQLiteCommand
        Dim cmd4 As SQLiteCommand
        Dim cmd5 As SQLiteCommand
        Dim cmd6 As SQLiteCommand
        Dim cmd7 As SQLiteCommand
        Dim cmd8 As SQLiteCommand
        Dim cmd9 As SQLiteCommand
        Dim cmd10 As SQLiteCommand
        Dim cmd11 As SQLiteCommand
        Dim cmd12 As SQLiteCommand
        Dim cmd13 As SQLiteCommand
        Dim cmd14 As SQLiteCommand


        cmd = New SQLiteCommand("ALTER TABLE Cross RENAME TO CrossOld", sqlConnection1)
        cmd1 = New SQLiteCommand("CREATE TABLE Cross (InvoiceID integer NOT NULL DEFAULT 0, LineID integer NOT NULL DEFAULT 0, ItemID text NOT NULL DEFAULT none, CustomerID integer NOT NULL DEFAULT 0, Supply real NOT NULL DEFAULT 0, Price real NOT NULL DEFAULT 0, Warranty real NOT NULL DEFAULT 0, Shipping real NOT NULL DEFAULT 0, SpecialOrder text NOT NULL DEFAULT none, Qty real NOT NULL DEFAULT 0, Tax real NOT NULL DEFAULT 0, Tax2 real NOT NULL DEFAULT 0, PRIMARY KEY('InvoiceID','LineID'))", sqlConnection1)
        cmd2 = New SQLiteCommand("INSERT INTO Cross (invoiceid, LineID, ItemID, customerid, Supply, Price, Warranty, Shipping, SpecialOrder, Qty, Tax, Tax2) SELECT CrossOld.InvoiceID, CrossOld.LineID , CrossOld.ItemID , CrossOld.CustomerID , IFNULL(Inventory.SupplyPrice, 0) , CrossOld.Price , CrossOld.Warranty , CrossOld.Shipping , CrossOld.SpecialOrder , CrossOld.Qty , CrossOld.Tax , CrossOld.Tax2  FROM CrossOld LEFT JOIN Inventory ON Inventory.ItemID=CrossOld.ItemID", sqlConnection1)
        cmd3 = New SQLiteCommand("DROP TABLE CrossOld", sqlConnection1)

        cmd4 = New SQLiteCommand("DROP TABLE SalesGrid", sqlConnection1)
        cmd5 = New SQLiteCommand("CREATE TABLE SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0')", sqlConnection1)

        cmd6 = New SQLiteCommand("CREATE TABLE SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none')", sqlConnection1)


        cmd7 = New SQLiteCommand("ALTER TABLE MerchantWARE RENAME TO MerchantWAREOld", sqlConnection1)
        cmd8 = New SQLiteCommand("CREATE TABLE MerchantWARE (SiteID text NOT NULL DEFAULT 'none', AccountName text NOT NULL DEFAULT 'none', ForcedDuplicates logical NOT NULL DEFAULT '0', Key1 text NOT NULL DEFAULT 'none', Genius logical NOT NULL DEFAULT '0', IPAddress text NOT NULL DEFAULT 'none', PRIMARY KEY('SiteID'))", sqlConnection1)
        cmd9 = New SQLiteCommand("INSERT INTO MerchantWARE (SiteID, AccountName, ForcedDuplicates, Key1) SELECT SiteID, AccountName, ForcedDuplicates, Key1 FROM MerchantWAREOld", sqlConnection1)
        cmd10 = New SQLiteCommand("DROP TABLE MerchantWAREOld", sqlConnection1)


        cmd11 = New SQLiteCommand("ALTER TABLE CCTransactionLog RENAME TO CCTransactionLogOld", sqlConnection1)
        cmd12 = New SQLiteCommand("CREATE TABLE CCTransactionLog (DT datetime NULL DEFAULT current_timestamp, Integration text NULL DEFAULT 'none', MerchantID text NULL DEFAULT 'none', UserID text NULL DEFAULT 'none', Amount text NULL DEFAULT 'none', Invoice text NULL DEFAULT 'none', Employee text NULL DEFAULT 'none', Last4Digits text NULL DEFAULT 'none', TransactionType text NULL DEFAULT 'none', PaymentType text NULL DEFAULT 'none', Approval text NULL DEFAULT 'none', ErrorCode text NULL DEFAULT 'none', ErrorMessage text NULL DEFAULT 'none')", sqlConnection1)
        cmd13 = New SQLiteCommand("INSERT INTO CCTransactionLog (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, ErrorCode, ErrorMessage) SELECT DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, ErrorCode, ErrorMessage FROM CCTransactionLogOld", sqlConnection1)
        cmd14 = New SQLiteCommand("DROP TABLE CCTransactionLogOld", sqlConnection1)

        Dim cmd111 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqlConnection1)
        cmd111.Parameters.AddWithValue("@dbver", "2.337")


        Dim crossCopied As Boolean = False
        Dim merchantCopied As Boolean = False
        sqlConnection1.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd2.ExecuteNonQuery()
            crossCopied = True
        Catch ex As Exception
        End Try
        Try
            ' As in the dbpath upgrade, CrossOld is dropped only after its rows were copied into
            ' the new Cross.
            If crossCopied Then cmd3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd4.ExecuteNonQuery()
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
            cmd7.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd8.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd9.ExecuteNonQuery()
            merchantCopied = True
        Catch ex As Exception
        End Try
        Try
            ' MerchantWAREOld is kept when its copy threw.
            If merchantCopied Then cmd10.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd11.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd12.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd13.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' This drop runs even if cmd13 failed to copy the log rows.
            cmd14.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd111.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sqlConnection1.Close()

    End Sub


    ''' <summary>
    ''' Opens the gift card processor form only when the managerpass column of the setup row matches
    ''' LogIn. The form is chosen by CCProcessing.
    ''' </summary>
    Private Sub GiftCardsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiftCardsToolStripMenuItem.Click
        ' OpenSetupNT runs before SQLConnectionString, SqlCommandString and TableString are read
        ' below.
        OpenSetupNT()

        Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
        Dim reader As SQLiteDataReader
        Dim TempTable As DataTable
        Dim dr2 As DataRowView
        Dim cmd As New SQLiteCommand(SqlCommandString, sqlConnection1)

        sqlConnection1.Open()
        reader = cmd.ExecuteReader()

        TempTable = New DataTable(TableString)
        ' Load reads every row from the reader into TempTable.
        TempTable.Load(reader)

        ' Binding the table makes Current the DataRowView of the first row. If the query returns
        ' no rows, Current is Nothing and the dr2.Row access below throws.
        BindingSource1.DataSource = TempTable   ' IMPORTANT
        dr2 = BindingSource1.Current

        Dim processor As XCHARGE
        Dim processor2 As MerchantWARE
        Dim processor3 As ChargeItPro
        Dim processor4 As MercuryPay
        Dim processor5 As MercuryPay2

        ' result is reset first so a True left from an earlier check cannot grant access here.
        result = False
        ' Access is granted only when the first row's managerpass equals LogIn; any other value
        ' leaves result False.
        If dr2.Row.Item("managerpass") = LogIn Then result = True

        ' The reader and connection are closed before any dialog opens, so the database is not
        ' held while a processor form is shown.
        reader.Close()
        sqlConnection1.Close()

        If result = True Then

            ' Only the five exact strings tested here open a form. Any other value, including an
            ' empty one, falls to the message in the Else branch.
            If CCProcessing = "X-Charge" Then

                ' My.Forms returns the form's default instance. A form shown with ShowDialog is
                ' hidden rather than disposed when closed, so the hidden buttons and read-only
                ' changes below stay on that instance after it closes.
                processor = My.Forms.XCHARGE

                ' Hiding these buttons and relabelling Button22 narrows the form for this entry
                ' point. Text3 and TextAmount are made editable so values can be typed in
                ' directly.
                With processor
                    .Button17.Visible = False
                    .Button10.Visible = False
                    .Button18.Visible = False
                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button21.Visible = False
                    .Button8.Visible = False
                    .Button5.Visible = False
                    .Button7.Visible = False
                    .Button22.Text = "Main Menu"
                    .Text3.ReadOnly = False
                    .TextAmount.ReadOnly = False
                    .ShowDialog()
                End With

            ElseIf CCProcessing = "MerchantWARE" Then
                processor2 = My.Forms.MerchantWARE

                With processor2
                    .Button3.Visible = False
                    .Button5.Visible = False
                    .Button17.Visible = False
                    .Button19.Visible = False
                    .Button10.Visible = False
                    .Button18.Text = "Main Menu"
                    .Text3.ReadOnly = False
                    .TextAmount.ReadOnly = False
                    ' Only the MerchantWARE form is resized here; the other forms keep their own
                    ' width.
                    .Width = 798

                    .ShowDialog()
                End With

            ElseIf CCProcessing = "ChargeItPro" Then
                processor3 = My.Forms.ChargeItPro

                With processor3
                    .Button5.Visible = False
                    .Button8.Visible = False
                    .Button17.Visible = False
                    .Button18.Visible = False
                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button21.Visible = False
                    .Text3.ReadOnly = False
                    .TextAmount.ReadOnly = False
                    .Button22.Text = "Main Menu"
                    .ShowDialog()
                End With

            ElseIf CCProcessing = "Mercury" Then
                processor4 = My.Forms.MercuryPay

                With processor4
                    .Button17.Visible = False
                    .Button18.Visible = False
                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button20.Visible = False
                    .Button21.Visible = False
                    .Button8.Visible = False
                    .Button7.Visible = False
                    .Button22.Text = "Main Menu"
                    .Text3.ReadOnly = False
                    .TextAmount.ReadOnly = False
                    .ShowDialog()
                End With


            ElseIf CCProcessing = "Mercury2" Then
                ' Mercury2 hides a different set of buttons than Mercury.
                processor5 = My.Forms.MercuryPay2

                With processor5
                    .Button17.Visible = False
                    .Button13.Visible = False
                    .Button2.Visible = False
                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button21.Visible = False
                    .Button8.Visible = False
                    .Button7.Visible = False
                    .Button22.Text = "Main Menu"
                    ' On this form the editable box is TextBox1 rather than Text3.
                    .TextBox1.ReadOnly = False
                    .TextAmount.ReadOnly = False
                    .ShowDialog()
                End With
            Else
                ' The message is shown for any CCProcessing value not matched above.
                MsgBox("Please select a Gift Card Processor first." & vbCrLf & _
                "X-Charge, MerchantWare, ChargeItPro and Mercury offer GIFT card processing.", MsgBoxStyle.Information, "Information")
                ' After the message, the credit card setup handler is called directly, with its
                ' own menu item as sender, so a processor can be chosen.
                CreditCardProcessingSetupToolStripMenuItem_Click(CreditCardProcessingSetupToolStripMenuItem, New System.EventArgs)
            End If

        Else

            ' A wrong password opens no processor form.
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")

        End If

    End Sub

End Class
