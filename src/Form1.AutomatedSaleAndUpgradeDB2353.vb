' Gates manager and employee menu features by checking the LogIn password against SQLite rows,
' maps F1–F9 and four labels onto existing click handlers, writes paid and change-due lines to a
' serial pole display, applies a buy-N-get-one percentage discount to the sales grid and rebuilds
' the CashBalance table. Each query builds its connection and command from SQLConnectionString,
' SqlCommandString and TableString right after an Open… call, so that call must come first. The
' permission checks share the result flag and BindingSource1 with the rest of the form, and the
' discount relies on Sale… flags and arrays filled by GetSaleRestrictions and
' CheckSaleRestrictions.
Imports System.Data.SQLite

Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "error logging"
    ''' <summary>
    ''' Passing the exact text "delete" starts a new log holding only a timestamped separator line;
    ''' any other text is appended followed by a newline. Both branches open and close file number 1
    ''' within the call, so no handle stays open between calls.
    ''' </summary>
    Public Sub ErrorCatchingLog(ByVal LogMessage As String)
        If LogMessage = "delete" Then
            ' OpenMode.Output recreates the file, discarding every earlier entry.
            FileOpen(1, Application.StartupPath & "\ErrorCatchingLog.txt", OpenMode.Output)
            Print(1, "---------------------" & Date.Now & "---------------------")
            Print(1, vbNewLine)
            FileClose(1)
        Else
            ' Append mode creates the file if it does not exist yet, so logging works before any
            ' "delete" call.
            FileOpen(1, Application.StartupPath & "\ErrorCatchingLog.txt", OpenMode.Append)
            Print(1, LogMessage)
            Print(1, vbNewLine)
            FileClose(1)
        End If
    End Sub

#End Region

#Region "Sales: Item Search"

    ''' <summary>
    ''' Manager-only: the first row of the table queried after OpenSetupNT supplies managerpass, and
    ''' only an equal LogIn opens CCProcessingLog.
    ''' </summary>
    Private Sub PostAuthorizationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PostAuthorizationToolStripMenuItem.Click
        ' result is shared form state, so it is reset here to keep a grant from an earlier check
        ' from carrying over.
        result = False
        OpenSetupNT()

        Dim mconnection As New SQLiteConnection(SQLConnectionString)
        Dim mcommand As New SQLiteCommand(SqlCommandString, mconnection)
        Dim mreader As SQLiteDataReader
        Dim mtable As DataTable, mrow As DataRowView

        '### CHECKING MANAGER STATUS ###
        mconnection.Open()
        mreader = mcommand.ExecuteReader
        mtable = New DataTable(TableString)
        mtable.Load(mreader)
        BindingSource1.DataSource = mtable
        ' Current on a freshly bound BindingSource is its first row, so only that row's
        ' managerpass is compared.
        mrow = TryCast(BindingSource1.Current, DataRowView)

        If mrow.Row.Item("managerpass") = LogIn Then result = True

        'destroy data here
        mreader.Close()
        mconnection.Close()
        '###########

        If result = True Then
            ' Each time the log form is opened from this menu, it shows Button9 and hides Button17
            ' and Button20.
            With CCProcessingLog
                .Button9.Visible = True
                .Button17.Visible = False
                .Button20.Visible = False
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!" & vbNewLine & "Manager-Only Function.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Access is granted if either check passes: an Employee row whose EmpPass equals LogIn with
    ''' pass12 set, or the setup row's managerpass equal to LogIn.
    ''' </summary>
    Private Sub EmailAndSMSSetupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmailAndSMSSetupToolStripMenuItem.Click
        OpenEmployee()
        result = False

        Dim mconnection As New SQLiteConnection(SQLConnectionString)
        Dim mcommand As New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", mconnection)
        ' LogIn is bound as a parameter rather than concatenated into the SQL text.
        mcommand.Parameters.AddWithValue("@LogIn", LogIn)
        mcommand.Parameters.AddWithValue("@pass", True)
        Dim mreader As SQLiteDataReader
        Dim mtable As DataTable, mrow As DataRowView

        '### CHECKING EMPLOYEE STATUS ###
        mconnection.Open()
        mreader = mcommand.ExecuteReader
        mtable = New DataTable(TableString)
        mtable.Load(mreader)
        BindingSource1.DataSource = mtable
        mrow = TryCast(BindingSource1.Current, DataRowView)

        ' The row count alone decides the employee check; any matching row grants access.
        If BindingSource1.Count > 0 Then result = True

        'destroy data here
        mreader.Close()
        mconnection.Close()
        '###########

        OpenSetupNT()
        ' A new connection is built because the query after OpenSetupNT reads a different table
        ' with a different connection string.
        mconnection = New SQLiteConnection(SQLConnectionString)
        mcommand = New SQLiteCommand(SqlCommandString, mconnection)

        '### CHECKING MANAGER STATUS ###
        mconnection.Open()
        mreader = mcommand.ExecuteReader
        mtable = New DataTable(TableString)
        mtable.Load(mreader)
        BindingSource1.DataSource = mtable
        mrow = TryCast(BindingSource1.Current, DataRowView)

        ' This line can only set result to True, never clear it, so a pass from the employee check
        ' above survives a failed manager match.
        If mrow.Row.Item("managerpass") = LogIn Then result = True

        'destroy data here
        mreader.Close()
        mconnection.Close()
        '###########

        If result = True Then
            With emailSetup
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' System.Drawing substitutes a default family when the requested one is missing, so a
    ''' case-insensitive match between the requested name and the created font's Name means the font
    ''' exists. For example, asking for an installed "Arial" returns Name "Arial" and True.
    ''' </summary>
    Public Shared Function IsFontInstalled(ByVal FontName As String) As Boolean
        Try
            Using TestFont As Font = New Font(FontName, 10)
                Return String.Compare(FontName, TestFont.Name, StringComparison.InvariantCultureIgnoreCase) = 0
            End Using
        Catch ex As Exception
            ' Fonts that have no Regular style throw an exception whose message ends in the 33
            ' characters "does not support style 'regular'." after lowercasing. Such fonts are
            ' installed, so that message returns True; any other exception returns False.
            If Trim(LCase(Microsoft.VisualBasic.Right(ex.Message.ToString, 33))) = "does not support style 'regular'." Then
                Return True
            Else
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Function keys reuse the button, image and PLI click handlers, so the keyboard and mouse
    ''' paths run the same code.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button9_Click(Button9, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F2 Then
            Button5_Click(Button5, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F3 Then
            PLI_Click(PLI, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F4 Then
            Button1_Click(Button1, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F5 Then
            ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F6 Then
            ImgUnOpt2_Click(ImgUnOpt1, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F7 Then
            ImgUnOpt3_Click(ImgUnOpt1, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F8 Then
            ImgUnOpt4_Click(ImgUnOpt1, New System.EventArgs())
        ElseIf e.KeyCode = Keys.F9 Then
            Button12_Click(Button12, New System.EventArgs())
        End If
    End Sub

    Public Sub ShowChangeDueonPoleDisplay()
        Dim tmpString As String
        Dim y As Short
        Dim PoleChangeString, PoleAmountString, String1, String2 As String
        ' Open sits outside the Try, so a failure to open PolePORT propagates to the caller
        ' without reaching Close.
        With SerialPort1
            .PortName = PolePORT
            .Open()
            Try

            String1 = "Collected:"
            ' The amount is Label11's trimmed text followed by amtcol formatted to Decimals1
            ' decimal places.
            String2 = Trim(Label11.Text) & FormatNumber(amtcol, Decimals1)

            ' Each line is fitted to exactly PoleChars characters. If it is too long, the caption
            ' is cut; if it is short, spaces are padded in; at exact fit, one space is used.
            ' Example with PoleChars 20 and the amount "$12.50": 10+6+1 = 17 < 20, so 20−10−6 = 4
            ' spaces give 20 characters.
            If Len(Trim(String1)) + Len(Trim(String2)) + 1 > PoleChars Then
                ' Truncation keeps PoleChars − amount length − 1 caption characters. With
                ' PoleChars 16 and "$1,234.50" (9 chars), "Collected:" becomes "Collec", plus a
                ' space and the amount, for 16 characters.
                .Write(Chr(11) & Chr(24) & Microsoft.VisualBasic.Left(Trim(String1), PoleChars - Len(Trim(String2)) - 1) & " " & String2)
            ElseIf Len(Trim(String1)) + Len(Trim(String2)) + 1 < PoleChars Then
                tmpString = ""
                For y = 1 To (PoleChars - Len(Trim(String1)) - Len(Trim(String2)))
                    tmpString = tmpString & " "
                Next
                .Write(Chr(11) & Chr(24) & String1 & tmpString & String2)
            Else
                .Write(Chr(11) & Chr(24) & String1 & " " & String2)
            End If

            PoleChangeString = "Change Due:"
            ' Change is amtcol minus Text5's text converted to a number; amtcol 20 with Text5
            ' "12.50" shows 7.50.
            PoleAmountString = Trim(Label11.Text) & FormatNumber(amtcol - Text5.Text, Decimals1)

            If Len(Trim(PoleChangeString)) + Len(Trim(PoleAmountString)) + 1 > PoleChars Then
                ' The second line uses a longer control prefix than the first, and the prefix must
                ' stay identical across all three branches.
                .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & Microsoft.VisualBasic.Left(Trim(PoleChangeString), PoleChars - Len(Trim(PoleAmountString)) - 1) & " " & PoleAmountString)
            ElseIf Len(Trim(PoleChangeString)) + Len(Trim(PoleAmountString)) + 1 < PoleChars Then
                tmpString = ""
                For y = 1 To (PoleChars - Len(Trim(PoleChangeString)) - Len(Trim(PoleAmountString)))
                    tmpString = tmpString & " "
                Next
                .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & PoleChangeString & tmpString & PoleAmountString)
            Else
                .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & PoleChangeString & " " & PoleAmountString)
            End If

            Finally
                ' Closing in Finally frees the port even if a Write throws, so the next call can
                ' open it again.
                .Close()
            End Try
        End With
    End Sub

#End Region

#Region "Auto Sale"

    Private Sub SaleAutomatedDiscountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaleAutomatedDiscountToolStripMenuItem.Click
        With Sales
            .Show()
            .Activate()
        End With
    End Sub


    ''' <summary>
    ''' Applies the sale named AutoSale to SaleItem. It verifies the date, day and time
    ''' restrictions, reads BuyQty and GetPercentageOff, totals that item's quantity in the sales
    ''' grid, and when the total completes a group of BuyQty+1 it discounts one grid row.
    ''' </summary>
    Private Sub ComputeAutoSale()

        Dim ItemBuyQty, GetPercentageOff As String
        Dim IntDayofWeek, ItemBuyQtyCount As Integer
        Dim mconnection As SQLiteConnection
        Dim mreader As SQLiteDataReader
        Dim mreader2 As SQLiteDataReader
        Dim mcommand As SQLiteCommand
        Dim myCmd As SQLiteCommand


        '1. check date, day, time

        SaleDateRestrictions = False
        ' All six flags and the three arrays are reset before loading so that a previous sale's
        ' restrictions cannot leak into this check.
        SaleDayRestrictions = False
        SaleTimeRestrictions = False

        SaleDateRestrictionCleared = False
        SaleDayRestrictionCleared = False
        SaleTimeRestrictionCleared = False

        ReDim SaleValidDate(0)
        ReDim SaleValidDay(0)
        ReDim SaleValidTime(0)

        GetSaleRestrictions(AutoSale)
        CheckSaleRestrictions()

        'Clear date restriction if checkbox for it is not checked
        If SaleDayRestrictions = False Then SaleDayRestrictionCleared = True
        ' A restriction type that is not enabled counts as cleared, so only enabled restrictions
        ' can block the sale.
        If SaleTimeRestrictions = False Then SaleTimeRestrictionCleared = True
        If SaleDateRestrictions = False Then SaleDateRestrictionCleared = True

        'CheckSaleRestrictions() above should already know if they were all cleared.
        If SaleDateRestrictionCleared = True Then
            ' Date is tested before day and day before time, so the message names the first
            ' failure in that order.
            If SaleDayRestrictionCleared = True Then
                If SaleTimeRestrictionCleared = True Then

                    'Find required BuyQty to get Freebie and % to be deducted from price of freebie
                    OpenAutomatedSales()
                    mconnection = New SQLiteConnection(SQLConnectionString)
                    mcommand = New SQLiteCommand(SqlCommandString, mconnection)
                    mconnection.Open()
                    mreader = mcommand.ExecuteReader()
                    While mreader.Read
                        ' Names are compared trimmed and case-insensitively, and the first match
                        ' wins; with no match, ItemBuyQty and GetPercentageOff stay Nothing.
                        If UCase(AutoSale) = UCase(Trim(mreader.Item("SaleName").ToString)) Then
                            ItemBuyQty = Trim(mreader.Item("BuyQty").ToString)
                            GetPercentageOff = Trim(mreader.Item("GetPercentageOff").ToString)
                            Exit While
                        End If
                    End While
                    mreader.Close()
                    mconnection.Close()

                    OpenSalesGrid()
                    mconnection = New SQLiteConnection(SQLConnectionString)
                    mcommand = New SQLiteCommand(SqlCommandString, mconnection)
                    mconnection.Open()
                    mreader = mcommand.ExecuteReader()
                    While mreader.Read
                        ' Quantities from every grid row whose trimmed ItemID matches SaleItem,
                        ' ignoring case, are added into an Integer total.
                        If Trim(UCase(CStr((mreader.Item("ItemID")).ToString))) = Trim(UCase(SaleItem)) Then
                            ItemBuyQtyCount = ItemBuyQtyCount + CSng(mreader.Item("qty"))
                        End If
                    End While
                    mreader.Close()
                    mconnection.Close()

                    ' A discount applies only when the total exceeds BuyQty and is an exact
                    ' multiple of BuyQty+1. With BuyQty "2": a total of 3 gives 3/3 = 1, a whole
                    ' number, so it applies; 4 gives 1.33, so it does not; 6 applies again.
                    If ItemBuyQtyCount > ItemBuyQty Then
                        IntDayofWeek = CInt(System.Decimal.Truncate(ItemBuyQtyCount / CSng(ItemBuyQty + 1)))
                        If IntDayofWeek = ItemBuyQtyCount / CSng(ItemBuyQty + 1) Then
                            'perform substraction here
                            OpenSalesGrid()
                            mconnection = New SQLiteConnection(SQLConnectionString)
                            mcommand = New SQLiteCommand(SqlCommandString, mconnection)
                            mconnection.Open()
                            mreader2 = mcommand.ExecuteReader()
                            While mreader2.Read
                                ' Only the row whose ItemNo equals DataGridView1.RowCount is
                                ' rewritten; every other row is left unchanged.
                                If (mreader2.Item("ItemNo")) = DataGridView1.RowCount Then

                                    myCmd = New SQLiteCommand("UPDATE " & TableString & " SET price = @price, description = @description WHERE ItemNo = @ItemNo", mconnection)
                                    ' New price = price − (price × percent / 100, rounded to
                                    ' Decimals1 places). For example, 3.99 at 15% takes off
                                    ' 0.5985, which rounds to 0.60, giving 3.39.
                                    myCmd.Parameters.AddWithValue("@price", CDbl(mreader2.Item("price")) - CDbl(FormatNumber((CDbl((mreader2.Item("price"))) * GetPercentageOff) / 100, Decimals1)))
                                    ' The description gains a suffix such as " | Buy 2 Get 1 50%
                                    ' Off", which shows the deal on the line.
                                    myCmd.Parameters.AddWithValue("@description", mreader2.Item("description") & " | Buy " & ItemBuyQty & " Get 1 " & GetPercentageOff & "% Off")
                                    myCmd.Parameters.AddWithValue("@ItemNo", CInt((DataGridView1.RowCount).ToString))
                                    myCmd.ExecuteNonQuery()
                                End If
                            End While
                            mreader2.Close()
                            mconnection.Close()
                            ' RefreshPrices runs after the reader and connection close, so it sees
                            ' the updated row.
                            RefreshPrices()
                            Text1.Focus()
                        End If
                    End If

                Else
                    MsgBox("This coupon cannot be used in this instance because of time restrictions!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
                End If
            Else
                MsgBox("This coupon cannot be used in this instance because of ""day of week"" restrictions!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
            End If
        Else
            MsgBox("This coupon cannot be used in this instance because of date restrictions!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End If

    End Sub

#End Region

#Region "Execute Upgrades"


    ''' <summary>
    ''' CashBalance is rebuilt by rename, create, copy and drop, and the order matters: dropping
    ''' before the copy would lose the counts. Only the coin and bill columns are copied, so
    ''' BalanceDate and BalanceAmount take their column defaults. Each step swallows its own error
    ''' and the next step still runs, except that the drop is skipped when the copy fails.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2353()
        ' This upgrade targets the database at dbpath; the Local variant below repeats every step
        ' against PM.db3.
        Dim mconnection As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        Dim mcommand0 As New SQLiteCommand("ALTER TABLE CashBalance RENAME TO CashBalanceOld", mconnection)
        Dim mcommand1 As New SQLiteCommand("CREATE TABLE CashBalance (coin1 text NOT NULL DEFAULT '0', coin2 text NOT NULL DEFAULT '0', coin3 text NOT NULL DEFAULT '0', coin4 text NOT NULL DEFAULT '0', coin5 text NOT NULL DEFAULT '0', coin6 text NOT NULL DEFAULT '1', coin7 text NOT NULL DEFAULT '0', coin8 text NOT NULL DEFAULT '0', coin9 text NOT NULL DEFAULT '0', coin10 text NOT NULL DEFAULT '0', bill1 text NOT NULL DEFAULT '1', bill2 text NOT NULL DEFAULT '2', bill3 text NOT NULL DEFAULT '5', bill4 text NOT NULL DEFAULT '10', bill5 text NOT NULL DEFAULT '20', bill6 text NOT NULL DEFAULT '50', bill7 text NOT NULL DEFAULT '100', bill8 text NOT NULL DEFAULT '0', bill9 text NOT NULL DEFAULT '0', bill10 text NOT NULL DEFAULT '0', BalanceDate text NOT NULL DEFAULT '01/01/2001', BalanceAmount text NOT NULL DEFAULT '0.00')", mconnection)
        Dim mcommand2 As New SQLiteCommand("INSERT INTO CashBalance (coin1, coin2, coin3, coin4, coin5, coin6, coin7, coin8, coin9, coin10, bill1, bill2, bill3, bill4, bill5, bill6, bill7, bill8, bill9,  bill10) SELECT coin1, coin2, coin3, coin4, coin5, coin6, coin7, coin8, coin9, coin10, bill1, bill2, bill3, bill4, bill5, bill6, bill7, bill8, bill9,  bill10 FROM CashBalanceOld", mconnection)
        Dim mcommand3 As New SQLiteCommand("DROP TABLE CashBalanceOld", mconnection)
        ' The UPDATE has no WHERE clause, so every Setup row gets the new dbver and pass '0'.
        Dim mcommand4 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver, pass = '0'", mconnection)
        mcommand4.Parameters.AddWithValue("@dbver", "2.357")
        Dim copied As Boolean = False

        mconnection.Open()
        Try
            mcommand0.ExecuteNonQuery()
        Catch ex As Exception
            'table already created
        End Try

        Try
            mcommand1.ExecuteNonQuery()
        Catch ex As Exception
            'table already created
        End Try


        Try
            mcommand2.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try

        Try
            If copied Then mcommand3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mcommand4.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        mconnection.Close()
    End Sub

    ''' <summary>
    ''' Same rename, create, copy, drop and stamp sequence as ExecuteUpgradeDB2353, but on PM.db3 in
    ''' the startup folder; any schema change must be made in both methods to keep the two databases
    ''' alike.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2353Local()
        Dim mconnection As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim mcommand0 As New SQLiteCommand("ALTER TABLE CashBalance RENAME TO CashBalanceOld", mconnection)
        Dim mcommand1 As New SQLiteCommand("CREATE TABLE CashBalance (coin1 text NOT NULL DEFAULT '0', coin2 text NOT NULL DEFAULT '0', coin3 text NOT NULL DEFAULT '0', coin4 text NOT NULL DEFAULT '0', coin5 text NOT NULL DEFAULT '0', coin6 text NOT NULL DEFAULT '1', coin7 text NOT NULL DEFAULT '0', coin8 text NOT NULL DEFAULT '0', coin9 text NOT NULL DEFAULT '0', coin10 text NOT NULL DEFAULT '0', bill1 text NOT NULL DEFAULT '1', bill2 text NOT NULL DEFAULT '2', bill3 text NOT NULL DEFAULT '5', bill4 text NOT NULL DEFAULT '10', bill5 text NOT NULL DEFAULT '20', bill6 text NOT NULL DEFAULT '50', bill7 text NOT NULL DEFAULT '100', bill8 text NOT NULL DEFAULT '0', bill9 text NOT NULL DEFAULT '0', bill10 text NOT NULL DEFAULT '0', BalanceDate text NOT NULL DEFAULT '01/01/2001', BalanceAmount text NOT NULL DEFAULT '0.00')", mconnection)
        Dim mcommand2 As New SQLiteCommand("INSERT INTO CashBalance (coin1, coin2, coin3, coin4, coin5, coin6, coin7, coin8, coin9, coin10, bill1, bill2, bill3, bill4, bill5, bill6, bill7, bill8, bill9,  bill10) SELECT coin1, coin2, coin3, coin4, coin5, coin6, coin7, coin8, coin9, coin10, bill1, bill2, bill3, bill4, bill5, bill6, bill7, bill8, bill9,  bill10 FROM CashBalanceOld", mconnection)
        Dim mcommand3 As New SQLiteCommand("DROP TABLE CashBalanceOld", mconnection)
        Dim mcommand4 As New SQLiteCommand("UPDATE Setup SET dbver = @dbver, pass = '0'", mconnection)
        mcommand4.Parameters.AddWithValue("@dbver", "2.357")
        Dim copied As Boolean = False

        mconnection.Open()
        Try
            mcommand0.ExecuteNonQuery()
        Catch ex As Exception
            'table already created
        End Try

        Try
            mcommand1.ExecuteNonQuery()
        Catch ex As Exception
            'table already created
        End Try


        Try
            mcommand2.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try

        Try
            If copied Then mcommand3.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            mcommand4.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        mconnection.Close()
    End Sub

#End Region

#Region "Customer Import"

    ''' <summary>
    ''' Uses the same two-step gate as the email setup, but with the pass2 permission column, before
    ''' opening CustomerImport.
    ''' </summary>
    Private Sub ImportCustomerInfoFromExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportCustomerInfoFromExcelToolStripMenuItem.Click
        OpenEmployee()
        result = False

        Dim mconnection As New SQLiteConnection(SQLConnectionString)
        ' pass2 is the only difference from the email check's query; a match on EmpPass alone is
        ' not enough.
        Dim mcommand As New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass2 = @pass", mconnection)
        mcommand.Parameters.AddWithValue("@LogIn", LogIn)
        mcommand.Parameters.AddWithValue("@pass", True)
        Dim mreader As SQLiteDataReader
        Dim mtable As DataTable, mrow As DataRowView

        '### CHECKING EMPLOYEE STATUS ###
        mconnection.Open()
        mreader = mcommand.ExecuteReader
        mtable = New DataTable(TableString)
        mtable.Load(mreader)
        BindingSource1.DataSource = mtable
        mrow = TryCast(BindingSource1.Current, DataRowView)

        If BindingSource1.Count > 0 Then result = True

        'destroy data here
        mreader.Close()
        mconnection.Close()
        '###########

        OpenSetupNT()
        mconnection = New SQLiteConnection(SQLConnectionString)
        mcommand = New SQLiteCommand(SqlCommandString, mconnection)

        '### CHECKING MANAGER STATUS ###
        mconnection.Open()
        mreader = mcommand.ExecuteReader
        mtable = New DataTable(TableString)
        mtable.Load(mreader)
        BindingSource1.DataSource = mtable
        mrow = TryCast(BindingSource1.Current, DataRowView)

        ' A manager password match grants access even when the employee row lacks pass2.
        If mrow.Row.Item("managerpass") = LogIn Then result = True

        'destroy data here
        mreader.Close()
        mconnection.Close()
        '###########

        If result = True Then
            With CustomerImport
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Clicking the caption labels next to the four images runs the same handlers as clicking the
    ''' images or pressing F5–F8.
    ''' </summary>
    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
    End Sub

    Private Sub Label17_Click(sender As Object, e As EventArgs) Handles Label17.Click
        ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        ImgUnOpt3_Click(ImgUnOpt3, New System.EventArgs())
    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click
        ImgUnOpt4_Click(ImgUnOpt4, New System.EventArgs())
    End Sub

End Class
