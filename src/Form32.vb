' Runs a layaway dialog. It shows the ticket total from Form1, lets the user set a deposit either
' as an amount or as a percentage, and lists invoice numbers found in the cross table. Taking a
' deposit zeroes every price on the sales ticket and upserts the DEPOSIT inventory item, the
' LAYAWAY markup class and the NONE supplier. It then enters the deposit item on Form1 through
' that form's Enter-key handler. Picking up a layaway upserts the same kind of rows for the credit
' item, saves the invoice's other lines, runs the cancel path through Form15, and re-enters those
' lines plus the credit item on Form1. The codes in q1–q5 are set at load and shared by every
' handler, and each flow that completes ends by closing this form and reactivating Form1.
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility
Friend Class Form32
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only by Button19_Click, once a pick-up has been fully entered on Form1.
    ''' </summary>
    Dim BalancePayment As Boolean
    ''' <summary>
    ''' Invoice number of the layaway found by Button19_Click; it selects the lines to copy back
    ''' onto Form1.
    ''' </summary>
    Dim BalanceInvoice As Integer
    ''' <summary>
    ''' Item codes, description and class assigned in Form32_Load; Button17_Click assigns q1 again.
    ''' </summary>
    Dim q4, q2, q0, q1, q3, q5 As String


    ''' <summary>
    ''' Records a deposit against the current sales ticket, then hands control back to Form1.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Nudges the button down one pixel around a Pause call and back, as a press effect; every
        ' button handler here starts this way.
        Button17.Top = Button17.Top + 1
        Pause(0.04F)
        Button17.Top = Button17.Top - 1

        ' Assigned again here so the inventory upsert and the Form1 entry below both use the
        ' DEPOSIT code.
        q1 = "DEPOSIT"


        ' The sales grid query is loaded into BindingSource1 only to learn whether the ticket has
        ' any rows.
        OpenSalesGrid()

        Dim sqlconn As New SQLiteConnection(SQLConnectionString)
        Dim retrieverow As New SQLiteCommand(SqlCommandString, sqlconn)
        sqlconn.Open()
        Dim reader As SQLiteDataReader = retrieverow.ExecuteReader()
        Dim table As New DataTable(TableString)
        table.Load(reader)
        BindingSource1.DataSource = table
        Dim Drv As DataRowView
        Drv = BindingSource1.Current
        Dim RecordNotFound As Boolean
        ' An empty sales grid only shows the message below, and no deposit item is written or
        ' entered.
        If BindingSource1.Count > 0 Then
            RecordNotFound = False
        Else
            RecordNotFound = True
        End If
        reader.Close()
        sqlconn.Close()
        If RecordNotFound = False Then

            '########################################################################################################
            OpenSalesGrid()
            Dim sqlconn15 As New SQLiteConnection(SQLConnectionString)
            Dim retrieverow15 As New SQLiteCommand(SqlCommandString, sqlconn15)
            sqlconn15.Open()
            ' With no WHERE clause every line on the ticket gets price 0 before the deposit item
            ' is added; Form1's total boxes are then reset to match.
            Dim uprow15 As New SQLiteCommand("UPDATE " & TableString & " SET price = @price", sqlconn15)
            uprow15.Parameters.AddWithValue("@price", 0)
            uprow15.ExecuteNonQuery()
            sqlconn15.Close()
            ' Decimals1 of 2 gives two-decimal zeros; any other value gives three.
            If Decimals1 = 2 Then
                Form1.Text2.Text = "0.00"
                Form1.Text3.Text = "0.00"
                Form1.Text4.Text = "0.00"
                Form1.Text5.Text = "0.00"
                Form1.Text8.Text = "0.00"
            Else
                Form1.Text2.Text = "0.000"
                Form1.Text3.Text = "0.000"
                Form1.Text4.Text = "0.000"
                Form1.Text5.Text = "0.000"
                Form1.Text8.Text = "0.000"
            End If
            Form1.DataGridView1.Refresh()
            Form1.RefreshPrices()
            '########################################################################################################
        Else
            MsgBox("The sales ticket is empty, there are no products/services entered to re-price!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim DepositItemUpdated As Boolean

        OpenInventory()
        Dim sqlconn2 As New SQLiteConnection(SQLConnectionString)
        Dim uprow2 As New SQLiteCommand("UPDATE " & TableString & " SET supplyprice = @supplyprice, datesupplied = @datesupplied WHERE itemid = @itemid", sqlconn2)
        ' The supply price is the amount paid now, total minus remaining balance. Example: total
        ' 100.00 and an amount of 30 leave Text4 at 70.00, so 30.00 is stored; 25 percent instead
        ' leaves 75.00 and stores 25.00. FormatNumber rounds it to Decimals1 places before it
        ' becomes a Double again.
        uprow2.Parameters.AddWithValue("@supplyprice", CDbl(FormatNumber(CDbl(Text3.Text) - CDbl(Text4.Text), Decimals1)))
        ' Stores today's date with no time part.
        uprow2.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
        uprow2.Parameters.AddWithValue("@itemid", q1)
        sqlconn2.Open()
        ' Update-then-insert: a zero row count means no DEPOSIT item exists, so one is inserted
        ' with the deposit description, the LAYAWAY class and dtq "1".
        Dim nrrows4 As Integer = uprow2.ExecuteNonQuery
        If nrrows4 > 0 Then
            DepositItemUpdated = True
        End If
        If Not DepositItemUpdated Then
            Dim inrow5 As New SQLiteCommand("INSERT INTO " & TableString & " (itemid, itemdescription, supplyprice, datesupplied, Class, dtq) VALUES (@itemid, @itemdescription, @supplyprice, @datesupplied, @Class, @dtq)", sqlconn2)
            inrow5.Parameters.AddWithValue("@itemid", q1)
            inrow5.Parameters.AddWithValue("@itemdescription", q3)
            inrow5.Parameters.AddWithValue("@supplyprice", CDbl(FormatNumber(CDbl(Text3.Text) - CDbl(Text4.Text), Decimals1)))
            inrow5.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
            inrow5.Parameters.AddWithValue("@Class", q4)
            inrow5.Parameters.AddWithValue("@dtq", "1")
            inrow5.ExecuteNonQuery()
        End If
        sqlconn2.Close()


        Dim mflag As Boolean

        OpenMarkup()
        Dim sqlconn3 As New SQLiteConnection(SQLConnectionString)
        ' Same upsert for the LAYAWAY markup class with both taxes "0"; a missing class is
        ' inserted with only its class column, so its tax columns take the table's defaults.
        Dim uprow3 As New SQLiteCommand("UPDATE " & TableString & " SET tax = @tax, tax2 = @tax2 WHERE class = @class", sqlconn3)
        uprow3.Parameters.AddWithValue("@tax", "0")
        uprow3.Parameters.AddWithValue("@tax2", "0")
        uprow3.Parameters.AddWithValue("@class", q4)
        sqlconn3.Open()
        Dim nrrows5 As Integer = uprow3.ExecuteNonQuery
        If nrrows5 > 0 Then
            mflag = True
        End If
        If Not mflag Then
            Dim inrow15 As New SQLiteCommand("INSERT INTO " & TableString & " (class) VALUES (@class)", sqlconn3)
            inrow15.Parameters.AddWithValue("@class", q4)
            inrow15.ExecuteNonQuery()
        End If
        sqlconn3.Close()

        Dim lflag As Boolean
        Dim sflag As Boolean
        Dim nrrows3 As Integer
        OpenSupplier()
        Dim sqlconn5 As New SQLiteConnection(SQLConnectionString)
        ' Upsert of the supplier whose upper-cased id is NONE, with "none" in web, service and
        ' comments; because the id is upper-cased before comparing, stored ids in any letter case
        ' match.
        Dim uprow3a As New SQLiteCommand("UPDATE " & TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE upper(supplierid) = @supplierid", sqlconn5)
        uprow3a.Parameters.AddWithValue("@supplierweb", "none")
        uprow3a.Parameters.AddWithValue("@supplierservice", "none")
        uprow3a.Parameters.AddWithValue("@Comments", "none")
        uprow3a.Parameters.AddWithValue("@supplierweb", "none")
        uprow3a.Parameters.AddWithValue("@supplierservice", "none")
        uprow3a.Parameters.AddWithValue("@Comments", "none")
        uprow3a.Parameters.AddWithValue("@supplierid", "NONE")
        sqlconn5.Open()
        nrrows3 = uprow3a.ExecuteNonQuery
        If nrrows3 > 0 Then
            lflag = True
            sflag = True
        End If
        If Not lflag Then
            Dim inrow12a As New SQLiteCommand("INSERT INTO " & TableString & " (supplierweb, supplierservice, Comments, supplierid) VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", sqlconn5)
            inrow12a.Parameters.AddWithValue("@supplierweb", "none")
            inrow12a.Parameters.AddWithValue("@supplierservice", "none")
            inrow12a.Parameters.AddWithValue("@Comments", "none")
            inrow12a.Parameters.AddWithValue("@supplierid", "NONE")
            inrow12a.ExecuteNonQuery()
        End If
        sqlconn5.Close()

        ' AutoComplete stays off while the code is typed into Form1 and is switched back on only
        ' when AutoCompleteSetting is True.
        AutoComplete = False
        Form1.Text1.Text = q1
      
        ' Sends a synthetic Enter (character 13) to Form1's item box handler, the same path as
        ' typing the code and pressing Enter; it runs after the three upserts, so those rows exist
        ' by then.
        Form1.Text1_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(CChar(ChrW(13))))
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If

        ' The remaining balance is stored in the shared LayawayBalance before this form closes.
        LayawayBalance = Text4.Text

        Button21_Click(Button21, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' Picks up a layaway: the invoice typed in Combo1 must be numeric and have a DEPOSIT row in
    ''' the cross table, or nothing is changed.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        Button19.Top = Button19.Top + 1
        Pause(0.04F)
        Button19.Top = Button19.Top - 1

        Dim sflag As Boolean
        Dim mflag As Boolean
        Dim rflag As Boolean
        If Trim(Combo1.Text) = "" Then
            Exit Sub
        End If
        If IsNumeric(Combo1.Text) Then
            Dim ItemIds() As String
            Dim Quantities() As String
            Dim i As Short
            Dim sqlconn2 As SQLiteConnection
            Dim retrieveinvoice As SQLiteCommand
            Dim reader As SQLiteDataReader
            OpenCross()
            sqlconn2 = New SQLiteConnection(SQLConnectionString)
            retrieveinvoice = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE itemid = @itemid And invoiceid = @invoiceid", sqlconn2)
            retrieveinvoice.Parameters.AddWithValue("@itemid", q1)
            retrieveinvoice.Parameters.AddWithValue("@invoiceid", Combo1.Text)
            sqlconn2.Open()
            reader = retrieveinvoice.ExecuteReader()
            ' Only the first matching row matters; it marks the invoice as found and keeps its
            ' number in BalanceInvoice.
            Do While reader.Read
                rflag = True
                BalanceInvoice = CInt(Combo1.Text)
                Exit Do
            Loop
            reader.Close()
            sqlconn2.Close()

            If rflag Then
                '############ UPDATE 1st row
                OpenInventory()
                sqlconn2 = New SQLiteConnection(SQLConnectionString)
                Dim uptrow2 As New SQLiteCommand("UPDATE " & TableString & " SET itemdescription = @itemdescription, supplyprice = @supplyprice, datesupplied = @datesupplied WHERE itemid = @itemid", sqlconn2)
                ' An existing credit item gets the invoice number appended to its description,
                ' e.g. invoice 57 gives "+ APPLY DEPOSIT CREDIT57"; a newly inserted one gets only
                ' the code as its description. Supply price is "0" either way.
                uptrow2.Parameters.AddWithValue("@itemdescription", q5 & Combo1.Text)
                uptrow2.Parameters.AddWithValue("@supplyprice", "0")
                uptrow2.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                uptrow2.Parameters.AddWithValue("@itemid", q5)
                sqlconn2.Open()
                Dim nrrows4 As Integer = uptrow2.ExecuteNonQuery
                If nrrows4 > 0 Then
                    sflag = True
                End If
                If Not sflag Then
                    Dim inrow15 As New SQLiteCommand("INSERT INTO " & TableString & " (itemid, itemdescription, supplyprice, datesupplied, Class, dtq) VALUES (@itemid, @itemdescription, @supplyprice, @datesupplied, @Class, @dtq)", sqlconn2)
                    inrow15.Parameters.AddWithValue("@itemid", q5)
                    inrow15.Parameters.AddWithValue("@itemdescription", q5)
                    inrow15.Parameters.AddWithValue("@supplyprice", "0")
                    inrow15.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                    inrow15.Parameters.AddWithValue("@Class", q4)
                    inrow15.Parameters.AddWithValue("@dtq", "1")
                    inrow15.ExecuteNonQuery()
                End If
                sqlconn2.Close()

                ' Same LAYAWAY class and NONE supplier upserts as the deposit path, done before
                ' the credit item is entered.
                OpenMarkup()
                sqlconn2 = New SQLiteConnection(SQLConnectionString)
                Dim uprow2 As New SQLiteCommand("UPDATE " & TableString & " SET tax = @tax, tax2 = @tax2 WHERE class = @class", sqlconn2)
                uprow2.Parameters.AddWithValue("@tax", "0")
                uprow2.Parameters.AddWithValue("@tax2", "0")
                uprow2.Parameters.AddWithValue("@class", q4)
                sqlconn2.Open()
                Dim nrrows5 As Integer = uprow2.ExecuteNonQuery
                If nrrows5 > 0 Then
                    mflag = True
                End If
                If Not mflag Then
                    Dim inrow15 As New SQLiteCommand("INSERT INTO " & TableString & " (class) VALUES (@class)", sqlconn2)
                    inrow15.Parameters.AddWithValue("@class", q4)
                    inrow15.ExecuteNonQuery()
                End If
                sqlconn2.Close()

                Dim lflag As Boolean
                Dim nflag As Boolean
                OpenSupplier()
                sqlconn2 = New SQLiteConnection(SQLConnectionString)
                Dim uprow3 As New SQLiteCommand("UPDATE " & TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE upper(supplierid) = @supplierid", sqlconn2)
                uprow3.Parameters.AddWithValue("@supplierweb", "none")
                uprow3.Parameters.AddWithValue("@supplierservice", "none")
                uprow3.Parameters.AddWithValue("@Comments", "none")
                uprow3.Parameters.AddWithValue("@supplierid", "NONE")
                sqlconn2.Open()
                Dim nrrows3 As Integer = uprow3.ExecuteNonQuery
                If nrrows3 > 0 Then
                    lflag = True
                    nflag = True
                End If
                If Not lflag Then
                    Dim inrow12 As New SQLiteCommand("INSERT INTO " & TableString & " (supplierweb, supplierservice, Comments, supplierid) VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", sqlconn2)
                    inrow12.Parameters.AddWithValue("@supplierweb", "none")
                    inrow12.Parameters.AddWithValue("@supplierservice", "none")
                    inrow12.Parameters.AddWithValue("@Comments", "none")
                    inrow12.Parameters.AddWithValue("@supplierid", "NONE")
                    inrow12.ExecuteNonQuery()
                End If
                sqlconn2.Close()
                '###################################################################


                OpenCross()
                sqlconn2 = New SQLiteConnection(SQLConnectionString)
                ' Selects the invoice's lines other than DEPOSIT; their item ids and quantities
                ' are copied out before the cancel step runs.
                retrieveinvoice = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE invoiceid = @invoiceid and itemid <> @itemid", sqlconn2)
                retrieveinvoice.Parameters.AddWithValue("@invoiceid", BalanceInvoice)
                retrieveinvoice.Parameters.AddWithValue("@itemid", q1)
                Dim Pcount As Long
                Dim cmd As SQLiteCommand
                ' Counts the whole table, not just the invoice. A DEPOSIT row for this invoice was
                ' found above, so its other lines number at most Pcount - 1, which is the array
                ' length from ReDim with upper bound Pcount - 2.
                cmd = New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, sqlconn2)
                sqlconn2.Open()
                Pcount = cmd.ExecuteScalar()
                reader = retrieveinvoice.ExecuteReader()
                ReDim ItemIds(Pcount - 2)
                ReDim Quantities(Pcount - 2)
                Do While reader.Read
                    ItemIds(i) = CStr(reader("itemid"))
                    Quantities(i) = CStr(reader("qty"))
                    i = i + 1
                Loop
                reader.Close()
                sqlconn2.Close()
                ' Runs the cancel path for the same invoice; that handler also calls
                ' Button21_Click, closing this form. If Combo1's text is not one of its listed
                ' items, Button20_Click returns without cancelling, and the re-entry below still
                ' runs.
                Call Button20_Click(Button20, New System.EventArgs())
                Dim j As Short
                AutoComplete = False
                ' Each saved line is re-entered on Form1 by setting quantity and item code and
                ' sending Enter; with no saved lines i is 0 and the loop is skipped.
                For j = 0 To i - 1
                    Form1.Text7.Text = Quantities(j)
                    Form1.Text1.Text = ItemIds(j)
                    Form1.Text1_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(CChar(ChrW(13))))
                Next
                ' The credit item is entered last, after every saved line.
                Form1.Text1.Text = q5
                Form1.Text1_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(CChar(ChrW(13))))
                If AutoCompleteSetting = True Then
                    AutoComplete = True
                End If
                BalancePayment = True
                Button21_Click(Button21, New System.EventArgs())
            End If
        End If
       
        Exit Sub

    End Sub

    ''' <summary>
    ''' Cancels the layaway for Combo1's invoice, but only when its trimmed text is numeric and
    ''' matches one of the listed invoice numbers.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        Button20.Top = Button20.Top + 1
        Pause(0.04F)
        Button20.Top = Button20.Top - 1

        Dim rflag As Boolean
        If Trim(Combo1.Text) = "" Then
            Exit Sub
        End If
        If IsNumeric(Combo1.Text) Then
            Dim i As Short
            ' The scan does not stop at a match; any match sets rflag.
            For i = 0 To Combo1.Items.Count - 1
                If Trim(VB6.GetItemString(Combo1, i)) = Trim(Combo1.Text) Then
                    rflag = True
                End If
            Next
            If rflag Then
                ' Form15's default instance does the cancel work: its Text1 gets the invoice
                ' number before its Button8 handler runs, then this form is closed, and only then
                ' does Form15's Button18 handler run.
                Dim CancelLayaway As Form15 = Form15
                CancelLayaway.Text1.Text = Trim(Combo1.Text)
                CancelLayaway.Button8_Click(Nothing, New System.EventArgs())
                Button21_Click(Button21, New System.EventArgs())
                CancelLayaway.Button18_Click(Nothing, New System.EventArgs())
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
      
  
    End Sub

    ''' <summary>
    ''' Common exit of every flow: closes this form, then shows and activates Form1.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04F)
        Button21.Top = Button21.Top - 1

        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' Clears both amount and percentage; their change handlers then recompute the balance, ending
    ''' with the full total in Text4.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Button18.Top = Button18.Top + 1
        Pause(0.04F)
        Button18.Top = Button18.Top - 1

        If Decimals1 = 2 Then
            Text1.Text = "0.00"
        Else
            Text1.Text = "0.000"
        End If
        Text2.Text = "0"

    End Sub

    ''' <summary>
    ''' Centers and shows the form, copies Form1's Text5 into both the total (Text3) and balance
    ''' (Text4) at Decimals1 places, assigns the codes and fills Combo1.
    ''' </summary>
    Private Sub Form32_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        PM.Module1.CenterForm(Me)
        Me.Show()
        Me.Activate()
        ' Text3 and Text4 are overwritten right after with Form1's total; only Text1 keeps this
        ' zero.
        If Decimals1 = 2 Then
            Text1.Text = "0.00"
            Text4.Text = "0.00"
            Text3.Text = "0.00"
        Else
            Text1.Text = "0.000"
            Text4.Text = "0.000"
            Text3.Text = "0.000"
        End If
        Text3.Text = FormatNumber(Form1.Text5.Text, Decimals1)
        Text4.Text = FormatNumber(Form1.Text5.Text, Decimals1)
        Label4.Text = sign
        Label7.Text = sign
        Label9.Text = sign
        q1 = "DEPOSIT"
        q2 = "LAYAWAY PICKED UP"
        q3 = "*LAYAWAY Deposit*"
        q4 = "LAYAWAY"
        q5 = "+ APPLY DEPOSIT CREDIT"

        'fill combo
        Dim rflag As Boolean
        Dim ri As Short
        Dim i As Short
        ' Each cross row whose item is DEPOSIT or LAYAWAY PICKED UP toggles its invoice number in
        ' Combo1: added if absent, removed if present. An invoice with one deposit row and one
        ' pick-up row is added and then removed, so only invoices seen an odd number of times stay
        ' listed.
        OpenCross()
        Dim sqlconn As New SQLiteConnection(SQLConnectionString)
        Dim retrievepayroll As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE itemid = @itemid or itemid = @itemid2", sqlconn)
        retrievepayroll.Parameters.AddWithValue("@itemid", q1)
        retrievepayroll.Parameters.AddWithValue("@itemid2", q2)
        sqlconn.Open()
        Dim reader As SQLiteDataReader = retrievepayroll.ExecuteReader()
        Combo1.BeginUpdate()
        While reader.Read
            For i = 0 To Combo1.Items.Count - 1
                If VB6.GetItemString(Combo1, i) = (reader("invoiceid")) Then
                    rflag = True
                    ri = i
                    ' Setting i to the item count ends the For loop, so ri holds the first
                    ' matching index.
                    i = Combo1.Items.Count
                End If
            Next
            If rflag Then
                Combo1.Items.RemoveAt(ri)
            Else
                Combo1.Items.Add((reader("invoiceid")))
            End If
            ' Reset so the next row starts its search unmatched.
            rflag = False
        End While
        Combo1.EndUpdate()
        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Amount and percentage are exclusive. A positive amount sets the percentage to "0", which
    ''' fires Text2_TextChanged; that sees no positive percentage and only recomputes. Blank or
    ''' non-numeric text is ignored until the box is left.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        If Text1.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(Text1.Text) Then
            Exit Sub
        End If
        If CDbl(Text1.Text) > 0 Then
            Text2.Text = "0"
            RefreshBalances()
        Else
            RefreshBalances()
        End If

    End Sub
    ''' <summary>
    ''' On leaving, a blank amount becomes "0" and a non-numeric one becomes zero at Decimals1
    ''' places, each followed by a recompute; a valid number is kept.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        If Text1.Text = "" Then
            Text1.Text = "0"
            RefreshBalances()
            Exit Sub
        End If
        If Not IsNumeric(Text1.Text) Then
            If Decimals1 = 2 Then
                Text1.Text = "0.00"
            Else
                Text1.Text = "0.000"
            End If
            RefreshBalances()
        End If
    End Sub
    ''' <summary>
    ''' A positive percentage resets the amount to zero; that change runs Text1_TextChanged, which
    ''' sees no positive amount and only recomputes.
    ''' </summary>
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        If Text2.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(Text2.Text) Then
            Exit Sub
        End If
        If CDbl(Text2.Text) > 0 Then
            If Decimals1 = 2 Then
                Text1.Text = "0.00"
            Else
                Text1.Text = "0.000"
            End If
            RefreshBalances()
        Else
            RefreshBalances()
        End If

    End Sub

    ''' <summary>
    ''' Balance = total − amount − total × percent / 100. Example: total 200.00, amount 0, percent
    ''' 10 gives 200 − 0 − 20 = 180.00. A blank amount is first set to "0.00" whatever Decimals1 is.
    ''' </summary>
    Private Sub RefreshBalances()
        If Trim(Text1.Text) = "" Then
            Text1.Text = "0.00"
        End If
        Text4.Text = FormatNumber((CDbl(Text3.Text) - CDbl(Text1.Text) - CDbl(Text3.Text) * CDbl(Text2.Text) / 100), Decimals1)

    End Sub

    ''' <summary>
    ''' Same leave rule as the amount box, except that a non-numeric percentage always becomes "0".
    ''' </summary>
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        If Text2.Text = "" Then
            Text2.Text = "0"
            RefreshBalances()
            Exit Sub
        End If
        If Not IsNumeric(Text2.Text) Then
            Text2.Text = "0"
            RefreshBalances()
        End If
    End Sub

End Class
