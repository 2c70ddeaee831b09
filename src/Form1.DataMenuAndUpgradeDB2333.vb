Imports System.Data.SQLite
Imports System.Data
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports System.Security.Cryptography
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pages the quick sub-menu back by up to eight entries. The first pass finds the row whose
    ''' ButtonName matches Button17's caption. The second pass refills the sub-menu buttons starting
    ''' eight rows earlier. For example, if Button17 shows the 12th row, intStartCount becomes 4,
    ''' and rows 4 onward are offered to AddQuickSubMenuButton.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim boolAdded, boolSubMenuCreated As Boolean
        Dim intCount As Integer
        Dim boolFound As Boolean
        Dim intStartCount As Integer
        ' Press effect: the button drops one pixel, waits briefly in Pause, then returns to its
        ' place. The other button handlers in this file repeat the same three steps.
        Button15.Top = Button15.Top + 1
        Pause(0.04)
        Button15.Top = Button15.Top - 1
        ' Called before the query is built, because the SELECT below reads TableString.
        OpenQuickSubMenuButtons()

        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As New SQLiteConnection(SQLConnectionString)
        Dim cmd2 As SQLiteCommand
        Dim rdr2 As SQLiteDataReader

        ' Both passes run this one command. Each ExecuteReader restarts at the first row in
        ' ButtonOrder, ButtonName order, so row positions match between passes.
        cmd2 = New SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY ButtonOrder,ButtonName", conn1)
        conn1.Open()
        rdr1 = cmd2.ExecuteReader()

        While rdr1.Read()
            intCount = intCount + 1
            ' A match is accepted only past the eighth row. If Button17 already shows one of the
            ' first eight rows, boolFound stays False and nothing is redrawn. Names are compared
            ' after Trim, so padding does not matter.
            If Trim(Button17.Text) = Trim(rdr1("ButtonName").ToString) And intCount > 8 Then
                boolFound = True
                intStartCount = intCount - 8
                ' Counting starts again from zero so the second pass numbers rows from 1, the same
                ' way as the first pass.
                intCount = 0
                Exit While
            End If
        End While
        ' The first reader is closed before the same command is executed again on the still-open
        ' connection.
        rdr1.Close()
        If boolFound = True Then
            rdr2 = cmd2.ExecuteReader()
            While rdr2.Read()
                intCount = intCount + 1
                ' Buttons 17 to 24 are hidden once, on the first row read, so the refill begins
                ' from an empty sub-menu. If the second pass returns no rows, nothing is hidden.
                If boolSubMenuCreated = False Then
                    HideSubMenuButton17()
                    HideSubMenuButton18()
                    HideSubMenuButton19()
                    HideSubMenuButton20()
                    HideSubMenuButton21()
                    HideSubMenuButton22()
                    HideSubMenuButton23()
                    HideSubMenuButton24()
                    boolSubMenuCreated = True
                End If
                ' Rows named "none" in any letter case are skipped. So are rows before the
                ' computed start position.
                If Trim(LCase(rdr2("ButtonName").ToString)) <> "none" And intCount >= intStartCount Then
                    ' A True return from AddQuickSubMenuButton ends the fill at once. A False
                    ' return still sets boolAdded and moves on to the next row.
                    If AddQuickSubMenuButton(Trim(rdr2("ButtonName").ToString)) = True Then
                        boolAdded = True
                        Exit While
                    End If
                    boolAdded = True
                End If
            End While

            rdr2.Close()
        End If

        ' The connection stays open across both passes and is closed only here, after any second
        ' reader has been closed.
        conn1.Close()
        ' The sub-menu is shown and the quick buttons are refreshed only when at least one name
        ' was passed on. Otherwise the old buttons stay as they were.
        If boolAdded = True Then
            ShowSubMenuButtons()
            RefreshQuickButtons()
        End If
        Text1.Focus()

    End Sub

    ''' <summary>
    ''' Button17's caption becomes MainSubMenu. ForeColor serves as a state flag: White on Button17
    ''' runs its click routine, and each of Buttons 18 to 24 whose ForeColor is WhiteSmoke is shown
    ''' again through its own Show routine.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        MainSubMenu = Button17.Text
        If Button17.ForeColor = White Then
            ClickSubMenuButton17()
        End If
        ' Button24 is checked before Buttons 18 to 23. Each check is independent, so any mix of
        ' these buttons can be re-shown in one click.
        If Button24.ForeColor = WhiteSmoke Then
            ShowSubMenuButton24()
        End If
        If Button18.ForeColor = WhiteSmoke Then
            ShowSubMenuButton18()
        End If
        If Button20.ForeColor = WhiteSmoke Then
            ShowSubMenuButton20()
        End If
        If Button19.ForeColor = WhiteSmoke Then
            ShowSubMenuButton19()
        End If
        If Button21.ForeColor = WhiteSmoke Then
            ShowSubMenuButton21()
        End If
        If Button22.ForeColor = WhiteSmoke Then
            ShowSubMenuButton22()
        End If
        If Button23.ForeColor = WhiteSmoke Then
            ShowSubMenuButton23()
        End If
        RefreshQuickButtons()
    End Sub

    ''' <summary>
    ''' Toggles Button10 between two states kept only in its ForeColor. WhiteSmoke switches to White
    ''' with PictureBox1's image. Any other color switches back to WhiteSmoke with PictureBox2's
    ''' image.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Button10.Top = Button10.Top + 1
        Pause(0.04)
        Button10.Top = Button10.Top - 1
        If Button10.ForeColor = WhiteSmoke Then
            Button10.ForeColor = White
            Button10.BackgroundImage = PictureBox1.Image
            Text1.Focus()
        Else
            Button10.ForeColor = WhiteSmoke
            Button10.BackgroundImage = PictureBox2.Image
            Text1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Access is granted in either of two ways: an Employee row whose EmpPass equals LogIn and
    ''' whose pass3 column is True, or a Setup managerpass equal to LogIn. When access is granted
    ''' and the caption is not "Discount", the discount is cleared. When the caption is already
    ''' "Discount", the DiscountOptions form opens instead.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        Button8.Top = Button8.Top + 1
        Pause(0.04)
        Button8.Top = Button8.Top - 1
        OpenEmployee()
        ' result is form-level state. It is cleared here so an earlier check cannot leak into this
        ' one.
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass3 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        ' The flag column is compared against a Boolean True parameter, so only employees with
        ' that column set match.
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        ' BindingSource1 is shared by the form and is rebound here. Anything bound to it sees the
        ' Employee result until the Setup query replaces it below.
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        ' One or more matching employee rows is enough. Which row matched is not used.
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        ' The Setup query runs through SqlCommandString and TableString, which are read after this
        ' call.
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        ' This step can only set result, never clear it. A manager login therefore passes even
        ' when the employee check failed. The comparison uses only the first row of the Setup
        ' result.
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            ' Any caption other than "Discount" means a discount is active. Clicking clears it:
            ' dscnt returns to 0 and the caption, color and image are restored.
            If Button8.Text <> "Discount" Then
                Button8.Text = "Discount"
                Button8.ForeColor = White
                Button8.BackgroundImage = PictureBox3.Image
                dscnt = 0
                Text1.Focus()
            Else
                ' The default My.Forms instance is reused, so repeated clicks bring the same
                ' DiscountOptions window forward rather than opening new ones.
                Dim permissions1 As DiscountOptions
                permissions1 = My.Forms.DiscountOptions
                permissions1.Show()
                permissions1.Activate()
                permissions1.Button5.Focus()
            End If
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
            Text1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clicking a grid cell first stores the 1-based row number in Text6; for example, the third
    ''' row gives "3". A Price cell is handed to Button4_Click. A Qty cell prompts for a new
    ''' quantity and re-enters the item through Text1.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount > 0 Then
            Text6.Text = DataGridView1.CurrentRow.Index + 1
            Text6.Text = Trim(Text6.Text)
            If DataGridView1.CurrentCell.OwningColumn.HeaderText = "Price" Then
                Button4_Click(Button4, New System.EventArgs)
            ElseIf DataGridView1.CurrentCell.OwningColumn.HeaderText = "Qty" Then
                Dim prmpt1 As String
                prmpt1 = "Enter new Quantity:"
                With DataGridView1.CurrentCell
                    Dim modvalue1 As String = .Value

                    ' inputbox1 receives the cell's current value as the default. CnclChck reports
                    ' whether the prompt was cancelled.
                    Dim inpt1 As String = inputbox1(prmpt1, modvalue1)
                    ' The cell is set back to the value read before the prompt. The new quantity
                    ' does not go into the grid directly; it goes through the Text7 and Text1 path
                    ' below.
                    .Value = modvalue1
                    If Not CnclChck Then
                        If IsNumeric(inpt1) = True Then
                            ' The string is compared with 0 after a numeric conversion. So "0.5"
                            ' passes, while "0" or "-2" brings up the error message.
                            If inpt1 > 0 Then
                                Dim itmidDGV As String
                                ' The item id is taken from the row number saved in Text6 (Text6
                                ' minus 1 gives the zero-based index), and it is read before
                                ' Button3_Click runs.
                                itmidDGV = DataGridView1.Rows(CInt(Text6.Text) - 1).Cells("itemid").Value.ToString
                                Button3_Click(Button3, New System.EventArgs)
                                ' The quantity is stored as a Single, so decimal quantities such
                                ' as 1.5 are kept.
                                Text7.Text = CSng(inpt1)
                                Text1.Text = itmidDGV
                                ' Passing Chr(13) mimics pressing Enter in Text1. This runs the
                                ' normal item-entry path with the id and quantity set above.
                                Text1_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
                            Else
                                MsgBox("The new value entered for Qty has to be a number greater than 0-zero !", MsgBoxStyle.Critical, "Error!")
                            End If
                        Else
                            MsgBox("The new value entered for Qty has to be a number!", MsgBoxStyle.Critical, "Error!")
                        End If
                    Else
                        ' The cancel flag is reset here so the next prompt starts uncancelled.
                        CnclChck = False
                    End If
                End With
            End If
        End If
        Text1.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same two-step access check as the Discount button, but with the pass10 column. When
    ''' access is granted, the Form31 window opens; otherwise "Access Denied!" is shown.
    ''' </summary>
    Private Sub InventoryValueReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventoryValueReportToolStripMenuItem.Click
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        OpenEmployee()
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass10 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            Dim Form31_1 As Form31
            Form31_1 = My.Forms.Form31
            Form31_1.Show()
            Form31_1.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub

    ''' <summary>
    ''' UpgradeFrom is assigned before the access check, so it changes even when access is denied.
    ''' The three upgrade menu items share the pass12 check and the Form23 window. They differ only
    ''' in the value left in UpgradeFrom: 229, 23 or 232.
    ''' </summary>
    Private Sub FromVer229ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FromVer229ToolStripMenuItem.Click
        'Create window for upgrading from v2.2.9 
        UpgradeFrom = 229
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        OpenEmployee()
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            Dim Form23_1 As Form23
            Form23_1 = My.Forms.Form23
            Form23_1.Show()
            Form23_1.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub

    ''' <summary>
    ''' Same as the handler above, except that UpgradeFrom is set to 23.
    ''' </summary>
    Private Sub FromVer23ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FromVer23ToolStripMenuItem.Click
        'Create window for upgrading from v2.3 
        UpgradeFrom = 23
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        OpenEmployee()
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            Dim Form23_1 As Form23
            Form23_1 = My.Forms.Form23
            Form23_1.Show()
            Form23_1.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub

    ''' <summary>
    ''' Same as the handler above, except that UpgradeFrom is set to 232.
    ''' </summary>
    Private Sub FromVer232ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FromVer232ToolStripMenuItem.Click
        'Create window for upgrading from v2.3.2
        UpgradeFrom = 232
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        OpenEmployee()
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            Dim Form23_1 As Form23
            Form23_1 = My.Forms.Form23
            Form23_1.Show()
            Form23_1.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub

    ''' <summary>
    ''' Gated by the same pass12 column as the upgrade items, or by the Setup managerpass. When
    ''' access is granted, the DataRestorePoints window opens.
    ''' </summary>
    Private Sub DataRecoveryRollbackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DataRecoveryRollbackToolStripMenuItem.Click
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        OpenEmployee()
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            Dim permissions1 As DataRestorePoints
            permissions1 = My.Forms.DataRestorePoints
            permissions1.Show()
            permissions1.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Opens ChangeProcessor without any login check. Its Button17 and Button18 are hidden and its
    ''' Button1 is shown. These settings are applied after Show, each time this item is clicked.
    ''' </summary>
    Private Sub CreditCardProcessingSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditCardProcessingSetupToolStripMenuItem.Click
        Dim frm As ChangeProcessor = My.Forms.ChangeProcessor
        frm.Show()
        frm.Activate()
        frm.Button17.Visible = False
        frm.Button18.Visible = False
        frm.Button1.Visible = True
    End Sub

    ''' <summary>
    ''' Gated by the pass11 column or the Setup managerpass. When access is granted, the
    ''' CCProcessingLog window opens.
    ''' </summary>
    Private Sub CreditCardTransactionLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditCardTransactionLogToolStripMenuItem.Click
        Dim cmd1 As SQLiteCommand
        Dim rdr1 As SQLiteDataReader
        Dim conn1 As SQLiteConnection
        Dim table1 As DataTable
        Dim FirstRow As DataRowView
        OpenEmployee()
        result = False
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass11 = @pass", conn1)
        cmd1.Parameters.AddWithValue("@LogIn", LogIn)
        cmd1.Parameters.AddWithValue("@pass", True)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        OpenSetupNT()
        conn1 = New SQLiteConnection(SQLConnectionString)
        cmd1 = New SQLiteCommand(SqlCommandString, conn1)
        conn1.Open()
        rdr1 = cmd1.ExecuteReader()
        table1 = New DataTable(TableString)
        table1.Load(rdr1)
        BindingSource1.DataSource = table1
        FirstRow = BindingSource1.Current
        If FirstRow.Row.Item("managerpass") = LogIn Then
            result = True
        End If
        rdr1.Close()
        conn1.Close()
        If result = True Then
            Dim permissions1 As CCProcessingLog
            permissions1 = My.Forms.CCProcessingLog
            permissions1.Show()
            permissions1.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Updates the database at dbpath. It creates CCTransactionLog and then sets dbver to "2.333"
    ''' in every Setup row, since the UPDATE has no WHERE clause.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2333()
        Dim sql_conn As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        ' Every column except DT is text defaulting to 'none', Amount included. DT takes the
        ' current timestamp when a row is inserted without one.
        Dim sql_cmd As SQLiteCommand = New SQLiteCommand("CREATE TABLE CCTransactionLog (DT datetime default current_timestamp, Integration nvarchar(50) DEFAULT 'none', MerchantID nvarchar(50) DEFAULT 'none',UserID nvarchar(50) DEFAULT 'none', Amount nvarchar(50) DEFAULT 'none', Invoice nvarchar(50) DEFAULT 'none', Employee nvarchar(50) DEFAULT 'none', Last4Digits nvarchar(50) DEFAULT 'none', Approval nvarchar(50) DEFAULT 'none', ErrorCode nvarchar(50) DEFAULT 'none', ErrorMessage nvarchar(50) DEFAULT 'none' )", sql_conn)
        Dim sql_cmd2 As SQLiteCommand = New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sql_conn)
        sql_cmd2.Parameters.AddWithValue("@dbver", "2.333")

        ' Opening the connection is outside the Try blocks, so a failure to open stops the method
        ' before either statement runs.
        sql_conn.Open()
        ' Errors are swallowed. If CCTransactionLog already exists, the CREATE fails quietly and
        ' the version update below still runs.
        Try
            sql_cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Runs separately from the CREATE, so dbver is written even when the table step failed.
        Try
            sql_cmd2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sql_conn.Close()
    End Sub

    ''' <summary>
    ''' Applies the same two steps to the PM.db3 file in the application's startup folder instead of
    ''' the file at dbpath.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2333Local()
        Dim sql_conn As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PM.db3;Password=YOUR_DB_PASSWORD")
        Dim sql_cmd As SQLiteCommand = New SQLiteCommand("CREATE TABLE CCTransactionLog (DT datetime default current_timestamp, Integration nvarchar(50) DEFAULT 'none', MerchantID nvarchar(50) DEFAULT 'none',UserID nvarchar(50) DEFAULT 'none', Amount nvarchar(50) DEFAULT 'none', Invoice nvarchar(50) DEFAULT 'none', Employee nvarchar(50) DEFAULT 'none', Last4Digits nvarchar(50) DEFAULT 'none', Approval nvarchar(50) DEFAULT 'none', ErrorCode nvarchar(50) DEFAULT 'none', ErrorMessage nvarchar(50) DEFAULT 'none' )", sql_conn)
        Dim sql_cmd2 As SQLiteCommand = New SQLiteCommand("UPDATE Setup SET dbver = @dbver", sql_conn)
        sql_cmd2.Parameters.AddWithValue("@dbver", "2.333")

        ' As above, an open failure propagates, while the failures of the two statements are
        ' ignored one by one.
        sql_conn.Open()
        Try
            sql_cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sql_cmd2.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        sql_conn.Close()
    End Sub
End Class
