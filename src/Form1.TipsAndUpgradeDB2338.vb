' Adds tips and partial approvals to invoices as ordinary line items, and also holds two schema
' upgrades and a licence lock for the SQLite database. Each item method follows the same order.
' Under OpenInventory it inserts or refreshes the item row, under OpenMarkup it makes sure a
' zero-tax row exists for the item's class, and under OpenSupplier it makes sure a supplier row
' with id NONE exists. Only then does it add the line. Each Open* call runs before a connection is
' built from the shared SQLConnectionString, SqlCommandString and TableString, so every query uses
' whatever those fields hold after that call. One tip method writes straight into the line table
' for a given invoice id, while the other two methods put the item id in Text1 and simulate Enter.
Imports System.Data.SQLite

Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records a positive tip as the next line of an existing invoice, writing straight to the
    ''' database rather than going through the form. Both arguments are ByRef but neither is
    ''' reassigned here. The amount is copied into the shared Tip field, which stays set after the
    ''' call returns.
    ''' </summary>
    Public Sub AddTipInDataBaseAsItem(ByRef OriginalInvoiceID As String, ByRef TipAmount As Single)
        ' TipAmount is already a Single, so this test passes for any value it holds. Zero and
        ' negative tips are caught by the check below instead.
        If IsNumeric(TipAmount) Then
            Tip = TipAmount
        Else
            Tip = 0
        End If

        ' Only a positive tip reaches the database. With zero or a negative amount, Tip is still
        ' overwritten but nothing else changes.
        If Tip > 0 Then
            ' The item id, description and zero tax values are fixed, so every call reuses one
            ' inventory row TIP and only its price changes. For example, a tip of 5.5 gives
            ' supplyprice "5.5".
            Dim itemid As String = "TIP"
            Dim itemdescription As String = "TIP / Gratuity"
            Dim supplyprice As String = CStr(Tip)
            Dim taxvalue As String = CStr(0)
            Dim tax2value As Single = CSng(CStr(0))
            Dim itemfound As Boolean
            Dim invoicefound As Boolean
            Dim suppliedfound As Boolean

            ' OpenInventory is called before the connection and reader are built, so
            ' SqlCommandString and TableString hold whatever it sets.
            OpenInventory()

            Dim SQLConnection1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd As New SQLiteCommand(SqlCommandString, SQLConnection1)
            Dim dr1 As SQLiteDataReader

            SQLConnection1.Open()

            ' The reader walks the rows one by one until it meets itemid TIP. The update below
            ' runs on the same connection while the reader is still open.
            dr1 = cmd.ExecuteReader()

            'search for the item number in database
            Do While dr1.Read()
                If itemid = dr1("itemid") Then
                    itemfound = True
                    ' An existing TIP row has its description, price, zero markup and class reset
                    ' each time. A row edited by hand is therefore put back whenever a tip is
                    ' added.
                    Dim cmd2 As New SQLiteCommand("UPDATE " + TableString + " SET itemdescription = @itemdescription, supplyprice = @supplyprice, markup = @markup, class = @class WHERE itemid = @itemid", SQLConnection1)
                    cmd2.Parameters.AddWithValue("@itemdescription", itemdescription)
                    cmd2.Parameters.AddWithValue("@supplyprice", supplyprice)
                    cmd2.Parameters.AddWithValue("@markup", "0")
                    cmd2.Parameters.AddWithValue("@class", "TIP")
                    cmd2.Parameters.AddWithValue("@itemid", UCase(Trim(itemid)))
                    cmd2.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            ' A new row is inserted only when the whole scan finds no match, which keeps a single
            ' TIP item. The dtq and comm values are fixed at 1 and 100.
            If itemfound = False Then
                Dim cmd2 As New SQLiteCommand("INSERT INTO " + TableString + " (ItemID,itemdescription,supplyprice,markup,datesupplied,Class,dtq,comm) VALUES (@ItemID,@itemdescription,@supplyprice,@markup,@datesupplied,@Class,@dtq,@comm)", SQLConnection1)
                cmd2.Parameters.AddWithValue("@ItemID", UCase(Trim(itemid)))
                cmd2.Parameters.AddWithValue("@itemdescription", itemdescription)
                cmd2.Parameters.AddWithValue("@supplyprice", supplyprice)
                cmd2.Parameters.AddWithValue("@markup", "0")
                ' The value is built from today's short date string, so the stored date carries no
                ' time of day.
                cmd2.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                cmd2.Parameters.AddWithValue("@Class", "TIP")
                cmd2.Parameters.AddWithValue("@dtq", 1)
                cmd2.Parameters.AddWithValue("@comm", 100)
                cmd2.ExecuteNonQuery()
            End If

            'close connection
            dr1.Close()
            SQLConnection1.Close()

            ' In the second pass, over the table loaded by OpenMarkup, a row with Class TIP must
            ' exist with both tax columns at zero.
            OpenMarkup()

            Dim SQLConnection11 As New SQLiteConnection(SQLConnectionString)
            Dim cmd11 As New SQLiteCommand(SqlCommandString, SQLConnection11)
            Dim dr11 As SQLiteDataReader

            SQLConnection11.Open()

            dr11 = cmd11.ExecuteReader()

            Do While dr11.Read()
                If dr11("Class") = "TIP" Then
                    invoicefound = True
                    ' The WHERE on Class updates every row with that class, not only the one the
                    ' reader found, so any duplicates are also set to zero tax.
                    Dim cmd22 As New SQLiteCommand("UPDATE " + TableString + " SET tax = @tax, tax2=@tax2 WHERE Class = @Class", SQLConnection11)
                    cmd22.Parameters.AddWithValue("@tax", "0")
                    cmd22.Parameters.AddWithValue("@tax2", "0")
                    cmd22.Parameters.AddWithValue("@Class", "TIP")
                    cmd22.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            ' If no TIP class row was read, one is inserted holding only the two zero taxes and
            ' the class. The other columns take their defaults.
            If invoicefound = False Then
                Dim cmd22 As New SQLiteCommand("INSERT INTO " + TableString + " (tax,tax2,Class) VALUES (@tax,@tax2,@Class)", SQLConnection11)
                cmd22.Parameters.AddWithValue("@tax", "0")
                cmd22.Parameters.AddWithValue("@tax2", "0")
                cmd22.Parameters.AddWithValue("@Class", "TIP")
                cmd22.ExecuteNonQuery()
            End If

            'close connection
            dr11.Close()
            SQLConnection11.Close()

            ' The third pass makes sure a supplier with id NONE exists, using whatever
            ' OpenSupplier leaves in the shared strings.
            OpenSupplier()

            Dim SQLConnection111 As New SQLiteConnection(SQLConnectionString)
            Dim cmd111 As New SQLiteCommand(SqlCommandString, SQLConnection111)
            Dim dr111 As SQLiteDataReader

            SQLConnection111.Open()

            dr111 = cmd111.ExecuteReader()

            Do While dr111.Read()
                If dr111("supplierid") = "NONE" Then
                    suppliedfound = True
                    ' The extra condition in the WHERE means the NONE row is written only when at
                    ' least one of web, service or comments differs from none.
                    Dim cmd222 As New SQLiteCommand("UPDATE " + TableString + " SET supplierweb = @none, supplierservice = @none, Comments = @none WHERE supplierid = @supplierid AND (supplierweb <> @none or supplierservice <> @none or Comments <> @none)", SQLConnection111)
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@supplierid", "NONE")
                    cmd222.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            ' If no NONE supplier was read, a row is inserted with only supplierid set, leaving
            ' every other column to its default.
            If suppliedfound = False Then
                Dim cmd222 As New SQLiteCommand("INSERT INTO " + TableString + " (supplierid) VALUES (@supplierid)", SQLConnection111)
                cmd222.Parameters.AddWithValue("@supplierid", "NONE")
                cmd222.ExecuteNonQuery()
            End If

            'close connection
            dr111.Close()
            SQLConnection111.Close()

            ' OpenCross comes last, so the invoice line is written only after the item, class and
            ' supplier rows above exist.
            OpenCross()

            Dim SQLConnection As New SQLiteConnection(SQLConnectionString)
            cmd = New SQLiteCommand(SqlCommandString, SQLConnection)
            Dim lineid As String
            Dim customerid As String

            SQLConnection.Open()

            cmd = New SQLiteCommand("SELECT MAX(lineid) FROM " + TableString + " WHERE invoiceid=@invoiceid", SQLConnection)
            cmd.Parameters.AddWithValue("@invoiceid", OriginalInvoiceID)
            lineid = cmd.ExecuteScalar()

            cmd = New SQLiteCommand("SELECT customerid FROM " + TableString + " WHERE invoiceid=@invoiceid and lineid=@lineid", SQLConnection)
            cmd.Parameters.AddWithValue("@invoiceid", OriginalInvoiceID)
            cmd.Parameters.AddWithValue("@lineid", 1)
            customerid = cmd.ExecuteScalar()

            Dim cmd3 As New SQLiteCommand("INSERT INTO " + TableString + " (invoiceid,lineid,itemid,qty,supply,price,tax,tax2,warranty,shipping,customerid) VALUES (@invoiceid, @lineid, @itemid, @qty, @supply, @price, @tax, @tax2, @warranty, @shipping, @customerid)", SQLConnection)
            cmd3.Parameters.AddWithValue("@invoiceid", OriginalInvoiceID)
            ' lineid holds the scalar as a string, so it is converted to a number before one is
            ' added.
            cmd3.Parameters.AddWithValue("@lineid", CDbl(lineid) + 1)
            cmd3.Parameters.AddWithValue("@itemid", itemid)
            cmd3.Parameters.AddWithValue("@qty", 1)
            ' Supply and price both take the tip amount and both tax columns take zero, so cost
            ' and sale price on the line are equal and no tax is recorded.
            cmd3.Parameters.AddWithValue("@supply", supplyprice)
            cmd3.Parameters.AddWithValue("@price", supplyprice)
            cmd3.Parameters.AddWithValue("@tax", taxvalue)
            cmd3.Parameters.AddWithValue("@tax2", tax2value)
            cmd3.Parameters.AddWithValue("@warranty", 0)
            cmd3.Parameters.AddWithValue("@shipping", 0)
            cmd3.Parameters.AddWithValue("@customerid", customerid)
            cmd3.ExecuteNonQuery()

            'close connection
            SQLConnection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds a partial-approval line, stored as a negative amount, to the invoice on the form.
    ''' Unlike the tip methods, any nonzero value passes, including a negative one, which ends up as
    ''' a positive price.
    ''' </summary>
    Public Sub PartialApproval(ByRef PartialAmount As Single)
        Dim amount As Single

        If IsNumeric(PartialAmount) Then
            amount = PartialAmount
        Else
            amount = 0
        End If

        If Not amount = 0 Then
            Dim itemid As String = "PARTIAL APPROVAL"
            Dim itemdescription As String = "Partial Approval"
            ' The amount is negated by round-tripping through text and Double. For example, 12.5
            ' becomes "12.5", then 12.5, then -12.5, giving supplyprice "-12.5".
            Dim supplyprice As String = CStr(-CDbl(CStr(amount)))
            Dim taxvalue As String = CStr(0)
            Dim tax2value As Single = CSng(CStr(0))
            Dim itemfound As Boolean
            Dim invoicefound As Boolean
            Dim suppliedfound As Boolean

            OpenInventory()

            Dim SQLConnection1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd As New SQLiteCommand(SqlCommandString, SQLConnection1)
            Dim dr1 As SQLiteDataReader

            SQLConnection1.Open()

            dr1 = cmd.ExecuteReader()

            'search for the item number in database
            Do While dr1.Read()
                ' The search compares against the exact id PARTIAL APPROVAL. The insert below also
                ' stores it in upper case with no spaces at either end, so both paths use the same
                ' key.
                If itemid = dr1("itemid") Then
                    itemfound = True
                    ' Unlike the TIP update, this one leaves the class untouched. An existing row
                    ' keeps whatever class it had, and only a newly inserted row gets class
                    ' Partial Approval.
                    Dim cmd2 As New SQLiteCommand("UPDATE " + TableString + " SET itemdescription = @itemdescription, supplyprice = @supplyprice, markup = @markup WHERE itemid = @itemid", SQLConnection1)
                    cmd2.Parameters.AddWithValue("@itemdescription", itemdescription)
                    cmd2.Parameters.AddWithValue("@supplyprice", supplyprice)
                    cmd2.Parameters.AddWithValue("@markup", "0")
                    cmd2.Parameters.AddWithValue("@itemid", UCase(Trim(itemid)))
                    cmd2.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            If itemfound = False Then
                Dim cmd2 As New SQLiteCommand("INSERT INTO " + TableString + " (ItemID,itemdescription,supplyprice,markup,datesupplied,Class,dtq,comm) VALUES (@ItemID,@itemdescription,@supplyprice,@markup,@datesupplied,@Class,@dtq,@comm)", SQLConnection1)
                cmd2.Parameters.AddWithValue("@ItemID", UCase(Trim(itemid)))
                cmd2.Parameters.AddWithValue("@itemdescription", itemdescription)
                cmd2.Parameters.AddWithValue("@supplyprice", supplyprice)
                cmd2.Parameters.AddWithValue("@markup", "0")
                cmd2.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                ' The class is mixed case here, while the item id is upper case. The markup lookup
                ' below tests this same mixed-case text.
                cmd2.Parameters.AddWithValue("@Class", "Partial Approval")
                cmd2.Parameters.AddWithValue("@dtq", 1)
                cmd2.Parameters.AddWithValue("@comm", 100)
                cmd2.ExecuteNonQuery()
            End If

            'close connection
            dr1.Close()
            SQLConnection1.Close()

            OpenMarkup()

            Dim SQLConnection11 As New SQLiteConnection(SQLConnectionString)
            Dim cmd11 As New SQLiteCommand(SqlCommandString, SQLConnection11)
            Dim dr11 As SQLiteDataReader

            SQLConnection11.Open()

            dr11 = cmd11.ExecuteReader()

            Do While dr11.Read()
                ' The class tested here matches the one given to new inventory rows above, so the
                ' zero-tax row pairs with them.
                If dr11("Class") = "Partial Approval" Then
                    invoicefound = True
                    Dim cmd22 As New SQLiteCommand("UPDATE " + TableString + " SET tax = @tax, tax2=@tax2 WHERE Class = @Class", SQLConnection11)
                    cmd22.Parameters.AddWithValue("@tax", "0")
                    cmd22.Parameters.AddWithValue("@tax2", "0")
                    cmd22.Parameters.AddWithValue("@Class", "Partial Approval")
                    cmd22.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            If invoicefound = False Then
                Dim cmd22 As New SQLiteCommand("INSERT INTO " + TableString + " (tax,tax2,Class) VALUES (@tax,@tax2,@Class)", SQLConnection11)
                cmd22.Parameters.AddWithValue("@tax", "0")
                cmd22.Parameters.AddWithValue("@tax2", "0")
                cmd22.Parameters.AddWithValue("@Class", "Partial Approval")
                cmd22.ExecuteNonQuery()
            End If

            'close connection
            dr11.Close()
            SQLConnection11.Close()

            ' The supplier pass is identical to the tip methods, ensuring a NONE supplier exists
            ' before the item is added to the form.
            OpenSupplier()

            Dim SQLConnection111 As New SQLiteConnection(SQLConnectionString)
            Dim cmd111 As New SQLiteCommand(SqlCommandString, SQLConnection111)
            Dim dr111 As SQLiteDataReader

            SQLConnection111.Open()

            dr111 = cmd111.ExecuteReader()

            Do While dr111.Read()
                If dr111("supplierid") = "NONE" Then
                    suppliedfound = True
                    Dim cmd222 As New SQLiteCommand("UPDATE " + TableString + " SET supplierweb = @none, supplierservice = @none, Comments = @none WHERE supplierid = @supplierid AND (supplierweb <> @none or supplierservice <> @none or Comments <> @none)", SQLConnection111)
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@supplierid", "NONE")
                    cmd222.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            If suppliedfound = False Then
                Dim cmd222 As New SQLiteCommand("INSERT INTO " + TableString + " (supplierid) VALUES (@supplierid)", SQLConnection111)
                cmd222.Parameters.AddWithValue("@supplierid", "NONE")
                cmd222.ExecuteNonQuery()
            End If

            'close connection
            dr111.Close()
            SQLConnection111.Close()

            ' AutoComplete is switched off while the item id is pushed through the form. It is
            ' switched back on only when AutoCompleteSetting is True, and otherwise it stays off.
            AutoComplete = False

            'go and add the new item to the invoice list
            Me.Text1.Text = itemid
            ' Passing Chr(13) as the key runs Text1_KeyPress as though Enter had been pressed with
            ' PARTIAL APPROVAL typed in Text1.
            Text1_KeyPress(Text1, New KeyPressEventArgs(Chr(13)))

            If AutoCompleteSetting = True Then AutoComplete = True
        End If
    End Sub

    ''' <summary>
    ''' Prepares the database the same way as AddTipInDataBaseAsItem, but adds the line to the
    ''' invoice on the form through Text1 instead of inserting it for a given invoice id. Tip is set
    ''' from the argument either way.
    ''' </summary>
    Public Sub AddTipInInvoiceAsItem(ByRef TipAmount As Single)
        If IsNumeric(TipAmount) Then
            Tip = TipAmount
        Else
            Tip = 0
        End If

        ' As in the other tip method, only a positive amount goes further. Zero or a negative
        ' amount leaves the invoice and tables unchanged.
        If Tip > 0 Then
            Dim itemid As String = "TIP"
            Dim itemdescription As String = "TIP / Gratuity"
            Dim supplyprice As String = CStr(Tip)
            Dim taxvalue As String = CStr(0)
            Dim tax2value As Single = CSng(CStr(0))
            Dim itemfound As Boolean
            Dim invoicefound As Boolean
            Dim suppliedfound As Boolean

            OpenInventory()

            Dim SQLConnection1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd As New SQLiteCommand(SqlCommandString, SQLConnection1)
            Dim dr1 As SQLiteDataReader

            SQLConnection1.Open()

            dr1 = cmd.ExecuteReader()

            'search for the item number in database
            Do While dr1.Read()
                If itemid = dr1("itemid") Then
                    itemfound = True
                    ' The price written here is the one the TIP row holds when the simulated Enter
                    ' below runs.
                    Dim cmd2 As New SQLiteCommand("UPDATE " + TableString + " SET itemdescription = @itemdescription, supplyprice = @supplyprice, markup = @markup, class = @class WHERE itemid = @itemid", SQLConnection1)
                    cmd2.Parameters.AddWithValue("@itemdescription", itemdescription)
                    cmd2.Parameters.AddWithValue("@supplyprice", supplyprice)
                    cmd2.Parameters.AddWithValue("@markup", "0")
                    cmd2.Parameters.AddWithValue("@class", "TIP")
                    cmd2.Parameters.AddWithValue("@itemid", UCase(Trim(itemid)))
                    cmd2.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            If itemfound = False Then
                Dim cmd2 As New SQLiteCommand("INSERT INTO " + TableString + " (ItemID,itemdescription,supplyprice,markup,datesupplied,Class,dtq,comm) VALUES (@ItemID,@itemdescription,@supplyprice,@markup,@datesupplied,@Class,@dtq,@comm)", SQLConnection1)
                cmd2.Parameters.AddWithValue("@ItemID", UCase(Trim(itemid)))
                cmd2.Parameters.AddWithValue("@itemdescription", itemdescription)
                cmd2.Parameters.AddWithValue("@supplyprice", supplyprice)
                cmd2.Parameters.AddWithValue("@markup", "0")
                cmd2.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                cmd2.Parameters.AddWithValue("@Class", "TIP")
                cmd2.Parameters.AddWithValue("@dtq", 1)
                cmd2.Parameters.AddWithValue("@comm", 100)
                cmd2.ExecuteNonQuery()
            End If

            'close connection
            dr1.Close()
            SQLConnection1.Close()

            OpenMarkup()

            Dim SQLConnection11 As New SQLiteConnection(SQLConnectionString)
            Dim cmd11 As New SQLiteCommand(SqlCommandString, SQLConnection11)
            Dim dr11 As SQLiteDataReader

            SQLConnection11.Open()

            dr11 = cmd11.ExecuteReader()

            Do While dr11.Read()
                If dr11("Class") = "TIP" Then
                    invoicefound = True
                    Dim cmd22 As New SQLiteCommand("UPDATE " + TableString + " SET tax = @tax, tax2=@tax2 WHERE Class = @Class", SQLConnection11)
                    cmd22.Parameters.AddWithValue("@tax", "0")
                    cmd22.Parameters.AddWithValue("@tax2", "0")
                    cmd22.Parameters.AddWithValue("@Class", "TIP")
                    cmd22.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            If invoicefound = False Then
                Dim cmd22 As New SQLiteCommand("INSERT INTO " + TableString + " (tax,tax2,Class) VALUES (@tax,@tax2,@Class)", SQLConnection11)
                cmd22.Parameters.AddWithValue("@tax", "0")
                cmd22.Parameters.AddWithValue("@tax2", "0")
                cmd22.Parameters.AddWithValue("@Class", "TIP")
                cmd22.ExecuteNonQuery()
            End If

            'close connection
            dr11.Close()
            SQLConnection11.Close()

            OpenSupplier()

            Dim SQLConnection111 As New SQLiteConnection(SQLConnectionString)
            Dim cmd111 As New SQLiteCommand(SqlCommandString, SQLConnection111)
            Dim dr111 As SQLiteDataReader

            SQLConnection111.Open()

            dr111 = cmd111.ExecuteReader()

            Do While dr111.Read()
                If dr111("supplierid") = "NONE" Then
                    suppliedfound = True
                    Dim cmd222 As New SQLiteCommand("UPDATE " + TableString + " SET supplierweb = @none, supplierservice = @none, Comments = @none WHERE supplierid = @supplierid AND (supplierweb <> @none or supplierservice <> @none or Comments <> @none)", SQLConnection111)
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@none", "none")
                    cmd222.Parameters.AddWithValue("@supplierid", "NONE")
                    cmd222.ExecuteNonQuery()
                    Exit Do
                End If
            Loop

            If suppliedfound = False Then
                Dim cmd222 As New SQLiteCommand("INSERT INTO " + TableString + " (supplierid) VALUES (@supplierid)", SQLConnection111)
                cmd222.Parameters.AddWithValue("@supplierid", "NONE")
                cmd222.ExecuteNonQuery()
            End If

            'close connection
            dr111.Close()
            SQLConnection111.Close()

            ' AutoComplete is turned off around the simulated key press and restored only when
            ' AutoCompleteSetting is True.
            AutoComplete = False

            'go and add the new item to the invoice list
            Me.Text1.Text = itemid
            ' The TIP inventory row is refreshed with the current tip just above, before
            ' Text1_KeyPress is called with an Enter key for item TIP.
            Text1_KeyPress(Text1, New KeyPressEventArgs(Chr(13)))

            If AutoCompleteSetting = True Then AutoComplete = True
        End If
    End Sub

    ''' <summary>
    ''' Upgrades the database at dbpath to version 2.338 by rebuilding accountingtemp as an empty
    ''' table and stamping the new version in Setup.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2338()
        Dim thisconnection As New SQLiteConnection("Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD")

        ' The three commands are built before the connection opens. Each one then runs in its own
        ' Try, so a missing accountingtemp table on the drop does not stop the create or the
        ' version stamp.
        Dim fixingcmd As New SQLiteCommand("DROP TABLE accountingtemp", thisconnection)

        ' Text columns default to 'none' and amounts default to 0. TempPrimaryKey as INTEGER
        ' PRIMARY KEY makes it the SQLite rowid, so each inserted row gets a key automatically.
        Dim fixingcmd2 As New SQLiteCommand("CREATE TABLE accountingtemp (checkID text NULL DEFAULT 'none', date datetime NULL DEFAULT CURRENT_TIMESTAMP, payee text NULL DEFAULT 'none', cleared text NULL DEFAULT 'none', withdrawal real NULL DEFAULT '0', deposit real NULL DEFAULT '0', category text NULL DEFAULT 'none', description text NULL DEFAULT 'none', balance real NULL DEFAULT '0', IdentityColumn integer NOT NULL DEFAULT 0, TempPrimaryKey INTEGER PRIMARY KEY)", thisconnection)

        ' There is no WHERE clause, so every row in Setup gets dbver 2.338.
        Dim fix3 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", thisconnection)
        fix3.Parameters.AddWithValue("@dbver", "2.338")

        thisconnection.Open()

        ' Errors from each step are caught and discarded without any message, so the version is
        ' stamped even when the drop or create fails.
        Try
            fixingcmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            fixingcmd2.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            fix3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        thisconnection.Close()
    End Sub

    ''' <summary>
    ''' Applies the same upgrade as ExecuteUpgradeDB2338, but to PM.db3 in the application's startup
    ''' folder instead of the file at dbpath.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2338Local()
        Dim thisconnection As New SQLiteConnection("Data Source=" + Application.StartupPath + "\PM.db3;Password=YOUR_DB_PASSWORD")

        Dim fixingcmd As New SQLiteCommand("DROP TABLE accountingtemp", thisconnection)

        Dim fixingcmd2 As New SQLiteCommand("CREATE TABLE accountingtemp (checkID text NULL DEFAULT 'none', date datetime NULL DEFAULT CURRENT_TIMESTAMP, payee text NULL DEFAULT 'none', cleared text NULL DEFAULT 'none', withdrawal real NULL DEFAULT '0', deposit real NULL DEFAULT '0', category text NULL DEFAULT 'none', description text NULL DEFAULT 'none', balance real NULL DEFAULT '0', IdentityColumn integer NOT NULL DEFAULT 0, TempPrimaryKey INTEGER PRIMARY KEY)", thisconnection)

        Dim fix3 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", thisconnection)
        fix3.Parameters.AddWithValue("@dbver", "2.338")

        thisconnection.Open()

        Try
            fixingcmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            fixingcmd2.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            fix3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        thisconnection.Close()
    End Sub

    ''' <summary>
    ''' Sets pass to BLOCKED in Setup, shows a critical message and then ends the program. A second
    ''' database is blocked too when dbpath points outside the startup folder.
    ''' </summary>
    Private Sub BlockDatabase()
        ' OpenSetup runs first so that SQLConnectionString points at the database whose Setup
        ' table is updated.
        OpenSetup()

        Dim thisconnection As New SQLiteConnection(SQLConnectionString)
        ' With no WHERE clause, every Setup row gets pass BLOCKED.
        Dim cmdlicense As New SQLiteCommand("UPDATE Setup SET pass = @pass", thisconnection)
        cmdlicense.Parameters.AddWithValue("@pass", "BLOCKED")
        thisconnection.Open()
        cmdlicense.ExecuteNonQuery()
        thisconnection.Close()

        ' Left(dbpath, Len(dbpath) - 7) drops the last seven characters, which is the length of
        ' "\PM.db3", leaving the folder. For example, C:\App\PM.db3 gives C:\App. The comparison
        ' ignores case and spaces at either end. A differing folder means dbpath is elsewhere, so
        ' that database is blocked too.
        If Trim(UCase(Application.StartupPath)) <> Trim(UCase(Microsoft.VisualBasic.Left(dbpath, Len(dbpath) - 7))) Then
            ' OpenSetupNT resets the shared connection string before the same update runs on the
            ' second database.
            OpenSetupNT()

            Dim thisconnection2 As New SQLiteConnection(SQLConnectionString)
            Dim cmdlicense2 As New SQLiteCommand("UPDATE Setup SET pass = @pass", thisconnection2)
            cmdlicense2.Parameters.AddWithValue("@pass", "BLOCKED")
            thisconnection2.Open()
            cmdlicense2.ExecuteNonQuery()
            thisconnection2.Close()

            ' This branch's message speaks of the whole database on the network, while the other
            ' branch speaks only of this system.
            MsgBox("This computer was identified by our system as a computer, which is" + vbCrLf + _
                   "using an unlicensed copy of our software. In order to protect the data" + vbCrLf + _
                   "of the owner of this software, the entire database in this network will be" + vbCrLf + _
                   "locked. Please contact our support department for further help and" + vbCrLf + _
                   "resolution to this issue.", MsgBoxStyle.Critical, "Unresolved licensing issue!")
        Else
            ' Both branches fall through to End, which stops the whole application as soon as the
            ' message box is closed, so no code after this method runs.
            MsgBox("This computer was identified by our system as a computer, which is" + vbCrLf + _
               "using an unlicensed copy of our software. In order to protect the data" + vbCrLf + _
               "of the owner of this software, the database on this system will be" + vbCrLf + _
               "locked. Please contact our support department for further help and" + vbCrLf + _
               "resolution to this issue.", MsgBoxStyle.Critical, "Unresolved licensing issue!")
        End If

        End
    End Sub

End Class
