' Copies configuration, supplier and bookkeeping tables from the Access database PM229.mdb into
' the SQLite file PM.db3 beside the executable, one table per method. Each copy method opens both
' databases and reads the whole Access table through ADO into a DataTable. It inserts each row
' into SQLite with parameters, updates Label11 with the running count in k, shows a message box
' and then calls the next table's method, so the methods form a chain rather than being driven by
' a loop. For setup, setup3 and setup2 the SQLite table is emptied first; for supplier and
' accounting the inserts run in a transaction and the Access rows are deleted only after commit.
' An exception ends the chain, because the message and the next call sit after the Try block.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports System.Xml.Serialization
Imports cipeinet.CTPay.CC_Ciptechs
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the Setup table, replacing every SQLite row with the Access rows while carrying over
    ''' the dbver value already stored in SQLite, then hands on to invoice.
    ''' </summary>
    Private Sub setup()
        Dim db As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim connection As System.Data.SQLite.SQLiteConnection
        Dim rs As New ADODB.Recordset
        Dim t As ADODB.Recordset
        ' Stays Nothing if the SQLite Setup table has no rows, and that Nothing is then what gets
        ' passed as @dbver for every inserted row.
        Dim dbver As String

        ' PM.db3 is resolved against the application's startup folder, so the target is the
        ' database beside the executable whatever the current directory is.
        connection = New System.Data.SQLite.SQLiteConnection("Data Source=" & System.Windows.Forms.Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As New System.Data.SQLite.SQLiteCommand("SELECT * FROM Setup", connection)
        Dim reader As System.Data.SQLite.SQLiteDataReader = Nothing
        Try
        connection.Open()
        reader = command.ExecuteReader()

        ' Each row overwrites dbver, so with several rows the last one read wins; this read has to
        ' happen before the DELETE below empties the table.
        While reader.Read()
            dbver = reader("dbver").ToString()
        End While

        ' ODBC connection string used by ADO; Dbq names only the file, which the driver looks for
        ' in the DefaultDir folder.
        Dim strConnection As String = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=<db-password>;"
        db.Open(strConnection)

        ' Execute returns an ADO Recordset holding the whole source table.
        t = db.Execute("SELECT * FROM Setup")
        Dim table As New DataTable()
        Using da As New OleDb.OleDbDataAdapter()

            ' This Fill overload accepts an ADO Recordset object and loads its rows and columns
            ' into the DataTable, so the loop below works on an in-memory copy rather than the
            ' live recordset.
            da.Fill(table, t)
        End Using
        ' Emptying the target before inserting makes the copy a full replacement, so running it
        ' twice does not double the rows.
        command = New System.Data.SQLite.SQLiteCommand("DELETE FROM Setup", connection)
        command.ExecuteNonQuery()
        For Each row As System.Data.DataRow In table.Rows
            ' Parameter names match the SQLite columns, while values are read from Access columns
            ' by name, so a source column that does not exist throws and stops the whole chain.
            Using command1 As New System.Data.SQLite.SQLiteCommand("INSERT INTO Setup (CompanyName,companyphone,companyaddress,Managerpass,register,location,Printer ,custinfo ,barcode ,endmsg ,endmsg2 ,endmsg3,Curency ,printeroff ,logo ,drawer, cashdrawerstring ,barcodefont,tax1,tax2, invnum, CustNum ,ReceiptPrinter ,ReportsPrinter, BarcodePrinter,bDayNote ,bDayNoteDays,horizontalreceiptmargin ,decimals,PolePORT, PoleChars,CCProcessing, ScalePort,TaxCodependent, backup1, dbver) VALUES (@CompanyName, @companyphone, @companyaddress, @Managerpass, @register, @location, @Printer , @custinfo , @barcode , @endmsg , @endmsg2 , @endmsg3, @Curency , @printeroff , @logo , @drawer, @cashdrawerstring , @barcodefont, @tax1, @tax2, @invnum, @CustNum , @ReceiptPrinter , @ReportsPrinter, @BarcodePrinter, @bDayNote , @bDayNoteDays, @horizontalreceiptmargin , @decimals, @PolePORT, @PoleChars, @CCProcessing, @ScalePort, @TaxCodependent, @backup1, @dbver)", connection)
                command1.Parameters.AddWithValue("@CompanyName", row("CompanyName"))
                command1.Parameters.AddWithValue("@companyphone", row("companyphone"))
                command1.Parameters.AddWithValue("@companyaddress", row("companyaddress"))
                command1.Parameters.AddWithValue("@Managerpass", row("Managerpass"))
                command1.Parameters.AddWithValue("@register", row("register"))
                ' The source column is read as Location; DataRow lookup by name falls back to a
                ' case-insensitive match when no column has the exact case.
                command1.Parameters.AddWithValue("@location", row("Location"))
                command1.Parameters.AddWithValue("@Printer", row("Printer"))
                command1.Parameters.AddWithValue("@custinfo", row("custinfo"))
                command1.Parameters.AddWithValue("@barcode", row("barcode"))
                command1.Parameters.AddWithValue("@endmsg", row("endmsg"))
                command1.Parameters.AddWithValue("@endmsg2", row("endmsg2"))
                command1.Parameters.AddWithValue("@endmsg3", row("endmsg3"))
                command1.Parameters.AddWithValue("@Curency", row("Curency"))
                command1.Parameters.AddWithValue("@printeroff", row("printeroff"))
                command1.Parameters.AddWithValue("@logo", row("logo"))
                command1.Parameters.AddWithValue("@drawer", row("drawer"))
                command1.Parameters.AddWithValue("@cashdrawerstring", row("cashdrawerstring"))
                command1.Parameters.AddWithValue("@barcodefont", row("barcodefont"))
                command1.Parameters.AddWithValue("@tax1", row("tax1"))
                command1.Parameters.AddWithValue("@tax2", row("tax2"))
                command1.Parameters.AddWithValue("@invnum", row("invnum"))
                command1.Parameters.AddWithValue("@CustNum", row("CustNum"))
                command1.Parameters.AddWithValue("@ReceiptPrinter", row("ReceiptPrinter"))
                command1.Parameters.AddWithValue("@ReportsPrinter", row("ReportsPrinter"))
                command1.Parameters.AddWithValue("@BarcodePrinter", row("BarcodePrinter"))
                command1.Parameters.AddWithValue("@bDayNote", row("bDayNote"))
                command1.Parameters.AddWithValue("@bDayNoteDays", row("bDayNoteDays"))
                command1.Parameters.AddWithValue("@horizontalreceiptmargin", row("horizontalreceiptmargin"))
                command1.Parameters.AddWithValue("@decimals", row("decimals"))
                command1.Parameters.AddWithValue("@PolePORT", row("PolePORT"))
                command1.Parameters.AddWithValue("@PoleChars", row("PoleChars"))
                command1.Parameters.AddWithValue("@CCProcessing", row("CCProcessing"))
                command1.Parameters.AddWithValue("@ScalePort", row("ScalePORT"))
                command1.Parameters.AddWithValue("@TaxCodependent", row("TaxCodependent"))
                ' The Access column is named backup but lands in the SQLite column backup1.
                command1.Parameters.AddWithValue("@backup1", row("backup"))
                ' Every inserted row gets the same dbver taken from SQLite, not a value from
                ' Access.
                command1.Parameters.AddWithValue("@dbver", dbver)
                command1.ExecuteNonQuery()
            End Using
            ' k is a form-level counter that these methods only ever increment, so the label shows
            ' the total since k was last set, not the count for this table alone.
            k = k + 1

        Next
        Label11.Text = "Status: " & k & " records copied..."

        ' Cleanup on the success path; the Finally block repeats it so the connections are also
        ' released when an exception is thrown.
        db.Close()
        rs = Nothing
        cmd = Nothing
        db = Nothing
        reader.Close()
        connection.Close()
        Finally
            If reader IsNot Nothing Then reader.Close()
            connection.Close()
            ' db has been set to Nothing on the success path, hence the Nothing check before its
            ' State is read here.
            If db IsNot Nothing AndAlso db.State <> ADODB.ObjectStateEnum.adStateClosed Then db.Close()
        End Try
        ' Reached only when the copy finished without an exception; the user must dismiss the box
        ' before the next table starts.
        MsgBox("Table 1 of 21 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        ' Control passes to the invoice copy, so the remaining tables run nested inside this call.
        invoice()
    End Sub
    ''' <summary>
    ''' Copies supplier rows by appending them inside a SQLite transaction, then empties the Access
    ''' Supplier table once the commit has succeeded, and hands on to markup.
    ''' </summary>
    Private Sub supplier()
        Dim db As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim connection As System.Data.SQLite.SQLiteConnection
        Dim rs As New ADODB.Recordset
        Dim t As ADODB.Recordset

        connection = New System.Data.SQLite.SQLiteConnection("Data Source=" & System.Windows.Forms.Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As New System.Data.SQLite.SQLiteCommand("SELECT * FROM Supplier", connection)
        Dim reader As System.Data.SQLite.SQLiteDataReader = Nothing
        Dim tx As System.Data.SQLite.SQLiteTransaction = Nothing
        Try
        connection.Open()
        reader = command.ExecuteReader()
        ' Commands created later on this connection take part in this transaction without being
        ' assigned to it, so all inserts are committed together.
        tx = connection.BeginTransaction()
        Dim strConnection As String = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=<db-password>;"
        db.Open(strConnection)

        t = db.Execute("SELECT * FROM Supplier")
        Dim table As New DataTable()
        Using da As New OleDb.OleDbDataAdapter()

            da.Fill(table, t)
        End Using
        ' No DELETE precedes these inserts, so existing SQLite supplier rows are kept and the
        ' Access rows are added after them.
        For Each row As System.Data.DataRow In table.Rows
            ' Only these four columns are copied; any other columns of the SQLite supplier table
            ' get their defaults.
            Using command1 As New System.Data.SQLite.SQLiteCommand("INSERT INTO supplier (supplierweb,supplierservice,Comments,supplierid) VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", connection)
                command1.Parameters.AddWithValue("@supplierweb", row("supplierweb"))
                command1.Parameters.AddWithValue("@supplierservice", row("supplierservice"))
                command1.Parameters.AddWithValue("@Comments", row("Comments"))
                command1.Parameters.AddWithValue("@supplierid", row("supplierid"))
                command1.ExecuteNonQuery()
            End Using
            k = k + 1

        Next
        Label11.Text = "Status: " & k & " records copied..."
        ' Committing before touching the source means Access rows are removed only once their
        ' copies are stored in SQLite.
        tx.Commit()

        ' The source rows are deleted, so a second run finds nothing left in Access to copy
        ' instead of inserting the same rows again.
        t = db.Execute("DELETE FROM Supplier")
        Finally
            If reader IsNot Nothing Then reader.Close()
            ' Disposing a transaction that was never committed rolls it back, so a failure partway
            ' through the loop leaves no partial supplier rows in SQLite.
            If tx IsNot Nothing Then tx.Dispose()
            connection.Close()
            ' db is still assigned here, unlike in setup, because it is only cleared after the Try
            ' block.
            If db.State <> ADODB.ObjectStateEnum.adStateClosed Then db.Close()
        End Try
        rs = Nothing
        cmd = Nothing
        db = Nothing
        MsgBox("Table 4 of 20 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        markup()
    End Sub
    ''' <summary>
    ''' Runs CenterForm on the form as it loads.
    ''' </summary>
    Private Sub Form23_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call CenterForm(Me)

    End Sub
    ''' <summary>
    ''' Moves the button down one pixel and back around a short Pause to give a pressed look, then
    ''' closes this form and returns to Form1.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Button24.Top = Button24.Top + 1
        Call Pause(0.04)
        Button24.Top = Button24.Top - 1
        Me.Close()
        ' Form1 is used through its default instance, so the existing main form is shown and
        ' brought to the front rather than a new one being created.
        Form1.Show()
        Form1.Activate()
    End Sub
    ''' <summary>
    ''' Replaces the SQLite setup3 table with the Access rows, copying menu, page and the bp1 to bp7
    ''' and Button1 to Button7 columns, then hands on to setup2.
    ''' </summary>
    Private Sub setup3()
        Dim db As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim connection As System.Data.SQLite.SQLiteConnection
        Dim rs As New ADODB.Recordset
        Dim t As ADODB.Recordset
        connection = New System.Data.SQLite.SQLiteConnection("Data Source=" & System.Windows.Forms.Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As New System.Data.SQLite.SQLiteCommand("SELECT * FROM setup3", connection)
        Dim reader As System.Data.SQLite.SQLiteDataReader = Nothing
        Try
        connection.Open()
        reader = command.ExecuteReader()
        Dim strConnection As String = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=<db-password>;"
        db.Open(strConnection)

        t = db.Execute("SELECT * FROM setup3")
        Dim table As New DataTable()
        Using da As New OleDb.OleDbDataAdapter()

            da.Fill(table, t)
        End Using
        ' SQLite table names are case-insensitive, so Setup3 here is the same table as setup3 in
        ' the insert.
        command = New System.Data.SQLite.SQLiteCommand("DELETE FROM Setup3", connection)
        command.ExecuteNonQuery()
        For Each row As System.Data.DataRow In table.Rows
            Using command1 As New System.Data.SQLite.SQLiteCommand("INSERT INTO setup3 (menu,page,bp1,bp2,bp3,bp4,bp5,bp6,bp7,Button1,Button2,Button3,Button4,Button5,Button6,Button7) VALUES (@menu, @page, @bp1, @bp2, @bp3, @bp4, @bp5, @bp6, @bp7, @Button1, @Button2, @Button3, @Button4, @Button5, @Button6, @Button7)", connection)
                command1.Parameters.AddWithValue("@menu", row("menu"))
                command1.Parameters.AddWithValue("@page", row("page"))
                command1.Parameters.AddWithValue("@bp1", row("bp1"))
                command1.Parameters.AddWithValue("@bp2", row("bp2"))
                command1.Parameters.AddWithValue("@bp3", row("bp3"))
                command1.Parameters.AddWithValue("@bp4", row("bp4"))
                command1.Parameters.AddWithValue("@bp5", row("bp5"))
                command1.Parameters.AddWithValue("@bp6", row("bp6"))
                command1.Parameters.AddWithValue("@bp7", row("bp7"))
                command1.Parameters.AddWithValue("@Button1", row("Button1"))
                command1.Parameters.AddWithValue("@Button2", row("Button2"))
                command1.Parameters.AddWithValue("@Button3", row("Button3"))
                command1.Parameters.AddWithValue("@Button4", row("Button4"))
                command1.Parameters.AddWithValue("@Button5", row("Button5"))
                command1.Parameters.AddWithValue("@Button6", row("Button6"))
                command1.Parameters.AddWithValue("@Button7", row("Button7"))
                command1.ExecuteNonQuery()
            End Using
            k = k + 1

        Next
        Label11.Text = "Status: " & k & " records copied..."
        Finally
            If reader IsNot Nothing Then reader.Close()
            connection.Close()
            If db.State <> ADODB.ObjectStateEnum.adStateClosed Then db.Close()
        End Try
        rs = Nothing
        cmd = Nothing
        db = Nothing
        MsgBox("Table 11 of 20 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        ' setup3 runs before setup2, so the chain order does not follow the numeric suffixes.
        setup2()
    End Sub
    ''' <summary>
    ''' Replaces the SQLite setup2 table with the Access rows for the date format, tax insertion and
    ''' receipt layout settings, then hands on to accounting.
    ''' </summary>
    Private Sub setup2()
        Dim db As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim connection As System.Data.SQLite.SQLiteConnection
        Dim rs As New ADODB.Recordset
        Dim t As ADODB.Recordset
        connection = New System.Data.SQLite.SQLiteConnection("Data Source=" & System.Windows.Forms.Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As New System.Data.SQLite.SQLiteCommand("SELECT * FROM setup2", connection)
        Dim reader As System.Data.SQLite.SQLiteDataReader = Nothing
        Try
        connection.Open()
        reader = command.ExecuteReader()
        Dim strConnection As String = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=<db-password>;"
        db.Open(strConnection)

        t = db.Execute("SELECT * FROM setup2")
        Dim table As New DataTable()
        Using da As New OleDb.OleDbDataAdapter()

            da.Fill(table, t)
        End Using
        ' The delete and the inserts are not in a transaction, so a failure partway leaves the
        ' SQLite table holding only the rows inserted before it.
        command = New System.Data.SQLite.SQLiteCommand("DELETE FROM Setup2", connection)
        command.ExecuteNonQuery()
        For Each row As System.Data.DataRow In table.Rows
            Using command1 As New System.Data.SQLite.SQLiteCommand("INSERT INTO setup2 (DateFormat,PostTaxInsertion,ReceiptFontName,ReceiptFontSize,ReceiptLogo,ReceiptBarcode,ReceiptCustomerName,ReceiptCustomerAddress,ReceiptCustomerPhone) VALUES (@DateFormat, @PostTaxInsertion, @ReceiptFontName, @ReceiptFontSize, @ReceiptLogo, @ReceiptBarcode, @ReceiptCustomerName, @ReceiptCustomerAddress, @ReceiptCustomerPhone)", connection)
                command1.Parameters.AddWithValue("@DateFormat", row("DateFormat"))
                command1.Parameters.AddWithValue("@PostTaxInsertion", row("PostTaxInsertion"))
                command1.Parameters.AddWithValue("@ReceiptFontName", row("ReceiptFontName"))
                command1.Parameters.AddWithValue("@ReceiptFontSize", row("ReceiptFontSize"))
                command1.Parameters.AddWithValue("@ReceiptLogo", row("ReceiptLogo"))
                command1.Parameters.AddWithValue("@ReceiptBarcode", row("ReceiptBarcode"))
                command1.Parameters.AddWithValue("@ReceiptCustomerName", row("ReceiptCustomerName"))
                command1.Parameters.AddWithValue("@ReceiptCustomerAddress", row("ReceiptCustomerAddress"))
                command1.Parameters.AddWithValue("@ReceiptCustomerPhone", row("ReceiptCustomerPhone"))
                command1.ExecuteNonQuery()
            End Using
            k = k + 1

        Next
        Label11.Text = "Status: " & k & " records copied..."
        Finally
            If reader IsNot Nothing Then reader.Close()
            connection.Close()
            If db.State <> ADODB.ObjectStateEnum.adStateClosed Then db.Close()
        End Try
        rs = Nothing
        cmd = Nothing
        db = Nothing
        MsgBox("Table 12 of 20 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        accounting()
    End Sub
    ''' <summary>
    ''' Appends the Access accounting rows to SQLite inside one transaction, clears the Access table
    ''' after the commit, and hands on to accountingtemp.
    ''' </summary>
    Private Sub accounting()
        Dim db As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim connection As System.Data.SQLite.SQLiteConnection
        Dim rs As New ADODB.Recordset
        Dim t As ADODB.Recordset
        connection = New System.Data.SQLite.SQLiteConnection("Data Source=" & System.Windows.Forms.Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim command As New System.Data.SQLite.SQLiteCommand("SELECT * FROM accounting", connection)
        Dim reader As System.Data.SQLite.SQLiteDataReader = Nothing
        Dim tx As System.Data.SQLite.SQLiteTransaction = Nothing
        Try
        connection.Open()
        reader = command.ExecuteReader()
        tx = connection.BeginTransaction()
        Dim strConnection As String = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=<db-password>;"
        db.Open(strConnection)

        t = db.Execute("SELECT * FROM accounting")
        Dim table As New DataTable()
        Using da As New OleDb.OleDbDataAdapter()

            da.Fill(table, t)
        End Using
        For Each row As System.Data.DataRow In table.Rows
            ' Date is bracketed so the column name is not read as a keyword in the SQL text.
            Using command1 As New System.Data.SQLite.SQLiteCommand("INSERT INTO accounting (checkid,Description,withdrawal,deposit,Category,cleared,[Date],payee,accountid) VALUES (@checkid, @Description, @withdrawal, @deposit, @Category, @cleared, @Date, @payee, @accountid)", connection)
                command1.Parameters.AddWithValue("@checkid", row("checkid"))
                command1.Parameters.AddWithValue("@Description", row("Description"))
                command1.Parameters.AddWithValue("@withdrawal", row("withdrawal"))
                command1.Parameters.AddWithValue("@deposit", row("deposit"))
                command1.Parameters.AddWithValue("@Category", row("Category"))
                command1.Parameters.AddWithValue("@cleared", row("cleared"))
                command1.Parameters.AddWithValue("@Date", row("Date"))
                command1.Parameters.AddWithValue("@payee", row("payee"))
                command1.Parameters.AddWithValue("@accountid", row("accountid"))
                command1.ExecuteNonQuery()
            End Using
            k = k + 1

        Next
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit happens before the Access delete below, in the same order supplier uses, so the
        ' source is emptied only once the copy is stored.
        tx.Commit()
        t = db.Execute("DELETE FROM accounting")
        Finally
            If reader IsNot Nothing Then reader.Close()
            If tx IsNot Nothing Then tx.Dispose()
            connection.Close()
            If db.State <> ADODB.ObjectStateEnum.adStateClosed Then db.Close()
        End Try
        rs = Nothing
        cmd = Nothing
        db = Nothing
        MsgBox("Table 13 of 20 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        accountingtemp()
    End Sub
    ''' <summary>
    ''' Copies nothing; it keeps the table count and the message sequence going and hands on to
    ''' cashbalance.
    ''' </summary>
    Private Sub accountingtemp()
        'Here we would copy all the data from accounting
        'but seems there are no records in MSACCESS for this table...

        MsgBox("Table 14 of 20 was copied succesfully, moving on to the next table now.", vbInformation, "Information")
        cashbalance()
    End Sub
End Class
