' Handles the sales-ticket buttons that remove a line and re-price a line, working against SQLite
' tables. Each OpenSalesGrid, OpenInventory, OpenAutomatedSales, OpenEmployee or OpenSetupNT call
' comes just before a connection is built from SQLConnectionString and a query from
' SqlCommandString or TableString. Button3_Click resolves the target row number into Text6. When
' the item has "% Off" rows it applies automated-sale arithmetic; otherwise it hands the number to
' DeleteARow. DeleteARow removes the row, closes the gap in item numbers and returns its quantity
' to stock. Grid changes end in RefreshDataGridView, so grid positions again match item numbers.
Imports System.Data.OleDb 'For MS Access Database (2000-2003)
Imports System.Data.SqlServerCe 'You need to install SQL Server Compact 4.0! Not the default MS SQL Server Compact 3.5, you won't be able to connect to the Database at all otherwise!
Imports System.Management
Imports System.Data.SQLite


Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebinds DataGridView1 to a fresh copy of the sales-grid table, sorted by ItemNo ascending,
    ''' so grid row i holds item number i+1 while DeleteARow keeps the numbers contiguous. Clearing
    ''' the selection stops the next button click from reusing a stale selected row.
    ''' </summary>
    Private Sub RefreshDataGridView()
        OpenSalesGrid()
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd2 As New SQLiteCommand(SqlCommandString, cn)
        cn.Open()
        Dim reader2 As SQLiteDataReader = cmd2.ExecuteReader
        Dim dataT As New DataTable(TableString)
        dataT.Load(reader2)
        BindingSource2.DataSource = dataT
        BindingSource2.Sort = "ItemNo ASC"
        DataGridView1.DataSource = BindingSource2
        Dim Rowv As DataRowView = BindingSource2.Current
        DataGridView1.Refresh()
        reader2.Close()
        cn.Close()
        DataGridView1.ClearSelection()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moves the button down one pixel for a short pause as a pressed effect.
        Button3.Top += 1
        Pause(0.04)
        Button3.Top -= 1

        ' Picks the target row. A blank Text6 takes the current row's 1-based position when a row
        ' is selected. With nothing selected and exactly one row on the ticket, row 1 is used.
        ' Otherwise the typed value stands.
        If DataGridView1.SelectedRows.Count > 0 Then
            If Trim(Text6.Text) = "" Then
                Text6.Text = CStr(DataGridView1.CurrentRow.Index + 1)
                Text6.Text = Trim(Text6.Text)
            End If
        ElseIf DataGridView1.Rows.Count = 1 Then
            Text6.Text = CStr(1)
        End If

        If IsNumeric(Text6.Text) Then
            ' Only an in-range row number reaches the automated-sale check. Anything else falls
            ' through to DeleteARow, which ignores non-numeric input and matches no row for an
            ' absent number.
            If CSng(Text6.Text) >= 1 AndAlso CSng(Text6.Text) <= DataGridView1.Rows.Count Then
                OpenInventory()
                Dim cn As New SQLiteConnection(SQLConnectionString)
                Dim cmd As New SQLiteCommand("SELECT * FROM Inventory WHERE ItemID = @Text1", cn)
                cmd.Parameters.AddWithValue("@Text1", Trim(UCase(DataGridView1.Rows(CInt(Text6.Text) - 1).Cells("itemid").Value)))
                cn.Open()
                Dim reader As SQLiteDataReader = cmd.ExecuteReader
                Dim AutomatedSale As String
                ' If several inventory rows match, the last one read supplies AutomatedSale.
                While reader.Read
                    AutomatedSale = CStr(reader("AutomatedSale"))
                End While
                reader.Close()
                cn.Close()

                If Not Trim(AutomatedSale) = "" And Not Trim(AutomatedSale) = "none" Then

                    Dim ValueX As Integer
                    ' ValueX totals the qty of this item's discount rows, recognised by a
                    ' description ending in "% Off".
                    For i = 0 To DataGridView1.Rows.Count - 1
                        If Trim(UCase(DataGridView1.Rows(i).Cells("itemid").Value)) = Trim(UCase(DataGridView1.Rows(CInt(Text6.Text) - 1).Cells("itemid").Value)) Then
                            If Strings.Right(Trim(CStr(DataGridView1.Rows(i).Cells("description").Value)), 5) = "% Off" Then
                                ValueX += DataGridView1.Rows(i).Cells("qty").Value
                            End If
                        End If
                    Next

                    If ValueX > 0 Then
                        OpenAutomatedSales()
                        Dim cn1 As New SQLiteConnection(SQLConnectionString)
                        Dim cmd1 As New SQLiteCommand(SqlCommandString, cn1)
                        cn1.Open()
                        Dim reader1 As SQLiteDataReader = cmd1.ExecuteReader
                        Dim FracValue As String
                        ' The first sale whose name matches AutomatedSale, ignoring case, supplies
                        ' BuyQty.
                        While reader1.Read

                            If UCase(AutomatedSale) = UCase((Trim(reader1("SaleName").ToString))) Then
                                FracValue = Trim(reader1("BuyQty").ToString)
                                Exit While
                            End If

                        End While
                        reader1.Close()
                        cn1.Close()

                        OpenSalesGrid()
                        Dim cn2 As New SQLiteConnection(SQLConnectionString)
                        Dim cmd2 As New SQLiteCommand(SqlCommandString, cn2)
                        cn2.Open()
                        Dim reader2 As SQLiteDataReader = cmd2.ExecuteReader
                        Dim SumQty As Integer = 0
                        ' SumQty counts both full-price and "% Off" rows for the item, read from
                        ' the table rather than the grid.
                        While reader2.Read
                            If Trim(UCase((reader2("ItemID").ToString))) = Trim(UCase(DataGridView1.Rows(CInt(Text6.Text) - 1).Cells("itemid").Value)) Then
                                SumQty = SumQty + CSng(reader2("qty"))
                            End If
                        End While
                        reader2.Close()
                        cn2.Close()

                        ' Example with BuyQty 2, three full-price rows of qty 1, one "% Off" row
                        ' of qty 1 and a selected qty-1 row: SumQty 4, ValueX 1, SumV 3, pay 3,
                        ' Discount 1, SumV2 2, SumV1 1, AddV2 0. One full-price row is removed and
                        ' the discount row stays.
                        Dim SumV As Integer = SumQty - ValueX
                        Dim SumC As Integer = CInt(DataGridView1.Rows(CInt(Text6.Text) - 1).Cells("qty").Value)
                        Dim pay As Integer = SumQty - SumC
                        ' FracValue is text, so adding 1 converts it to a number. The quotient is
                        ' truncated toward zero, giving the discounted units that the remaining
                        ' quantity pay still earns.
                        Dim Discount As Integer = CInt(Decimal.Truncate(CDec(pay / CSng(FracValue + 1))))
                        Dim AddV As Integer = Discount
                        Dim SumV2 As Integer = pay - AddV
                        Dim SumV1 As Integer = SumV - SumV2
                        Dim AddV2 As Integer = ValueX - AddV
                        Dim Data As String = Trim(UCase(DataGridView1.Rows(CInt(Text6.Text) - 1).Cells("itemid").Value))
                        Dim Add1 As Integer = 0
                        If SumV1 > 0 Then
                            ' Walks from the last row upward. Deleting and renumbering a row only
                            ' shifts rows below it, so the indices still to visit stay valid.
                            ' Passing i+1 as the item number relies on the ItemNo sort.
                            For i = DataGridView1.Rows.Count - 1 To 0 Step -1
                                If Trim(UCase(DataGridView1.Rows(i).Cells("itemid").Value)) = Data Then
                                    If Not Strings.Right(Trim(CStr(DataGridView1.Rows(i).Cells("description").Value)), 5) = "% Off" Then
                                        If Add1 < SumV1 Then
                                            DeleteARow(CStr(i + 1))
                                            Add1 += 1
                                        Else
                                            ' Once SumV1 full-price rows are gone, control skips
                                            ' to the discount pass.
                                            GoTo Step2
                                        End If
                                    End If
                                End If
                            Next
                        End If
Step2:
                        Add1 = 0
                        ' Removes AddV2 discount rows, again from the bottom. Example with BuyQty
                        ' 2, two full-price rows and one discount row: Discount 0, SumV1 0, AddV2
                        ' 1, so only the discount row goes, even when a full-price row was
                        ' selected.
                        If AddV2 > 0 Then
                            For i = DataGridView1.Rows.Count - 1 To 0 Step -1
                                If Trim(UCase(DataGridView1.Rows(i).Cells("itemid").Value)) = Data Then
                                    If Strings.Right(Trim(CStr(DataGridView1.Rows(i).Cells("description").Value)), 5) = "% Off" Then
                                        If Add1 < AddV2 Then
                                            DeleteARow(CStr(i + 1))
                                            Add1 += 1
                                        Else
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        ' The automated-sale path does its own refresh and leaves here, so the
                        ' plain delete below does not also run.
                        Text6.Text = ""
                        DataGridView1.Refresh()
                        RefreshPrices()
                        Text1.Focus()
                        RefreshDataGridView()
                        Exit Sub

                    End If
                End If
            End If
        End If
        ' Plain path: DeleteARow checks the number itself.
        DeleteARow(Text6.Text)
        Text6.Text = ""
        Text1.Focus()

    End Sub


    ''' <summary>
    ''' Removes one sales-grid row by item number, renumbers later rows and returns its quantity to
    ''' inventory and, for matrix items, to the Matrix table. Each call rebinds the grid.
    ''' </summary>
    Sub DeleteARow(ByVal RowNumber As String)
        Dim BuyData As String = "none"

        Dim result As Boolean


        OpenSalesGrid()
        Dim cn As New SQLiteConnection(SQLConnectionString)
        ' A row count of zero means an empty ticket; the user gets an error and nothing is
        ' deleted.
        Dim cmd10 As New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, cn)
        cn.Open()
        Dim GridExists1 As Integer = cmd10.ExecuteScalar()
        cn.Close()

        Dim IsEmpty As Boolean
        If GridExists1 > 0 Then
            IsEmpty = False
        Else
            IsEmpty = True
        End If

        If IsEmpty = False Then

            result = False
            If Not RowNumber = "" And IsNumeric(RowNumber) Then
                Dim t As Short

                ' Clears array1 slots 0 to 10. Only slot 0 (qty) and slot 3 (item ID) are filled
                ' here.
                For t = 0 To 10 Step 1
                    array1(t) = ""
                Next t
                t = 1

                OpenSalesGrid()
                Dim cn1 As New SQLiteConnection(SQLConnectionString)
                ' RowNumber is bound as text and compared with upper(itemno).
                Dim cmd2 As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(itemno) = @itemno", cn1)
                cmd2.Parameters.AddWithValue("@itemno", RowNumber)
                cn1.Open()

                Dim reader2 As SQLiteDataReader = cmd2.ExecuteReader

                While reader2.Read
                    array1(0) = CStr(reader2("qty"))
                    array1(3) = CStr(reader2("ItemID"))
                    ' BuyData stays "none" unless a row is read. MatrixVariations holds the
                    ' variation pair for matrix items.
                    BuyData = CStr(reader2("MatrixVariations"))
                    result = True
                End While

                ' Removing a deposit line, by a case-insensitive "DEPOSIT" prefix on the item ID,
                ' zeroes LayawayBalance.
                If UCase(Strings.Left(array1(3).ToString, 7)) = "DEPOSIT" Then LayawayBalance = 0
                If result = True Then
                    Dim cmd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE itemno = @itemno", cn1)
                    cmd.Parameters.AddWithValue("@itemno", RowNumber)
                    cmd.ExecuteNonQuery()
                    Dim cnt As Short
                    ' DataGridView1 has not been rebound yet, so RowCount is still the pre-delete
                    ' count. For example, with 5 rows and row 2 deleted, cnt runs 2 to 5 and moves
                    ' 3→2, 4→3 and 5→4. The step for 6→5 matches nothing.
                    For cnt = CShort(RowNumber) To CShort(DataGridView1.RowCount) Step 1
                        Dim cmd1 As New SQLiteCommand("UPDATE " & TableString & " SET itemno = @itemno WHERE itemno = @itemno2", cn1)
                        cmd1.Parameters.AddWithValue("@itemno", cnt)
                        cmd1.Parameters.AddWithValue("@itemno2", cnt + 1)
                        cmd1.ExecuteNonQuery()
                    Next
                    ' k holds the row count after the removal.
                    k = CShort(DataGridView1.RowCount - 1)
                End If
                reader2.Close()
                cn1.Close()

                Text6.Text = ""
                If result = True Then
                    DataGridView1.Refresh()
                    OpenInventory()
                    Dim cn1x As New SQLiteConnection(SQLConnectionString)
                    cn1x.Open()
                    ' Adds the removed qty back to stock for the item's row with dtq 0, in the
                    ' table chosen by OpenInventory.
                    Dim cmd2x As New SQLiteCommand("UPDATE " & TableString & " SET stock = stock + @stock WHERE itemid = @itemid and dtq = @dtq", cn1x)
                    cmd2x.Parameters.AddWithValue("@stock", array1(0))
                    cmd2x.Parameters.AddWithValue("@itemid", array1(3))
                    cmd2x.Parameters.AddWithValue("@dtq", 0)
                    cmd2x.ExecuteNonQuery()
                    If Not BuyData = "none" Then
                        Dim MVariations() As String
                        MVariations = New String(1) {}
                        ' BuyData is expected as "Variation1~Variation2". The two parts select the
                        ' Matrix row whose qty gets the returned amount.
                        MVariations = (Trim(BuyData)).Split("~"c)
                        Dim cmdz As New SQLiteCommand("UPDATE Matrix SET qty = qty + @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", cn1x)
                        cmdz.Parameters.AddWithValue("@qty", array1(0))
                        cmdz.Parameters.AddWithValue("@itemID", array1(3))
                        cmdz.Parameters.AddWithValue("@Variation1", MVariations(0))
                        cmdz.Parameters.AddWithValue("@Variation2", MVariations(1))
                        cmdz.ExecuteNonQuery()
                    End If
                    cn1x.Close()
                End If

            End If
            Text6.Text = ""
            DataGridView1.Refresh()
            RefreshPrices()

        Else
            MsgBox("The sales ticket is empty, there are no products/services entered!", MsgBoxStyle.Critical, "Error")
        End If

        ' Runs whether or not a row was removed, including on an empty ticket.
        RefreshDataGridView()

    End Sub

    ''' <summary>
    ''' Re-prices one sales-grid line. The logged-in code must first pass an employee or manager
    ''' check, and the ticket must not be empty.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button4.Top += 1
        Pause(0.04)
        Button4.Top -= 1

        ' Same row-number resolution as the delete button.
        If DataGridView1.SelectedRows.Count > 0 Then
            If Trim(Text6.Text) = "" Then
                Text6.Text = CStr(DataGridView1.CurrentRow.Index + 1)
                Text6.Text = Trim(Text6.Text)
            End If
        ElseIf DataGridView1.Rows.Count = 1 Then
            Text6.Text = CStr(1)
        End If
        OpenEmployee()
        ' result is a shared form-level flag. Either of the two checks below can set it True.
        result = False
        Dim cn As New SQLiteConnection(SQLConnectionString)
        ' An employee qualifies when EmpPass equals LogIn and pass1 is true.
        Dim cmd As New SQLiteCommand("SELECT * FROM " & "Employee" & " WHERE EmpPass = @LogIn and pass1 = @pass", cn)
        cmd.Parameters.AddWithValue("@LogIn", LogIn)
        cmd.Parameters.AddWithValue("@pass", True)
        cn.Open()
        Dim reader As SQLiteDataReader = cmd.ExecuteReader
        Dim dataT As New DataTable(TableString)
        dataT.Load(reader)
        BindingSource1.DataSource = dataT
        Dim Rowv1 As DataRowView = BindingSource1.Current
        If BindingSource1.Count > 0 Then result = True
        reader.Close()
        cn.Close()

        OpenSetupNT()
        Dim cn1 As New SQLiteConnection(SQLConnectionString)
        Dim cmd1 As New SQLiteCommand(SqlCommandString, cn1)
        cn1.Open()
        Dim reader1 As SQLiteDataReader = cmd1.ExecuteReader
        Dim dataT1 As New DataTable(TableString)
        dataT1.Load(reader1)
        BindingSource1.DataSource = dataT1
        Dim Rowv2 As DataRowView = BindingSource1.Current
        ' A LogIn equal to managerpass in the first SetupNT row also grants access.
        If Rowv2.Row("managerpass") = LogIn Then result = True
        reader1.Close()
        cn1.Close()

        If result = True Then
            Dim NoLEntry As Boolean = False
            Dim NewPrice As String = "none"

            ' NoLEntry becomes True when the sales grid has no rows.
            OpenSalesGrid()
            Dim cn11 As New SQLiteConnection(SQLConnectionString)
            Dim cmdX As New SQLiteCommand(SqlCommandString, cn11)
            cn11.Open()
            Dim readerX As SQLiteDataReader = cmdX.ExecuteReader
            Dim dataTX As New DataTable(TableString)
            dataTX.Load(readerX)
            BindingSource1.DataSource = dataTX
            Dim RowV00 As DataRowView = BindingSource1.Current
            If BindingSource1.Count > 0 Then
                NoLEntry = False
            Else
                NoLEntry = True
            End If
            readerX.Close()
            cn11.Close()

            If NoLEntry = False Then
                ' Text6 is not range-checked here; a number with no matching item updates nothing.
                If Not Text6.Text = "" And IsNumeric(Text6.Text) Then

                    Dim Question As String = "Please input a new price for this item:"
                    Dim [Default] As String
                    ' Prompts until the answer is numeric. When CnclChck is true after a prompt,
                    ' NewPrice becomes "0" so the loop ends, and the cancel branch below restores
                    ' "none" and resets the flag.
                    While Not IsNumeric(NewPrice)
                        [Default] = ""
                        NewPrice = inputbox1(Question, [Default])
                        If CnclChck = True Then
                            NewPrice = "0"
                        End If
                    End While
                    If CnclChck = True Then
                        MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                        CnclChck = False
                        NewPrice = "none"
                    Else
                        ' cn11 was closed after the emptiness check, so it is reopened for the
                        ' update.
                        cn11.Open()
                        Dim readerX1 As SQLiteDataReader = cmdX.ExecuteReader
                        Dim dataTX1 As New DataTable(TableString)
                        dataTX1.Load(readerX1)
                        BindingSource1.DataSource = dataTX1
                        Dim Rowv12 As DataRowView = BindingSource1.Current
                        Dim cmd11 As New SQLiteCommand("UPDATE SalesGrid SET price = @price WHERE itemno = @itemno", cn11)
                        ' The price is rounded to Decimals1 places through FormatNumber and
                        ' converted back to Double. For example, "3.456" with Decimals1 of 2 is
                        ' stored as 3.46.
                        cmd11.Parameters.AddWithValue("@price", CDbl(FormatNumber(NewPrice, Decimals1)))
                        cmd11.Parameters.AddWithValue("@itemno", Text6.Text)
                        If Not NoLEntry Then cmd11.ExecuteNonQuery()
                        readerX1.Close()
                        cn11.Close()
                        Text6.Text = ""
                        DataGridView1.Refresh()
                        RefreshPrices()
                    End If
                End If
            Else
                MsgBox("The sales ticket is empty, there are no products/services entered to re-price!", MsgBoxStyle.Critical, "Error")
                Text6.Text = ""
            End If
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
        End If

        ' Focus returns to Text1 for the next entry whatever the outcome.
        Text1.Focus()
    End Sub

End Class
