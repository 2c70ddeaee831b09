Imports System.Data.SqlServerCe
Imports System.Data.SQLite

Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the first step of a fixed chain. Each step copies one table, empties it in the old
    ''' file, shows a message and then calls the next step. The order is Setup, invoice, inventory,
    ''' supplier, Markup, Customer, then crossSDF. An exception in any step stops all later steps.
    ''' </summary>
    Private Sub SetupSDF()
        ' Each step builds this same connection string and opens and closes its own pair of
        ' connections, so no connection is shared between tables.
        Dim PMsdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        ' Both commands are bound to PMsdf before it is opened. The select feeds the copy loop,
        ' and the delete runs only at the end of the step, after the last row has been written to
        ' the new file.
        Dim sdfselect As New SqlCeCommand("SELECT * FROM Setup", PMsdf)
        Dim sdfdelete As New SqlCeCommand("DELETE FROM Setup", PMsdf)
        ' Declared as Nothing outside the Try so that the Finally block can tell whether
        ' ExecuteReader was reached before it tries to close the reader.
        Dim pmsdfv As SqlCeDataReader = Nothing
        ' The destination is PM.db3 in the same folder as the executable. It is opened inside the
        ' Try, so a failed Open still reaches the Finally cleanup, which closes both connections.
        Dim PMsqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        ' The old file is opened before the new one. If this Open throws, nothing in PM.db3 has
        ' been read or changed yet, and the chain stops here.
        PMsdf.Open()
        ' The source reader stays open for the whole step. While it is open, the SQLite connection
        ' reads dbver, clears Setup and inserts the rows one by one.
        pmsdfv = sdfselect.ExecuteReader
        Dim sqliteselect As New SQLiteCommand("SELECT * FROM Setup", PMsqlite)
        Dim sqliteselectv As SQLiteDataReader
        Dim sqlitedelete As SQLiteCommand
        Dim dbver As String
        ' This step opens no transaction. The delete below and each insert therefore commit on
        ' their own, so a failure part way through leaves the new Setup table emptied and only
        ' partly refilled.
        PMsqlite.Open()
        sqliteselectv = sqliteselect.ExecuteReader
        ' If the new Setup table has no rows, this loop never runs and dbver is still Nothing when
        ' it is bound below.
        While sqliteselectv.Read
            ' Only the last row's dbver survives this loop. It is the version held by the new
            ' database, and it is written back into the copied settings below, so the old file's
            ' own dbver is never carried over.
            dbver = sqliteselectv("dbver").ToString
        End While

        ' The dbver read above has to happen before this delete, because emptying Setup here also
        ' removes that value. Afterwards Setup holds only the rows copied from the old file.
        sqlitedelete = New SQLiteCommand("DELETE FROM Setup", PMsqlite)
        sqlitedelete.ExecuteNonQuery()

        ' When the old Setup table is empty, this loop body never runs and k stays the same. The
        ' old table is still emptied at the end, and the new table is still left cleared.
        While pmsdfv.Read
            ' One command is built per row. All 37 columns are copied by name from the old row,
            ' except dbver, which comes from the new database.
            Using sqlitecomm As SQLiteCommand = New SQLiteCommand("INSERT INTO Setup (CompanyName,companyphone,companyaddress,Managerpass,register,location,Printer ,custinfo ,barcode ,endmsg ,endmsg2 ,endmsg3,Curency ,printeroff ,logo ,drawer, cashdrawerstring ,barcodefont,tax1,tax2, invnum, CustNum ,ReceiptPrinter ,ReportsPrinter, BarcodePrinter,bDayNote ,bDayNoteDays,horizontalreceiptmargin ,decimals,PolePORT, PoleChars,CCProcessing, ScalePort, AutoComplete, TaxCodependent, backup1, dbver) VALUES (@CompanyName, @companyphone, @companyaddress, @Managerpass, @register, @location, @Printer , @custinfo , @barcode , @endmsg , @endmsg2 , @endmsg3, @Curency , @printeroff , @logo , @drawer, @cashdrawerstring , @barcodefont, @tax1, @tax2, @invnum, @CustNum , @ReceiptPrinter , @ReportsPrinter, @BarcodePrinter, @bDayNote , @bDayNoteDays, @horizontalreceiptmargin , @decimals, @PolePORT, @PoleChars, @CCProcessing, @ScalePort, @AutoComplete, @TaxCodependent, @backup1, @dbver)", PMsqlite)
                sqlitecomm.Parameters.AddWithValue("@CompanyName", pmsdfv("CompanyName"))
                sqlitecomm.Parameters.AddWithValue("@companyphone", pmsdfv("companyphone"))
                sqlitecomm.Parameters.AddWithValue("@companyaddress", pmsdfv("companyaddress"))
                sqlitecomm.Parameters.AddWithValue("@Managerpass", pmsdfv("Managerpass"))
                sqlitecomm.Parameters.AddWithValue("@register", pmsdfv("register"))
                sqlitecomm.Parameters.AddWithValue("@location", pmsdfv("Location"))
                sqlitecomm.Parameters.AddWithValue("@Printer", pmsdfv("Printer"))
                sqlitecomm.Parameters.AddWithValue("@custinfo", pmsdfv("custinfo"))
                sqlitecomm.Parameters.AddWithValue("@barcode", pmsdfv("barcode"))
                sqlitecomm.Parameters.AddWithValue("@endmsg", pmsdfv("endmsg"))
                sqlitecomm.Parameters.AddWithValue("@endmsg2", pmsdfv("endmsg2"))
                sqlitecomm.Parameters.AddWithValue("@endmsg3", pmsdfv("endmsg3"))
                sqlitecomm.Parameters.AddWithValue("@Curency", pmsdfv("Curency"))
                sqlitecomm.Parameters.AddWithValue("@printeroff", pmsdfv("printeroff"))
                sqlitecomm.Parameters.AddWithValue("@logo", pmsdfv("logo"))
                sqlitecomm.Parameters.AddWithValue("@drawer", pmsdfv("drawer"))
                sqlitecomm.Parameters.AddWithValue("@cashdrawerstring", pmsdfv("cashdrawerstring"))
                sqlitecomm.Parameters.AddWithValue("@barcodefont", pmsdfv("barcodefont"))
                sqlitecomm.Parameters.AddWithValue("@tax1", pmsdfv("tax1"))
                sqlitecomm.Parameters.AddWithValue("@tax2", pmsdfv("tax2"))
                sqlitecomm.Parameters.AddWithValue("@invnum", pmsdfv("invnum"))
                sqlitecomm.Parameters.AddWithValue("@CustNum", pmsdfv("CustNum"))
                sqlitecomm.Parameters.AddWithValue("@ReceiptPrinter", pmsdfv("ReceiptPrinter"))
                sqlitecomm.Parameters.AddWithValue("@ReportsPrinter", pmsdfv("ReportsPrinter"))
                sqlitecomm.Parameters.AddWithValue("@BarcodePrinter", pmsdfv("BarcodePrinter"))
                sqlitecomm.Parameters.AddWithValue("@bDayNote", pmsdfv("bDayNote"))
                sqlitecomm.Parameters.AddWithValue("@bDayNoteDays", pmsdfv("bDayNoteDays"))
                sqlitecomm.Parameters.AddWithValue("@horizontalreceiptmargin", pmsdfv("horizontalreceiptmargin"))
                sqlitecomm.Parameters.AddWithValue("@decimals", pmsdfv("decimals"))
                sqlitecomm.Parameters.AddWithValue("@PolePORT", pmsdfv("PolePORT"))
                sqlitecomm.Parameters.AddWithValue("@PoleChars", pmsdfv("PoleChars"))
                sqlitecomm.Parameters.AddWithValue("@CCProcessing", pmsdfv("CCProcessing"))
                sqlitecomm.Parameters.AddWithValue("@ScalePort", pmsdfv("ScalePORT"))
                sqlitecomm.Parameters.AddWithValue("@AutoComplete", pmsdfv("AutoComplete"))
                sqlitecomm.Parameters.AddWithValue("@TaxCodependent", pmsdfv("TaxCodependent"))
                sqlitecomm.Parameters.AddWithValue("@backup1", pmsdfv("backup1"))
                ' Every copied row gets the dbver read from the new database, not the value from
                ' pmsdfv.
                sqlitecomm.Parameters.AddWithValue("@dbver", dbver)
                ' If a column is missing on either side, the step throws, either at the reader
                ' lookup or here. The chain then ends with the earlier rows of this table already
                ' written to the new file.
                sqlitecomm.ExecuteNonQuery()
            End Using
            ' k is a form-level counter that none of these steps reset. It keeps growing from
            ' table to table, so each status label shows the total number of rows copied in the
            ' chain so far.
            k += 1

        End While
        ' Set once, after the whole table is copied, so the count does not change while a table is
        ' in progress.
        Label11.Text = "Status: " & k & " records copied..."
        ' The old table is emptied only after every row has been inserted. If an insert throws,
        ' this line is not reached and the old rows stay in place, but rows already inserted into
        ' the new file remain there.
        sdfdelete.ExecuteNonQuery()
        Finally
            ' On an exception the Finally still closes the reader, then both connections, and the
            ' exception then leaves the method. That skips the message box and the call to the
            ' next step.
            If pmsdfv IsNot Nothing Then pmsdfv.Close()
            PMsdf.Close()
            PMsqlite.Close()
        End Try
        ' The modal message waits for OK before the next table starts copying.
        MsgBox("Table 1 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        ' Each step calls the next one directly, so the whole chain runs nested on the caller's
        ' stack. An exception thrown in a later step also propagates back out through this method.
        invoiceSDF()
    End Sub

    ''' <summary>
    ''' Copies the invoice rows inside a SQLite transaction. Once the transaction is committed, it
    ''' empties the old invoice table and then hands on to inventorySDF.
    ''' </summary>
    Private Sub invoiceSDF()
        Dim PMsdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim sdfselect As New SqlCeCommand("SELECT * FROM invoice", PMsdf)
        Dim sdfdelete As New SqlCeCommand("DELETE FROM invoice", PMsdf)
        Dim pmsdfv As SqlCeDataReader = Nothing
        Dim PMsqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        PMsdf.Open()
        pmsdfv = sdfselect.ExecuteReader
        PMsqlite.Open()
        ' All inserts for this table are grouped into one transaction, and it is committed only
        ' after the last row. If an exception occurs before Commit, the transaction is left
        ' uncommitted when the Finally block closes the connection.
        Dim tx As SQLiteTransaction = PMsqlite.BeginTransaction()

        While pmsdfv.Read
            ' Unlike Setup and Customer, the new invoice table is not emptied first, so rows are
            ' added to whatever it already holds. Brackets quote Date and Time as column names.
            Using sqlitecomm As SQLiteCommand = New SQLiteCommand("INSERT INTO invoice (invoiceid,[Date],[Time],salesperson,register,locationorsource,payment,MultiPayAmnts,Refunded) VALUES (@invoiceid, @Date, @Time, @salesperson, @register, @locationorsource, @payment, @MultiPayAmnts, @Refunded)", PMsqlite)
                sqlitecomm.Parameters.AddWithValue("@invoiceid", pmsdfv("invoiceid"))
                ' Date and Time are bound from the objects the reader returns, with no conversion
                ' in this method, just like every other column.
                sqlitecomm.Parameters.AddWithValue("@Date", pmsdfv("Date"))
                sqlitecomm.Parameters.AddWithValue("@Time", pmsdfv("Time"))
                sqlitecomm.Parameters.AddWithValue("@salesperson", pmsdfv("salesperson"))
                sqlitecomm.Parameters.AddWithValue("@register", pmsdfv("register"))
                sqlitecomm.Parameters.AddWithValue("@locationorsource", pmsdfv("locationorsource"))
                sqlitecomm.Parameters.AddWithValue("@payment", pmsdfv("payment"))
                sqlitecomm.Parameters.AddWithValue("@MultiPayAmnts", pmsdfv("MultiPayAmnts"))
                sqlitecomm.Parameters.AddWithValue("@Refunded", pmsdfv("Refunded"))
                sqlitecomm.ExecuteNonQuery()
            End Using
            k += 1
        End While
        ' The label is set before Commit. If Commit throws, the label already counts rows that
        ' were never committed.
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit comes before the old delete, so the old invoice rows are removed only after the
        ' new rows are committed. If Commit throws, the delete is skipped and the old file keeps
        ' its rows.
        tx.Commit()
        sdfdelete.ExecuteNonQuery()
        Finally
            If pmsdfv IsNot Nothing Then pmsdfv.Close()
            PMsdf.Close()
            PMsqlite.Close()
        End Try
        ' This line is reached only when nothing in the Try threw. The modal box then waits for OK
        ' before the inventory step begins.
        MsgBox("Table 2 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        inventorySDF()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as invoiceSDF for the inventory table. Its 22 columns are copied
    ''' one to one by name inside a single transaction, and the step then hands on to supplierSDF.
    ''' </summary>
    Private Sub inventorySDF()
        Dim PMsdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim sdfselect As New SqlCeCommand("SELECT * FROM inventory", PMsdf)
        Dim sdfdelete As New SqlCeCommand("DELETE FROM inventory", PMsdf)
        Dim pmsdfv As SqlCeDataReader = Nothing
        Dim PMsqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        PMsdf.Open()
        pmsdfv = sdfselect.ExecuteReader
        PMsqlite.Open()
        ' The inserts below join this transaction through the shared connection. Commit is the
        ' point after which this table's rows are kept in PM.db3.
        Dim tx As SQLiteTransaction = PMsqlite.BeginTransaction()

        While pmsdfv.Read
            ' Rows are added to the existing inventory table without clearing it first.
            Using sqlitecomm As SQLiteCommand = New SQLiteCommand("INSERT INTO inventory (itemid,supplyprice,datesupplied,Class,estimatedshipping,itempicture,genlocshippinginf,exactloc,onorder,weighed,invoicepath,supplierid,markup,Itemdescription,Dtq,Stock,Lsa,Lsan,Comm,Memberpackage,Basedon,expires) VALUES (@itemid, @supplyprice, @datesupplied, @Class, @estimatedshipping, @itempicture, @genlocshippinginf, @exactloc, @onorder, @weighed, @invoicepath, @supplierid, @markup,@Itemdescription, @Dtq, @Stock, @Lsa, @Lsan, @Comm, @Memberpackage, @Basedon, @expires)", PMsqlite)
                sqlitecomm.Parameters.AddWithValue("@itemid", pmsdfv("itemid"))
                sqlitecomm.Parameters.AddWithValue("@supplyprice", pmsdfv("supplyprice"))
                sqlitecomm.Parameters.AddWithValue("@datesupplied", pmsdfv("datesupplied"))
                sqlitecomm.Parameters.AddWithValue("@Class", pmsdfv("Class"))
                sqlitecomm.Parameters.AddWithValue("@estimatedshipping", pmsdfv("estimatedshipping"))
                ' itempicture is bound like every other column, from the object the reader
                ' returns, with no conversion in this method.
                sqlitecomm.Parameters.AddWithValue("@itempicture", pmsdfv("itempicture"))
                sqlitecomm.Parameters.AddWithValue("@genlocshippinginf", pmsdfv("genlocshippinginf"))
                sqlitecomm.Parameters.AddWithValue("@exactloc", pmsdfv("exactloc"))
                sqlitecomm.Parameters.AddWithValue("@onorder", pmsdfv("onorder"))
                sqlitecomm.Parameters.AddWithValue("@weighed", pmsdfv("weighed"))
                sqlitecomm.Parameters.AddWithValue("@invoicepath", pmsdfv("invoicepath"))
                sqlitecomm.Parameters.AddWithValue("@supplierid", pmsdfv("supplierid"))
                sqlitecomm.Parameters.AddWithValue("@markup", pmsdfv("markup"))
                sqlitecomm.Parameters.AddWithValue("@Itemdescription", pmsdfv("Itemdescription"))
                sqlitecomm.Parameters.AddWithValue("@Dtq", pmsdfv("Dtq"))
                sqlitecomm.Parameters.AddWithValue("@Stock", pmsdfv("Stock"))
                sqlitecomm.Parameters.AddWithValue("@Lsa", pmsdfv("Lsa"))
                sqlitecomm.Parameters.AddWithValue("@Lsan", pmsdfv("Lsan"))
                sqlitecomm.Parameters.AddWithValue("@Comm", pmsdfv("Comm"))
                sqlitecomm.Parameters.AddWithValue("@Memberpackage", pmsdfv("Memberpackage"))
                sqlitecomm.Parameters.AddWithValue("@Basedon", pmsdfv("Basedon"))
                sqlitecomm.Parameters.AddWithValue("@expires", pmsdfv("expires"))
                sqlitecomm.ExecuteNonQuery()
            End Using
            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit happens before the old inventory rows are deleted. A failure in either call
        ' leaves the old table untouched.
        tx.Commit()
        sdfdelete.ExecuteNonQuery()
        Finally
            If pmsdfv IsNot Nothing Then pmsdfv.Close()
            PMsdf.Close()
            PMsqlite.Close()
        End Try
        MsgBox("Table 3 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        ' Reached only after the user closes the message for this table.
        supplierSDF()
    End Sub

    ''' <summary>
    ''' Copies the four supplier columns inside one transaction. The column list and the VALUES list
    ''' must stay in the same order, because SQLite pairs them by position, not by name.
    ''' </summary>
    Private Sub supplierSDF()
        Dim PMsdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim sdfselect As New SqlCeCommand("SELECT * FROM supplier", PMsdf)
        Dim sdfdelete As New SqlCeCommand("DELETE FROM supplier", PMsdf)
        Dim pmsdfv As SqlCeDataReader = Nothing
        Dim PMsqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        PMsdf.Open()
        pmsdfv = sdfselect.ExecuteReader
        PMsqlite.Open()
        Dim tx As SQLiteTransaction = PMsqlite.BeginTransaction()

        While pmsdfv.Read
            ' Rows are added to the existing supplier table without clearing it first.
            Using sqlitecomm As SQLiteCommand = New SQLiteCommand("INSERT INTO supplier (supplierweb,supplierservice,Comments,supplierid) VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", PMsqlite)
                sqlitecomm.Parameters.AddWithValue("@supplierweb", pmsdfv("supplierweb"))
                sqlitecomm.Parameters.AddWithValue("@supplierservice", pmsdfv("supplierservice"))
                sqlitecomm.Parameters.AddWithValue("@Comments", pmsdfv("Comments"))
                sqlitecomm.Parameters.AddWithValue("@supplierid", pmsdfv("supplierid"))
                sqlitecomm.ExecuteNonQuery()
            End Using
            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' As in the steps above, the transaction is committed before the old supplier rows are
        ' deleted from pm.sdf.
        tx.Commit()
        sdfdelete.ExecuteNonQuery()
        Finally
            If pmsdfv IsNot Nothing Then pmsdfv.Close()
            PMsdf.Close()
            PMsqlite.Close()
        End Try
        MsgBox("Table 4 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        ' markupSDF is the next step in the chain. It runs only if everything above succeeded and
        ' the user has closed the message.
        markupSDF()
    End Sub
    ''' <summary>
    ''' Copies the Markup rows (Class, tax, tax2 and Warranty) in one transaction, empties the old
    ''' Markup table once they are committed, and then hands on to customerSDF.
    ''' </summary>
    Private Sub markupSDF()
        Dim PMsdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim sdfselect As New SqlCeCommand("SELECT * FROM Markup", PMsdf)
        Dim sdfdelete As New SqlCeCommand("DELETE FROM Markup", PMsdf)
        Dim pmsdfv As SqlCeDataReader = Nothing
        Dim PMsqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        PMsdf.Open()
        pmsdfv = sdfselect.ExecuteReader
        PMsqlite.Open()
        Dim tx As SQLiteTransaction = PMsqlite.BeginTransaction()
        While pmsdfv.Read
            ' Rows are added to the existing Markup table without clearing it first.
            Using sqlitecomm As SQLiteCommand = New SQLiteCommand("INSERT INTO Markup (Class,tax,tax2,Warranty) VALUES (@Class, @tax, @tax2, @Warranty)", PMsqlite)
                sqlitecomm.Parameters.AddWithValue("@Class", pmsdfv("Class"))
                sqlitecomm.Parameters.AddWithValue("@tax", pmsdfv("tax"))
                sqlitecomm.Parameters.AddWithValue("@tax2", pmsdfv("tax2"))
                sqlitecomm.Parameters.AddWithValue("@Warranty", pmsdfv("Warranty"))
                sqlitecomm.ExecuteNonQuery()
            End Using
            k += 1
        End While
        Label11.Text = "Status: " & k & " records copied..."
        ' The old Markup rows are deleted only once this Commit has returned without an error.
        tx.Commit()
        sdfdelete.ExecuteNonQuery()
        Finally
            If pmsdfv IsNot Nothing Then pmsdfv.Close()
            PMsdf.Close()
            PMsqlite.Close()
        End Try
        MsgBox("Table 5 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        customerSDF()
    End Sub
    ''' <summary>
    ''' Copies Customer without a transaction. The new table is cleared first, each row is inserted
    ''' as its own statement, and crossSDF is called after the old table has been emptied.
    ''' </summary>
    Private Sub customerSDF()
        Dim PMsdf As New SqlCeConnection("Data Source=" & Application.StartupPath & "\pm.sdf;Encrypt Database=True;Password=YOUR_DB_PASSWORD;File Mode=shared read;Persist Security Info=False")
        Dim sdfselect As New SqlCeCommand("SELECT * FROM Customer", PMsdf)
        Dim sdfdelete As New SqlCeCommand("DELETE FROM Customer", PMsdf)
        Dim pmsdfv As SqlCeDataReader = Nothing
        Dim PMsqlite As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Try
        PMsdf.Open()
        ' The source reader is opened before the new Customer table is cleared. If the select
        ' fails, the new table is left as it was.
        pmsdfv = sdfselect.ExecuteReader
        ' The new Customer table is cleared before copying, so after this step it holds only
        ' customers from the old file.
        Dim sqlitedelete As New SQLiteCommand("DELETE FROM Customer", PMsqlite)
        PMsqlite.Open()
        ' This delete runs before any row is read. If a later insert throws, the new Customer
        ' table holds only the rows inserted so far, while the old table still holds all of them.
        sqlitedelete.ExecuteNonQuery()
        While pmsdfv.Read
            ' Brackets quote work as a column name. The new Customer table receives the same
            ' nineteen columns read from the old one.
            Using sqlitecomm As SQLiteCommand = New SQLiteCommand("INSERT INTO Customer (customerid,FName,Lname,mi, Address, city, State, Zip, Country, home, Cell, [work], Email, birthdate, Picture, Comments, comment2, comment3, specialssent) VALUES (@customerid, @FName, @Lname, @mi, @Address, @city, @State, @Zip, @Country, @home, @Cell, @work, @Email, @birthdate, @Picture, @Comments, @comment2, @comment3, @specialssent)", PMsqlite)
                sqlitecomm.Parameters.AddWithValue("@customerid", pmsdfv("customerid"))
                sqlitecomm.Parameters.AddWithValue("@FName", pmsdfv("FName"))
                sqlitecomm.Parameters.AddWithValue("@Lname", pmsdfv("Lname"))
                sqlitecomm.Parameters.AddWithValue("@mi", pmsdfv("mi"))
                sqlitecomm.Parameters.AddWithValue("@Address", pmsdfv("Address"))

                sqlitecomm.Parameters.AddWithValue("@city", pmsdfv("city"))
                sqlitecomm.Parameters.AddWithValue("@State", pmsdfv("State"))
                sqlitecomm.Parameters.AddWithValue("@Zip", pmsdfv("Zip"))
                sqlitecomm.Parameters.AddWithValue("@Country", pmsdfv("Country"))
                sqlitecomm.Parameters.AddWithValue("@home", pmsdfv("home"))
                sqlitecomm.Parameters.AddWithValue("@Cell", pmsdfv("Cell"))
                ' On the reader side, work needs no brackets. Only the SQL text quotes it.
                sqlitecomm.Parameters.AddWithValue("@work", pmsdfv("work"))
                sqlitecomm.Parameters.AddWithValue("@Email", pmsdfv("Email"))

                sqlitecomm.Parameters.AddWithValue("@birthdate", pmsdfv("birthdate"))
                sqlitecomm.Parameters.AddWithValue("@Picture", pmsdfv("Picture"))
                sqlitecomm.Parameters.AddWithValue("@Comments", pmsdfv("Comments"))
                sqlitecomm.Parameters.AddWithValue("@comment2", pmsdfv("comment2"))
                sqlitecomm.Parameters.AddWithValue("@comment3", pmsdfv("comment3"))
                sqlitecomm.Parameters.AddWithValue("@specialssent", pmsdfv("specialssent"))

                ' Each insert commits on its own, because this step opens no transaction.
                sqlitecomm.ExecuteNonQuery()
            End Using
            k += 1
        End While
        ' k now includes the customers as well as every row counted by the earlier steps.
        Label11.Text = "Status: " & k & " records copied..."
        ' Without a transaction, every insert above has already been written by the time this
        ' delete empties the old Customer table.
        sdfdelete.ExecuteNonQuery()
        Finally
            If pmsdfv IsNot Nothing Then pmsdfv.Close()
            PMsdf.Close()
            PMsqlite.Close()
        End Try
        MsgBox("Table 6 of 29 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        ' crossSDF is the next step in the chain. It is reached only after the user closes the
        ' message for the Customer table.
        crossSDF()
    End Sub

End Class
