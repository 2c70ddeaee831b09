' Adds one sale line for the item code typed in Text1. It reads the item's first Inventory row,
' then the first Markup row for the item's class, into the shared array1 slots (0 description, 1
' supply, 2 class, 3 estimated shipping, 4 stock, 5 supplier, 6 special-order mark, 7 markup, 8
' tax, 9 warranty, 10 tax2). It prices the line, inserts it into the sales table, updates the
' untaxed subtotal (Text3/t3) and the taxed subtotal (t44, Text4/t4), then rereads every sales row
' to rebuild the two tax totals per distinct rate pair. PostTaxInsertion chooses between adding
' taxes on top of prices and extracting them from prices already holding tax. The lookups must run
' first because pricing reads array1, and the insert must come before the reread so the new line
' is counted.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty Text1 skips all lookups and only reaches the final grid refresh. An unknown item
    ''' code leaves found False, so nothing is inserted and k is not advanced, but Text1 is still
    ''' cleared and Text7 reset.
    ''' </summary>
    Sub AddItemToSale()
        'This subroutine handles Data insertion and incremental calculations
        Dim a As Single
        Dim e, i As Single
        Dim pt As Decimal
        Dim sum0 As Single
        Dim cntr As Int16
        Dim cntr2 As Int16
        Dim temp_array(,) As String
        Dim found, found2 As Boolean
        Dim cntr3 As Int16
        Dim l As Single
        Dim sumi As Decimal
        ' The discount percentage is read once here and used as a percent of the marked-up amount
        ' in both branches.
        a = dscnt
        found = False
        If Text1.Text <> "" Then
            ' In this branch taxes are computed as a percentage on top of the grouped prices, and
            ' warranty and shipping charges may be added. In the other branch stored prices
            ' already contain tax and the taxes are backed out of them.
            If PostTaxInsertion Then
                OpenInventory()
                Dim Sqlconnect10 As New SQLite.SQLiteConnection(SQLConnectionString) 'Inventory
                Dim sqlcommand10 As New SQLite.SQLiteCommand("SELECT * FROM Inventory WHERE ItemID = @Text1", Sqlconnect10)
                sqlcommand10.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                Sqlconnect10.Open()
                Dim myreader10 As SQLite.SQLiteDataReader
                myreader10 = sqlcommand10.ExecuteReader()
                ' Exit Do keeps only the first matching row. If no row matches, found stays False
                ' and the array1 slots keep values from an earlier call.
                Do While myreader10.Read()
                    array1(0) = myreader10("itemdescription").ToString
                    ' A zero supply price is replaced by 0.0001, so the line gets a tiny price
                    ' instead of zero. For example, qty 2 with 100 markup gives l = 0.0002 and e =
                    ' 0.0002, which rounds to 0.00 at two decimals.
                    If myreader10("supplyprice").ToString <> 0 Then
                        array1(1) = myreader10("supplyprice").ToString
                    Else
                        array1(1) = 0.0001
                    End If
                    array1(2) = myreader10("Class").ToString()
                    array1(3) = myreader10("estimatedshipping").ToString()
                    array1(4) = myreader10("stock").ToString()
                    array1(7) = myreader10("markup").ToString()
                    ' The logo picture is reloaded for each item found. The old Image is disposed
                    ' first so its resources are released before Image.FromFile loads the new one.
                    If logo <> "none" Then
                        If FExists(logo) Then
                            Image8.Visible = True
                            If Image8.Image IsNot Nothing Then Image8.Image.Dispose()
                            Image8.Image = Image.FromFile(logo)
                        Else
                            Image8.Visible = False
                        End If
                    Else
                        Image8.Visible = False
                    End If
                    array1(5) = myreader10("supplierid").ToString()
                    found = True
                    Exit Do
                Loop
                myreader10.Close()
                Sqlconnect10.Close()

                If found = True Then
                    ' Tax, tax2 and warranty come from the Markup row for the item's class. If
                    ' that class has no row, the values left over from the previous item are used.
                    OpenMarkup()
                    Dim Sqlconnect59 As New SQLite.SQLiteConnection(SQLConnectionString) 'MARKUP
                    Dim sqlcommand59 As New SQLite.SQLiteCommand("SELECT * FROM Markup WHERE Class = @Class", Sqlconnect59)
                    sqlcommand59.Parameters.AddWithValue("@Class", Trim(UCase(array1(2))))
                    Sqlconnect59.Open()
                    Dim myreader59 As SQLite.SQLiteDataReader
                    myreader59 = sqlcommand59.ExecuteReader()
                    Do While myreader59.Read()
                        array1(8) = myreader59("tax").ToString()
                        array1(10) = myreader59("tax2").ToString()
                        array1(9) = myreader59("warranty").ToString()
                        Exit Do
                    Loop
                    myreader59.Close()
                    Sqlconnect59.Close()
                    OpenSalesGrid()
                    Dim Sqlconnect1 As New SQLite.SQLiteConnection(SQLConnectionString) 'SalesInvoice
                    Dim sqlcommand1 As New SQLite.SQLiteCommand(SqlCommandString, Sqlconnect1)

                    'esta parte esta correcta
                    l = array1(1) * Text7.Text
                    ' Worked example: supply 10 and qty 3 give l = 30. A 50 markup gives e = 15. A
                    ' 10 discount gives i = (30 + 15) × 10 / 100 = 4.5, so the stored line price
                    ' is 40.50.
                    e = l * array1(7) / 100
                    i = (l + e) * a / 100

                    ' Button10's ForeColor serves as the warranty switch. The warranty charge is
                    ' the rounded line price times the class warranty percent; for example, 40.50
                    ' × 4 / 100 = 1.62. Otherwise it is 0.
                    If Button10.ForeColor = Color.WhiteSmoke Then
                        pt = FormatNumber(FormatNumber(l + e - i, Decimals1) * array1(9) / 100, Decimals1)
                    Else
                        pt = 0
                    End If
                    ' Button11's ForeColor serves as the shipping switch. Shipping is the
                    ' estimated shipping times the quantity; for example, 2.50 × 3 = 7.50.
                    If Button11.ForeColor = Color.WhiteSmoke Then
                        sumi = FormatNumber(array1(3) * Text7.Text, Decimals1)
                    Else
                        sumi = 0
                    End If
                    ' While ImgChk3 is visible, both rates are zeroed. The line is then stored
                    ' tax-free and its price goes to the untaxed subtotal below.
                    If ImgChk3.Visible = True Then
                        array1(8) = 0
                        array1(10) = 0
                    End If
                    Sqlconnect1.Open()
                    ' The table name can't be a parameter, so TableString is concatenated into the
                    ' SQL while every value is bound. The line number is k + 1.
                    Dim sqlinsert_new2 As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (itemno,Description,supply,price,qty,specialorder,warranty,Shipping,itemid,tax,tax2) VALUES (@itemno,@Description,@supply,@price,@qty,@specialorder,@warranty,@Shipping,@itemid,@tax,@tax2)", Sqlconnect1)
                    sqlinsert_new2.Parameters.AddWithValue("@itemno", k + 1)
                    sqlinsert_new2.Parameters.AddWithValue("@Description", array1(0))
                    sqlinsert_new2.Parameters.AddWithValue("@supply", array1(1))
                    sqlinsert_new2.Parameters.AddWithValue("@price", CDbl(FormatNumber(l + e - i, Decimals1)))
                    sqlinsert_new2.Parameters.AddWithValue("@qty", Text7.Text)
                    ' This branch never assigns array1(6) during the inventory read, so the stored
                    ' special-order mark is whatever value that slot already held.
                    sqlinsert_new2.Parameters.AddWithValue("@specialorder", array1(6))
                    sqlinsert_new2.Parameters.AddWithValue("@warranty", pt)
                    sqlinsert_new2.Parameters.AddWithValue("@Shipping", sumi)
                    sqlinsert_new2.Parameters.AddWithValue("@itemid", Trim(UCase(Text1.Text)))
                    sqlinsert_new2.Parameters.AddWithValue("@tax", array1(8))
                    sqlinsert_new2.Parameters.AddWithValue("@tax2", array1(10))
                    sqlinsert_new2.ExecuteNonQuery()

                    'Updating Price subtotal
                    Dim LinePrice As Single = FormatNumber(l + e - i, Decimals1)
                    ' A line with both rates zero adds its price, shipping and warranty to Text3.
                    ' A taxed line adds only its price to t44/Text4, and its shipping and warranty
                    ' still go to Text3. Example: price 40.50 at 16 percent adds 40.50 to t44 and
                    ' 7.50 + 1.62 to Text3. Tax is therefore never charged on shipping or
                    ' warranty, because the regrouping below reads only the price column.
                    If array1(8) = 0 And array1(10) = 0 Then
                        Text3.Text = FormatNumber(Text3.Text + LinePrice + Convert.ToDouble(sumi) + Convert.ToDouble(pt), Decimals1)
                    Else
                        t44 = t44 + LinePrice
                        Text4.Text = FormatNumber(t44, Decimals1)
                        Text3.Text = FormatNumber(Text3.Text + Convert.ToDouble(sumi) + Convert.ToDouble(pt), Decimals1)
                    End If
                    ' t3 and t4 cache the subtotals for the grand total computed after the tax
                    ' rebuild.
                    t3 = Text3.Text
                    t4 = Text4.Text
                    Sqlconnect1.Close()

                    'Refresh Going on here
                    'Counts records in the Sales Grid
                    OpenSalesGrid()
                    Dim Sqlconnect2 As New SQLite.SQLiteConnection(SQLConnectionString)
                    ' The row count is only used as the upper bound for temp_array's first
                    ' dimension.
                    Dim sqlcommand2 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Sqlconnect2)
                    Dim count As Integer
                    Sqlconnect2.Open()
                    count = CInt(sqlcommand2.ExecuteScalar)
                    Sqlconnect2.Close()
                    'Selects all records to put them in an Array dimensioned to the record count
                    Dim Sqlconnect3 As New SQLite.SQLiteConnection(SQLConnectionString) 'Shows one item in each grid
                    Dim sqlcommand3 As New SQLite.SQLiteCommand(SqlCommandString, Sqlconnect3)
                    Sqlconnect3.Open()
                    Dim myreader3 As SQLite.SQLiteDataReader
                    myreader3 = sqlcommand3.ExecuteReader()
                    'shows complete grid
                    If count > 0 Then
                        cntr = 0
                        found2 = False

                        ' Each temp_array row holds one distinct pair of rates: column 0 is tax,
                        ' column 1 is tax2, and column 2 is the summed price as text. cntr counts
                        ' the groups filled so far.
                        ReDim temp_array(count - 1, 2)
                        ' Each sales row is compared with the existing groups by scanning
                        ' backwards. A match adds its price to that group, and the decrement
                        ' followed by the increment leaves cntr unchanged. No match starts a new
                        ' group at index cntr. Example: rows (16,0,40.50), (16,0,10) and (0,0,5)
                        ' give groups (16,0,50.50) and (0,0,5), with cntr = 2.
                        Do While myreader3.Read()
                            If cntr = 0 Then
                                temp_array(0, 0) = myreader3("tax").ToString
                                temp_array(0, 1) = myreader3("tax2").ToString
                                temp_array(0, 2) = FormatNumber(myreader3("price").ToString, Decimals1)
                                cntr = cntr + 1
                            Else
                                For cntr2 = cntr To 0 Step -1
                                    If Trim(myreader3("tax").ToString) = Trim(temp_array(cntr2, 0)) And Trim(myreader3("tax2").ToString) = Trim(temp_array(cntr2, 1)) Then
                                        temp_array(cntr2, 2) = FormatNumber(CDbl(temp_array(cntr2, 2)) + CDbl(myreader3("price").ToString), Decimals1)
                                        found2 = True
                                    End If
                                Next
                                If found2 = True Then
                                    cntr = cntr - 1
                                Else
                                    temp_array(cntr, 0) = myreader3("tax").ToString
                                    temp_array(cntr, 1) = myreader3("tax2").ToString
                                    temp_array(cntr, 2) = FormatNumber(myreader3("price").ToString, Decimals1)
                                End If
                                found2 = False
                                cntr = cntr + 1
                            End If
                        Loop
                    End If
                    myreader3.Close()
                    Sqlconnect3.Close()
                    t22 = 0
                    t88 = 0 'T2IVATOTAL
                    ' Each group's tax is rounded on its own before it is summed. For example, a
                    ' group of 50.50 at 16 gives t22 = 8.08, and a tax2 of 0 adds nothing to t88.
                    For cntr3 = 0 To (cntr - 1)
                        t22 = t22 + FormatNumber(temp_array(cntr3, 2) * temp_array(cntr3, 0) / 100, Decimals1)
                        t88 = t88 + FormatNumber(temp_array(cntr3, 2) * temp_array(cntr3, 1) / 100, Decimals1)
                    Next
                    Text2.Text = FormatNumber(t22, Decimals1)
                    Text8.Text = FormatNumber(t88, Decimals1)
                    t2 = Text2.Text
                    t8 = Text8.Text
                    ' The grand total adds both taxes to both subtotals, because prices in this
                    ' branch exclude tax.
                    Text5.Text = FormatNumber(t2 + t3 + t4 + t8, Decimals1)
                    DataGridView1.Refresh()
                    ' k advances only after a line was inserted, so item numbers stay consecutive.
                    k = k + 1
                End If
            Else
                ' This branch repeats the inventory lookup but also sets the special-order mark.
                ' The Markup read below takes no warranty, and no warranty or shipping is charged.
                OpenInventory()
                Dim Sqlconnect10 As New SQLite.SQLiteConnection(SQLConnectionString) 'Inventory
                Dim sqlcommand10 As New SQLite.SQLiteCommand("SELECT * FROM Inventory WHERE ItemID = @Text1", Sqlconnect10)
                sqlcommand10.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                Sqlconnect10.Open()
                Dim myreader10 As SQLite.SQLiteDataReader
                myreader10 = sqlcommand10.ExecuteReader()
                Do While myreader10.Read()
                    array1(0) = myreader10("itemdescription").ToString
                    If myreader10("supplyprice").ToString <> 0 Then
                        array1(1) = myreader10("supplyprice").ToString
                    Else
                        array1(1) = 0.0001
                    End If
                    array1(2) = myreader10("Class").ToString()
                    array1(4) = myreader10("stock").ToString()
                    array1(7) = myreader10("markup").ToString()
                    array1(3) = myreader10("estimatedshipping").ToString()
                    If logo <> "none" And FExists(logo) Then
                        Image8.Visible = True
                        If Image8.Image IsNot Nothing Then Image8.Image.Dispose()
                        Image8.Image = Image.FromFile(logo)
                    Else
                        Image8.Visible = False
                    End If
                    array1(5) = myreader10("supplierid").ToString()
                    ' The onorder text is converted to Boolean by the If test. True stores "SO";
                    ' False stores a single space.
                    If myreader10("onorder").ToString Then
                        array1(6) = "SO"
                    Else
                        array1(6) = " "
                    End If
                    found = True
                    Exit Do
                Loop
                myreader10.Close()
                Sqlconnect10.Close()

                If found = True Then
                    OpenMarkup()
                    Dim Sqlconnect59 As New SQLite.SQLiteConnection(SQLConnectionString) 'MARKUP
                    Dim sqlcommand59 As New SQLite.SQLiteCommand("SELECT * FROM Markup WHERE Class = @Class", Sqlconnect59)
                    sqlcommand59.Parameters.AddWithValue("@Class", Trim(UCase(array1(2))))
                    Sqlconnect59.Open()
                    Dim myreader59 As SQLite.SQLiteDataReader
                    myreader59 = sqlcommand59.ExecuteReader()
                    Do While myreader59.Read()
                        array1(8) = myreader59("tax").ToString()
                        array1(10) = myreader59("tax2").ToString()
                        Exit Do
                    Loop
                    myreader59.Close()
                    Sqlconnect59.Close()
                    OpenSalesGrid()
                    Dim Sqlconnect1 As New SQLite.SQLiteConnection(SQLConnectionString) 'SalesInvoice
                    Dim sqlcommand1 As New SQLite.SQLiteCommand(SqlCommandString, Sqlconnect1)
                    l = array1(1) * Text7.Text
                    e = l * array1(7) / 100
                    i = (l + e) * a / 100
                    ' The price is calculated the same way as in the other branch but rounded once
                    ' into sum0, which is used for both the insert and the subtotal.
                    sum0 = FormatNumber(l + e - i, Decimals1)
                    If ImgChk3.Visible = True Then
                        array1(8) = 0
                        array1(10) = 0
                    End If
                    Sqlconnect1.Open()
                    Dim sqlinsert_new2 As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (itemno,Description,supply,price,qty,specialorder,warranty,Shipping,itemid,tax,tax2) VALUES (@itemno,@Description,@supply,@price,@qty,@specialorder,@warranty,@Shipping,@itemid,@tax,@tax2)", Sqlconnect1)
                    sqlinsert_new2.Parameters.AddWithValue("@itemno", k + 1)
                    sqlinsert_new2.Parameters.AddWithValue("@Description", array1(0))
                    sqlinsert_new2.Parameters.AddWithValue("@supply", array1(1))
                    sqlinsert_new2.Parameters.AddWithValue("@price", sum0)
                    sqlinsert_new2.Parameters.AddWithValue("@qty", Text7.Text)
                    sqlinsert_new2.Parameters.AddWithValue("@specialorder", array1(6))
                    ' Warranty and shipping are stored as "0" in this branch, so Text3 grows only
                    ' by prices of lines whose rates are both zero.
                    sqlinsert_new2.Parameters.AddWithValue("@warranty", "0")
                    sqlinsert_new2.Parameters.AddWithValue("@Shipping", "0")
                    sqlinsert_new2.Parameters.AddWithValue("@itemid", Trim(UCase(Text1.Text)))
                    sqlinsert_new2.Parameters.AddWithValue("@tax", array1(8))
                    sqlinsert_new2.Parameters.AddWithValue("@tax2", array1(10))
                    sqlinsert_new2.ExecuteNonQuery()

                    'Updating Product subtotal

                    If array1(8) = 0 And array1(10) = 0 Then
                        Text3.Text = FormatNumber(Text3.Text + sum0, Decimals1)
                    Else
                        Text3.Text = FormatNumber(Text3.Text, Decimals1)
                        t44 = t44 + sum0
                        Text4.Text = FormatNumber(t44, Decimals1)
                    End If
                    t3 = Text3.Text
                    t4 = Text4.Text
                    Sqlconnect1.Close()

                    'Counts records in the Sales Grid
                    OpenSalesGrid()
                    Dim Sqlconnect2 As New SQLite.SQLiteConnection(SQLConnectionString)
                    Dim sqlcommand2 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Sqlconnect2)
                    Dim count As Integer
                    Sqlconnect2.Open()
                    count = CInt(sqlcommand2.ExecuteScalar)
                    Sqlconnect2.Close()
                    'Selects all records to put them in an Array dimensioned to the record count
                    Dim Sqlconnect3 As New SQLite.SQLiteConnection(SQLConnectionString) 'Shows one item in each grid
                    Dim sqlcommand3 As New SQLite.SQLiteCommand(SqlCommandString, Sqlconnect3)
                    Sqlconnect3.Open()
                    Dim myreader3 As SQLite.SQLiteDataReader
                    myreader3 = sqlcommand3.ExecuteReader()
                    'shows complete grid
                    If count > 0 Then
                        cntr = 0
                        found2 = False
                        ReDim temp_array(count - 1, 2)
                        Do While myreader3.Read()
                            If cntr = 0 Then
                                temp_array(0, 0) = myreader3("tax").ToString
                                temp_array(0, 1) = myreader3("tax2").ToString
                                temp_array(0, 2) = FormatNumber(myreader3("price").ToString, Decimals1)
                                cntr = cntr + 1
                            Else
                                For cntr2 = cntr To 0 Step -1
                                    If Trim(myreader3("tax").ToString) = Trim(temp_array(cntr2, 0)) And Trim(myreader3("tax2").ToString) = Trim(temp_array(cntr2, 1)) Then
                                        temp_array(cntr2, 2) = FormatNumber(CDbl(temp_array(cntr2, 2)) + CDbl(myreader3("price").ToString), Decimals1)
                                        found2 = True
                                    End If
                                Next
                                If found2 = True Then
                                    cntr = cntr - 1
                                Else
                                    temp_array(cntr, 0) = myreader3("tax").ToString
                                    temp_array(cntr, 1) = myreader3("tax2").ToString
                                    temp_array(cntr, 2) = FormatNumber(myreader3("price").ToString, Decimals1)
                                End If
                                found2 = False
                                cntr = cntr + 1
                            End If
                        Loop
                    End If
                    myreader3.Close()
                    Sqlconnect3.Close()
                    t22 = 0
                    t88 = 0 'T2IVATOTAL
                    For cntr3 = 0 To (cntr - 1)
                        ' When the taxes depend on each other, tax2 is removed from the gross
                        ' first, and tax is then removed from what remains. Example: a group of
                        ' 121 with tax2 10 gives 121 / 1.1 = 110, so t88 gains 11. A tax of 10
                        ' then gives 110 − 110 / 1.1 = 10, so t22 gains 10.
                        If TaxCodependent Then
                            t88 = t88 + FormatNumber(temp_array(cntr3, 2) - (temp_array(cntr3, 2) / (1 + temp_array(cntr3, 1) / 100)), Decimals1)
                            t22 = t22 + FormatNumber(((temp_array(cntr3, 2) / (1 + temp_array(cntr3, 1) / 100)) - (temp_array(cntr3, 2) / (1 + temp_array(cntr3, 1) / 100)) / (1 + temp_array(cntr3, 0) / 100)), Decimals1)
                        Else
                            ' Otherwise both rates are removed together to find the base, and each
                            ' tax is its own rate of that base. Example: 120 at 16 and 4 gives a
                            ' base of 120 / 1.20 = 100, so t22 gains 16 and t88 gains 4.
                            t22 = t22 + FormatNumber((temp_array(cntr3, 2) / (1 + (CDbl(temp_array(cntr3, 0)) + CDbl(temp_array(cntr3, 1))) / 100)) * temp_array(cntr3, 0) / 100, Decimals1)
                            t88 = t88 + FormatNumber((temp_array(cntr3, 2) / (1 + (CDbl(temp_array(cntr3, 0)) + CDbl(temp_array(cntr3, 1))) / 100)) * temp_array(cntr3, 1) / 100, Decimals1)
                        End If
                    Next
                    Text2.Text = FormatNumber(t22, Decimals1)
                    Text8.Text = FormatNumber(t88, Decimals1)
                    t2 = Text2.Text
                    t8 = Text8.Text
                    ' The grand total is only the two subtotals, because the taxes are already
                    ' inside those prices. t2 and t8 are display values only here.
                    Text5.Text = FormatNumber(t3 + t4, Decimals1)
                    DataGridView1.Refresh()
                    k = k + 1
                End If
            End If
            ' The inputs are reset even when the item was not found, and the quantity returns to
            ' "1" for the next entry.
            found = False
            Text1.Text = ""
            Text7.Text = "1"
        End If
        ' The grid is refreshed on every call, including when Text1 was empty.
        RefreshDataGridView()
    End Sub
End Class
