' COPIES TABLES OUT OF TWO OLDER DATABASES, THE ENCRYPTED SQL SERVER COMPACT FILE PM.SDF AND THE
' ACCESS FILE PM.POS, INTO THE SQLITE FILE PM.DB3 IN THE APPLICATION FOLDER. EACH METHOD READS
' EVERY ROW OF ONE SOURCE TABLE, INSERTS IT INTO THE SQLITE TABLE OF THE SAME NAME THROUGH
' PARAMETERS, THEN DELETES THE SOURCE ROWS. EACH METHOD BUT THE LAST THEN CALLS THE METHOD FOR THE
' NEXT TABLE, SO THE CALLS FORM TWO CHAINS: SETUP, INVOICE, THEN INVENTORY FROM ACCESS, AND COUPON
' LINES THROUGH APPOINTMENT SETUP FROM THE SDF FILE. THE FORM FIELD K IS SHARED BY ALL OF THEM AS
' A RUNNING ROW COUNT SHOWN IN LABEL11. THE SDF CHAIN ENDS BY RUNNING THE FINAL UPGRADE STEPS AND
' RESTARTING THE APPLICATION.
Imports System.Data.SqlServerCe
Imports System.Data.SQLite
Imports System.Data.OleDb
Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' COPIES COUPONLINES FROM THE SDF FILE INTO SQLITE AND HANDS ON TO COUPONSSDF. THE SQLITE
    ''' TABLE IS NOT CLEARED FIRST, SO ITS EXISTING ROWS STAY AND THE COPIED ROWS ARE ADDED TO THEM.
    ''' </summary>
    Private Sub CouponLinesSDF()
        Dim sdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmd As New SqlCeCommand("SELECT * FROM CouponLines", sdf)
        ' THIS DELETE IS BUILT HERE BUT RUNS ONLY AFTER THE SQLITE COMMIT, SO THE SOURCE ROWS ARE
        ' REMOVED ONLY ONCE THEIR COPIES ARE STORED.
        Dim cmd2 As New SqlCeCommand("DELETE FROM CouponLines", sdf)
        sdf.Open()
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        Dim sqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        ' THERE IS NO CATCH. AN EXCEPTION CLOSES THE CONNECTIONS IN THE FINALLY AND THEN
        ' PROPAGATES. IT SKIPS THE MESSAGE AND THE CALL TO THE NEXT TABLE, SO THE CHAIN STOPS AT
        ' THE FAILING TABLE.
        Try
        sqlite.Open()
        Dim tx As SQLiteTransaction = sqlite.BeginTransaction()

        While reader.Read
            ' THE ROWS ARE INSERTED IN ONE TRANSACTION, SO NONE STAYS IN SQLITE IF A LATER ROW
            ' FAILS.
            Using writecmd As New SQLiteCommand("INSERT INTO CouponLines (cpnname, [lineNo], lntext, fntsize, fntcolor, fntstyle, fnteffect, fntname, txtalignment, LineSpacing) VALUES (@cpnname, @lineNo, @lntext, @fntsize, @fntcolor, @fntstyle, @fnteffect, @fntname, @txtalignment, @LineSpacing)", sqlite)
                ' VALUES ARE PASSED AS READ, WITH NO CONVERSION, SO EACH SQLITE COLUMN GETS THE
                ' SDF COLUMN OF THE SAME NAME. A NULL IN THE SOURCE ARRIVES AS DBNULL.
                writecmd.Parameters.AddWithValue("@cpnname", reader.Item("cpnname"))
                writecmd.Parameters.AddWithValue("@lineNo", reader.Item("lineNo"))
                writecmd.Parameters.AddWithValue("@lntext", reader.Item("lntext"))
                writecmd.Parameters.AddWithValue("@fntsize", reader.Item("fntsize"))
                writecmd.Parameters.AddWithValue("@fntcolor", reader.Item("fntcolor"))
                writecmd.Parameters.AddWithValue("@fntstyle", reader.Item("fntstyle"))
                writecmd.Parameters.AddWithValue("@fnteffect", reader.Item("fnteffect"))
                writecmd.Parameters.AddWithValue("@fntname", reader.Item("fntname"))
                writecmd.Parameters.AddWithValue("@txtalignment", reader.Item("txtalignment"))
                writecmd.Parameters.AddWithValue("@LineSpacing", reader.Item("LineSpacing"))
                writecmd.ExecuteNonQuery()
            End Using
            ' K IS ONLY INCREMENTED IN THESE METHODS AND NEVER RESET. IF K WAS 40 BEFORE THIS
            ' TABLE AND 10 ROWS ARE COPIED HERE, THE STATUS SHOWS 50.
            k = k + 1
        End While

        Label11.Text = "Status: " & k & " records copied..."
        ' THE COMMIT COMES BEFORE THE SOURCE DELETE, SO A FAILED COPY LEAVES THE SDF ROWS IN
        ' PLACE. IF THE DELETE ITSELF FAILS, THE COPIED ROWS ARE ALREADY KEPT IN SQLITE.
        tx.Commit()
        cmd2.ExecuteNonQuery()
        Finally
            reader.Close()
            sdf.Close()
            sqlite.Close()
        End Try
        MsgBox("Table 25 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        CouponsSDF()
    End Sub
    ''' <summary>
    ''' COPIES COUPONS WITHOUT A TRANSACTION. THE SQLITE TABLE IS EMPTIED FIRST, THEN EACH INSERT
    ''' COMMITS ON ITS OWN, SO ROWS INSERTED BEFORE A FAILURE STAY IN SQLITE.
    ''' </summary>
    Private Sub CouponsSDF()
        Dim sdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmd As New SqlCeCommand("SELECT * FROM Coupons", sdf)
        Dim cmd3 As SQLiteCommand
        Dim cmd2 As New SqlCeCommand("DELETE FROM Coupons", sdf)
        sdf.Open()
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        Dim sqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        sqlite.Open()
        ' CLEARING THE TARGET FIRST MEANS A RERUN AFTER A PARTIAL COPY DOES NOT DUPLICATE COUPONS.
        ' ANY COUPONS ALREADY IN SQLITE ARE REPLACED BY THE SDF SET.
        cmd3 = New SQLiteCommand("DELETE FROM Coupons", sqlite)
        cmd3.ExecuteNonQuery()

        While reader.Read
            Using writecmd As New SQLiteCommand("INSERT INTO Coupons (cpncode, brcdfntsize, pricedscnt, percentagedscnt, barcodeAlignment, cpnname) VALUES (@cpncode, @brcdfntsize, @pricedscnt, @percentagedscnt, @barcodeAlignment, @cpnname)", sqlite)
                writecmd.Parameters.AddWithValue("@cpncode", reader.Item("cpncode"))
                writecmd.Parameters.AddWithValue("@brcdfntsize", reader.Item("brcdfntsize"))
                writecmd.Parameters.AddWithValue("@pricedscnt", reader.Item("pricedscnt"))
                writecmd.Parameters.AddWithValue("@percentagedscnt", reader.Item("percentagedscnt"))
                writecmd.Parameters.AddWithValue("@barcodeAlignment", reader.Item("barcodeAlignment"))
                writecmd.Parameters.AddWithValue("@cpnname", reader.Item("cpnname"))
                writecmd.ExecuteNonQuery()
            End Using
            k = k + 1
        End While

        Label11.Text = "Status: " & k & " records copied..."
        ' NO COMMIT IS NEEDED BEFORE THIS DELETE, BECAUSE EACH INSERT ABOVE WAS STORED AS IT RAN.
        cmd2.ExecuteNonQuery()
        Finally
            reader.Close()
            sdf.Close()
            sqlite.Close()
        End Try
        MsgBox("Table 26 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        CouponTimeSDF()
    End Sub
    ''' <summary>
    ''' COPIES COUPONTIME IN ONE TRANSACTION, ADDING TO WHATEVER THE SQLITE TABLE ALREADY HOLDS,
    ''' THEN HANDS ON TO PACKAGESSDF.
    ''' </summary>
    Private Sub CouponTimeSDF()
        Dim sdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmd As New SqlCeCommand("SELECT * FROM CouponTime", sdf)
        Dim cmd2 As New SqlCeCommand("DELETE FROM CouponTime", sdf)
        sdf.Open()
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        Dim sqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        sqlite.Open()
        Dim tx As SQLiteTransaction = sqlite.BeginTransaction()

        While reader.Read
            Using writecmd As New SQLiteCommand("INSERT INTO CouponTime (cpncode,cpntime) VALUES (@cpncode,@cpntime)", sqlite)
                writecmd.Parameters.AddWithValue("@cpncode", reader.Item("cpncode"))
                writecmd.Parameters.AddWithValue("@cpntime", reader.Item("cpntime"))
                writecmd.ExecuteNonQuery()
            End Using
            k = k + 1
        End While

        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        ' AS IN COUPONLINESSDF, THE SDF ROWS ARE DELETED ONLY AFTER THE COMMIT SUCCEEDS.
        cmd2.ExecuteNonQuery()
        Finally
            reader.Close()
            sdf.Close()
            sqlite.Close()
        End Try
        MsgBox("Table 27 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        PackagesSDF()
    End Sub
    ''' <summary>
    ''' COPIES PACKAGES THE SAME WAY AS COUPONTIME. IT USES ONE TRANSACTION, ADDS TO THE SQLITE
    ''' TABLE, COMMITS, THEN DELETES THE SDF ROWS.
    ''' </summary>
    Private Sub PackagesSDF()
        Dim sdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmd As New SqlCeCommand("SELECT * FROM Packages", sdf)
        Dim cmd2 As New SqlCeCommand("DELETE FROM Packages", sdf)
        sdf.Open()
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        Dim sqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        sqlite.Open()
        Dim tx As SQLiteTransaction = sqlite.BeginTransaction()

        While reader.Read
            Using writecmd As New SQLiteCommand("INSERT INTO Packages (package,serviceproduct) VALUES (@package,@serviceproduct)", sqlite)
                writecmd.Parameters.AddWithValue("@package", reader.Item("package"))
                writecmd.Parameters.AddWithValue("@serviceproduct", reader.Item("serviceproduct"))
                writecmd.ExecuteNonQuery()
            End Using
            k = k + 1
        End While

        Label11.Text = "Status: " & k & " records copied..."
        tx.Commit()
        cmd2.ExecuteNonQuery()
        Finally
            reader.Close()
            sdf.Close()
            sqlite.Close()
        End Try
        MsgBox("Table 28 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        AppointmentsSetupSDF()
    End Sub
    ''' <summary>
    ''' COPIES APPOINTMENTSSETUP AS THE LAST TABLE OF THE SDF CHAIN. IT THEN RUNS THE FINAL UPGRADE
    ''' STEPS AND RESTARTS THE APPLICATION INSTEAD OF CALLING ANOTHER TABLE METHOD.
    ''' </summary>
    Private Sub AppointmentsSetupSDF()
        Dim cmd3 As SQLiteCommand
        Dim sdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim cmd As New SqlCeCommand("SELECT * FROM AppointmentsSetup", sdf)
        Dim cmd2 As New SqlCeCommand("DELETE FROM AppointmentsSetup", sdf)
        sdf.Open()
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        Dim sqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        sqlite.Open()
        ' LIKE COUPONSSDF, THIS EMPTIES THE SQLITE TABLE BEFORE INSERTING, WITH NO TRANSACTION. ON
        ' SUCCESS THE TARGET HOLDS JUST THE TIMEFROM AND TIMETO ROWS READ FROM THE SDF FILE.
        cmd3 = New SQLiteCommand("DELETE FROM AppointmentsSetup", sqlite)
        cmd3.ExecuteNonQuery()

        While reader.Read
            Using writecmd As New SQLiteCommand("INSERT INTO AppointmentsSetup (TimeFrom,TimeTo) VALUES (@TimeFrom,@TimeTo)", sqlite)
                writecmd.Parameters.AddWithValue("@TimeFrom", reader.Item("TimeFrom"))
                writecmd.Parameters.AddWithValue("@TimeTo", reader.Item("TimeTo"))

                writecmd.ExecuteNonQuery()
            End Using
            k = k + 1
        End While

        Label11.Text = "Status: " & k & " records copied..."
        cmd2.ExecuteNonQuery()
        Finally
            reader.Close()
            sdf.Close()
            sqlite.Close()
        End Try
        ' THESE TWO STEPS RUN ONLY AFTER THE COPY SUCCEEDED, BECAUSE AN EXCEPTION ABOVE LEAVES
        ' THROUGH THE FINALLY BEFORE IT GETS HERE. BOTH CONNECTIONS ARE ALREADY CLOSED AT THIS
        ' POINT.
        UpgradeToNewButtons()
        UpgradeSupplyPricesInCrossTable()
        ' SETS THE DEFAULT CURSOR BEFORE THE MESSAGE BOX, SINCE THE RESTART FOLLOWS AS SOON AS THE
        ' BOX IS DISMISSED.
        Me.Cursor = Cursors.Default
        MsgBox("Upgrade completed successfully!" & vbLf & _
        "The software will restart now, in order for these changes to take effect.", MsgBoxStyle.OkOnly, "Information")
        ' THE FORM1 BUTTON HANDLER IS CALLED DIRECTLY, WITH NO SENDER AND EMPTY EVENT ARGUMENTS.
        ' APPLICATION.RESTART THEN CLOSES THE RUNNING INSTANCE AND STARTS A NEW ONE.
        Form1.Button5_Click(Nothing, New EventArgs())
        Application.Restart()
    End Sub
    ''' <summary>
    ''' COPIES THE SETUP TABLE FROM THE ACCESS FILE INTO SQLITE AS TABLE 1 OF 29, THEN HANDS ON TO
    ''' INVOICEACCDB. THE VERSION VALUE ALREADY STORED IN SQLITE IS KEPT INSTEAD OF ANY VALUE FROM
    ''' ACCESS.
    ''' </summary>
    Private Sub SetupACCDB()
        Dim accdb As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;") 'CREATES CONNECTION FOR THE ACCESS DATABASE
        Dim sqlite As SQLiteConnection 'CREATES CONNECTION FOR THE SQLITE DATABASE
        Dim dr As OleDbDataReader 'GETS DATA READER FOR THE ACCESS DATABASE
        Dim cmd As New OleDbCommand("SELECT * FROM Setup", accdb) 'SELECTS ALL THE DATA OF THE TABLE YOU ARE UPGRADING
        Dim sqlitecmd As SQLiteCommand
        Dim cmddel As New OleDbCommand("DELETE FROM Setup", accdb) 'DELETES THE DATA THAT WAS SUCCESSFULLY COPIED
        accdb.Open()
        dr = cmd.ExecuteReader()
        sqlite = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD") 'ACCDB INTO SQLITE
        Dim sqlcommand2 As New SQLiteCommand("SELECT * FROM Setup", sqlite)
        Try
        sqlite.Open()
        ' THE CURRENT SQLITE SETUP ROWS ARE READ BEFORE THEY ARE DELETED, SO THEIR DBVER CAN BE
        ' WRITTEN BACK INTO THE COPIED ROWS.
        Dim dr2 As SQLiteDataReader = sqlcommand2.ExecuteReader() 'GETS THE DATA READER PF THE SQLITE DATABASE
        Dim dbver As String = Nothing
        ' IF SEVERAL ROWS EXIST, EACH ONE OVERWRITES DBVER AND THE LAST ROW READ WINS. WITH NO
        ' ROWS, DBVER STAYS NOTHING.
        While dr2.Read
            dbver = dr2.Item("dbver").ToString()
        End While
        ' THE SQLITE SETUP TABLE IS EMPTIED SO IT ENDS WITH THE ACCESS SETTINGS ONLY. THIS DELETE
        ' AND THE INSERTS RUN WITHOUT A TRANSACTION, SO EACH ONE IS STORED AS SOON AS IT RUNS.
        sqlitecmd = New SQLiteCommand("DELETE FROM Setup", sqlite)
        sqlitecmd.ExecuteNonQuery()
        While dr.Read
            Using writecmd As New SQLiteCommand("INSERT INTO Setup (CompanyName,companyphone,companyaddress,Managerpass,register,location,Printer ,custinfo ,barcode ,endmsg ,endmsg2 ,endmsg3,Curency ,printeroff ,logo ,drawer, cashdrawerstring ,barcodefont,tax1,tax2, invnum, CustNum ,ReceiptPrinter ,ReportsPrinter, BarcodePrinter,bDayNote ,bDayNoteDays,horizontalreceiptmargin ,decimals,PolePORT, PoleChars,CCProcessing, ScalePort, AutoComplete, TaxCodependent, backup1, dbver) VALUES (@CompanyName, @companyphone, @companyaddress, @Managerpass, @register, @location, @Printer , @custinfo , @barcode , @endmsg , @endmsg2 , @endmsg3, @Curency , @printeroff , @logo , @drawer, @cashdrawerstring , @barcodefont, @tax1, @tax2, @invnum, @CustNum , @ReceiptPrinter , @ReportsPrinter, @BarcodePrinter, @bDayNote , @bDayNoteDays, @horizontalreceiptmargin , @decimals, @PolePORT, @PoleChars, @CCProcessing, @ScalePort, @AutoComplete, @TaxCodependent, @backup1, @dbver)", sqlite)
                writecmd.Parameters.AddWithValue("@CompanyName", dr("CompanyName"))
                writecmd.Parameters.AddWithValue("@companyphone", dr("companyphone"))
                writecmd.Parameters.AddWithValue("@companyaddress", dr("companyaddress"))
                writecmd.Parameters.AddWithValue("@Managerpass", dr("Managerpass"))
                writecmd.Parameters.AddWithValue("@register", dr("register"))
                ' LOCATION HERE, AND SCALEPORT BELOW, ARE REQUESTED WITH DIFFERENT CAPITALS FROM
                ' THE PARAMETER NAMES. THE OLEDB READER FALLS BACK TO A CASE-INSENSITIVE NAME
                ' MATCH WHEN NO EXACT MATCH EXISTS.
                writecmd.Parameters.AddWithValue("@location", dr("Location"))
                writecmd.Parameters.AddWithValue("@Printer", dr("Printer"))
                writecmd.Parameters.AddWithValue("@custinfo", dr("custinfo"))
                writecmd.Parameters.AddWithValue("@barcode", dr("barcode"))
                writecmd.Parameters.AddWithValue("@endmsg", dr("endmsg"))
                writecmd.Parameters.AddWithValue("@endmsg2", dr("endmsg2"))
                writecmd.Parameters.AddWithValue("@endmsg3", dr("endmsg3"))
                writecmd.Parameters.AddWithValue("@Curency", dr("Curency"))
                writecmd.Parameters.AddWithValue("@printeroff", dr("printeroff"))
                writecmd.Parameters.AddWithValue("@logo", dr("logo"))
                writecmd.Parameters.AddWithValue("@drawer", dr("drawer"))
                writecmd.Parameters.AddWithValue("@cashdrawerstring", dr("cashdrawerstring"))
                writecmd.Parameters.AddWithValue("@barcodefont", dr("barcodefont"))
                writecmd.Parameters.AddWithValue("@tax1", dr("tax1"))
                writecmd.Parameters.AddWithValue("@tax2", dr("tax2"))
                writecmd.Parameters.AddWithValue("@invnum", dr("invnum"))
                writecmd.Parameters.AddWithValue("@CustNum", dr("CustNum"))
                writecmd.Parameters.AddWithValue("@ReceiptPrinter", dr("ReceiptPrinter"))
                writecmd.Parameters.AddWithValue("@ReportsPrinter", dr("ReportsPrinter"))
                writecmd.Parameters.AddWithValue("@BarcodePrinter", dr("BarcodePrinter"))
                writecmd.Parameters.AddWithValue("@bDayNote", dr("bDayNote"))
                writecmd.Parameters.AddWithValue("@bDayNoteDays", dr("bDayNoteDays"))
                writecmd.Parameters.AddWithValue("@horizontalreceiptmargin", dr("horizontalreceiptmargin"))
                writecmd.Parameters.AddWithValue("@decimals", dr("decimals"))
                writecmd.Parameters.AddWithValue("@PolePORT", dr("PolePORT"))
                writecmd.Parameters.AddWithValue("@PoleChars", dr("PoleChars"))
                writecmd.Parameters.AddWithValue("@CCProcessing", dr("CCProcessing"))
                writecmd.Parameters.AddWithValue("@ScalePort", dr("ScalePORT"))
                writecmd.Parameters.AddWithValue("@AutoComplete", dr("AutoComplete"))
                writecmd.Parameters.AddWithValue("@TaxCodependent", dr("TaxCodependent"))
                writecmd.Parameters.AddWithValue("@backup1", dr("backup1"))
                ' EVERY COPIED ROW GETS THE SAME DBVER, THE VALUE READ FROM SQLITE ABOVE, NOT ONE
                ' FROM THE ACCESS ROW.
                writecmd.Parameters.AddWithValue("@dbver", dbver)
                writecmd.ExecuteNonQuery()
            End Using

            k = k + 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' THE ACCESS READER IS CLOSED BEFORE THE DELETE RUNS ON THE SAME CONNECTION. THE FINALLY
        ' CLOSES IT AGAIN, WHICH ALSO COVERS THE PATH WHERE AN EXCEPTION SKIPS THIS LINE.
        dr.Close()
        ' THE ACCESS SETUP ROWS ARE REMOVED ONLY AFTER EVERY INSERT HAS RUN WITHOUT AN EXCEPTION.
        cmddel.ExecuteNonQuery()
        Finally
            dr.Close()
            accdb.Close()
            sqlite.Close()
        End Try
        MsgBox("Table 1 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        invoiceACCDB()
    End Sub
    ''' <summary>
    ''' COPIES THE INVOICE TABLE FROM ACCESS IN ONE SQLITE TRANSACTION, ADDING TO THE SQLITE TABLE.
    ''' IT THEN DELETES THE ACCESS ROWS AND HANDS ON TO INVENTORYACCDB.
    ''' </summary>
    Private Sub invoiceACCDB()
        Dim accdb As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\pm.pos;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;") 'CREATES CONNECTION FOR THE ACCESS DATABASE
        Dim sqlite As SQLiteConnection 'CREATES CONNECTION FOR THE SQLITE DATABASE
        Dim dr As OleDbDataReader 'GETS DATA READER FOR THE ACCESS DATABASE
        Dim cmd As New OleDbCommand("SELECT * FROM invoice", accdb) 'SELECTS ALL THE DATA OF THE TABLE YOU ARE UPGRADING
        Dim cmd2 As New OleDbCommand("DELETE FROM invoice", accdb) 'DELETES THE DATA THAT WAS SUCCESSFULLY COPIED
        accdb.Open()
        dr = cmd.ExecuteReader()
        sqlite = New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD") 'ACCDB INTO SQLITE
        Try
        sqlite.Open()

        Dim tx As SQLiteTransaction = sqlite.BeginTransaction()
        While dr.Read
            ' THE BRACKETS MAKE SQLITE TREAT DATE AND TIME STRICTLY AS COLUMN IDENTIFIERS IN THE
            ' COLUMN LIST.
            Using writecmd As New SQLiteCommand("INSERT INTO invoice (invoiceid,[Date],[Time],salesperson,register,locationorsource,payment,MultiPayAmnts,Refunded) VALUES (@invoiceid, @Date, @Time, @salesperson, @register, @locationorsource, @payment, @MultiPayAmnts, @Refunded)", sqlite)
                writecmd.Parameters.AddWithValue("@invoiceid", dr("invoiceid"))
                writecmd.Parameters.AddWithValue("@Date", dr("Date"))
                writecmd.Parameters.AddWithValue("@Time", dr("Time"))
                writecmd.Parameters.AddWithValue("@salesperson", dr("salesperson"))
                writecmd.Parameters.AddWithValue("@register", dr("register"))
                writecmd.Parameters.AddWithValue("@locationorsource", dr("locationorsource"))
                writecmd.Parameters.AddWithValue("@payment", dr("payment"))
                writecmd.Parameters.AddWithValue("@MultiPayAmnts", dr("MultiPayAmnts"))
                writecmd.Parameters.AddWithValue("@Refunded", dr("Refunded"))
                writecmd.ExecuteNonQuery()
            End Using
            k = k + 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' THE COMMIT COMES BEFORE THE READER IS CLOSED AND THE ACCESS ROWS ARE DELETED, SO THE
        ' INVOICES ARE REMOVED FROM PM.POS ONLY ONCE SQLITE HOLDS THEM.
        tx.Commit()
        dr.Close()
        cmd2.ExecuteNonQuery()
        Finally
            dr.Close()
            accdb.Close()
            sqlite.Close()
        End Try
        ' REACHED ONLY WHEN NO EXCEPTION LEFT THE TRY. THE MESSAGE BOX BLOCKS UNTIL IT IS
        ' DISMISSED, AND ONLY THEN DOES THE NEXT TABLE START.
        MsgBox("Table 2 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information, "Information")
        inventoryACCDB()
    End Sub
End Class
