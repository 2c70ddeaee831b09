Imports System.Data.SQLite

Partial Friend Class Form33
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the account, payee and category lists from the Accounting table and starts on a new
    ''' withdrawal. The register grid stays hidden until an account is picked in Combo1.
    ''' </summary>
    Private Sub Form33_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call CenterForm(Me)

        ' Off while the lists and fields are filled, so no completion or payee lookup runs.
        AutoComplete = False

        OpenAccounting()
        Dim Conn As New SQLiteConnection(SQLConnectionString)
        Dim Reader As SQLiteDataReader
        Conn.Open()

        Dim Command As New SQLiteCommand("SELECT DISTINCT accountid FROM " & TableString & " ORDER BY accountid", Conn)
        Reader = Command.ExecuteReader()
        Combo1.Items.Clear()
        Combo4.Items.Clear()
        Combo5.Items.Clear()
        While Reader.Read()
            If Not IsDBNull(Reader(0)) Then
                Combo1.Items.Add(Trim(Reader(0)))
                Combo4.Items.Add(Trim(Reader(0)))
                Combo5.Items.Add(Trim(Reader(0)))
            End If
        End While
        Reader.Close()

        Command = New SQLiteCommand("SELECT DISTINCT payee FROM " & TableString & " ORDER BY payee", Conn)
        Reader = Command.ExecuteReader()
        Combo2.Items.Clear()
        While Reader.Read()
            If Not IsDBNull(Reader(0)) Then Combo2.Items.Add(Trim(Reader(0)))
        End While
        Reader.Close()

        ' "none" is what Button21 stores for a blank category, so it is not offered.
        Command = New SQLiteCommand("SELECT DISTINCT Category FROM " & TableString & " WHERE Category <> @none ORDER BY Category", Conn)
        Command.Parameters.AddWithValue("@none", "none")
        Reader = Command.ExecuteReader()
        Combo3.Items.Clear()
        While Reader.Read()
            If Not IsDBNull(Reader(0)) Then Combo3.Items.Add(Trim(Reader(0)))
        End While
        Reader.Close()
        Conn.Close()

        Combo1.Text = "Choose Account"
        DataGridView1.Visible = False
        MonthView1.Visible = False
        edit = False
        clearacc()
        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)

        If AutoCompleteSetting Then AutoComplete = True
    End Sub

    ''' <summary>
    ''' Rebuilds AccountingTemp from the Accounting rows of the account in Combo1, oldest first,
    ''' with the running balance, and shows it in DataGridView1. The selected row (a) is cleared.
    ''' </summary>
    Public Sub RefreshGrid()
        Dim Balance As Double
        Dim i As Short

        OpenAccountingTemp()
        Dim Conn As New SQLiteConnection(SQLConnectionString)
        Conn.Open()
        Dim Command As New SQLiteCommand("DELETE FROM " & TableString, Conn)
        Command.ExecuteNonQuery()

        OpenAccounting()
        Command = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE accountid = @accountid ORDER BY [Date], IdentityColumn", Conn)
        Command.Parameters.AddWithValue("@accountid", Trim(Combo1.Text))
        Dim Reader As SQLiteDataReader = Command.ExecuteReader()
        Dim Table As New DataTable(TableString)
        Table.Load(Reader)
        Reader.Close()

        OpenAccountingTemp()
        For Each row As DataRow In Table.Rows
            Balance = Balance + CDbl(row("deposit")) - CDbl(row("withdrawal"))
            Using Insert As New SQLiteCommand("INSERT INTO " & TableString & " (checkID, [date], payee, cleared, withdrawal, deposit, category, description, balance, IdentityColumn, AccountID) VALUES (@checkID, @date, @payee, @cleared, @withdrawal, @deposit, @category, @description, @balance, @IdentityColumn, @AccountID)", Conn)
                Insert.Parameters.AddWithValue("@checkID", row("checkid"))
                Insert.Parameters.AddWithValue("@date", row("Date"))
                Insert.Parameters.AddWithValue("@payee", row("payee"))
                Insert.Parameters.AddWithValue("@cleared", row("cleared"))
                Insert.Parameters.AddWithValue("@withdrawal", CDbl(row("withdrawal")))
                Insert.Parameters.AddWithValue("@deposit", CDbl(row("deposit")))
                Insert.Parameters.AddWithValue("@category", row("Category"))
                Insert.Parameters.AddWithValue("@description", row("Description"))
                Insert.Parameters.AddWithValue("@balance", Balance)
                Insert.Parameters.AddWithValue("@IdentityColumn", row("IdentityColumn"))
                Insert.Parameters.AddWithValue("@AccountID", row("accountid"))
                Insert.ExecuteNonQuery()
            End Using
        Next

        Command = New SQLiteCommand("SELECT checkID, [date], payee, cleared, withdrawal, deposit, category, description, balance, IdentityColumn FROM " & TableString & " ORDER BY TempPrimaryKey", Conn)
        Reader = Command.ExecuteReader()
        Table = New DataTable(TableString)
        Table.Load(Reader)
        Reader.Close()
        Conn.Close()

        BindingSource1.DataSource = Table
        DataGridView1.Visible = True
        DataGridView1.DataSource = BindingSource1

        ' The ten columns are kept in a(0) to a(9) by DataGridView1_CellClick; IdentityColumn is
        ' kept but not shown.
        DataGridView1.Columns(0).HeaderText = "Check #"
        DataGridView1.Columns(1).HeaderText = "Date"
        DataGridView1.Columns(1).DefaultCellStyle.Format = "d"
        DataGridView1.Columns(2).HeaderText = "Payee"
        DataGridView1.Columns(3).HeaderText = "C"
        DataGridView1.Columns(4).HeaderText = "Withdrawal"
        DataGridView1.Columns(4).DefaultCellStyle.Format = "N" & Decimals1
        DataGridView1.Columns(5).HeaderText = "Deposit"
        DataGridView1.Columns(5).DefaultCellStyle.Format = "N" & Decimals1
        DataGridView1.Columns(6).HeaderText = "Category"
        DataGridView1.Columns(7).HeaderText = "Description"
        DataGridView1.Columns(8).HeaderText = "Balance"
        DataGridView1.Columns(8).DefaultCellStyle.Format = "N" & Decimals1
        DataGridView1.Columns(9).Visible = False
        ' Sorting would break the running balance, so the register keeps its date order.
        For i = 0 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridView1.AutoResizeColumns()
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows.Count - 1
        End If
        DataGridView1.ClearSelection()

        For i = 0 To 9
            a(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Keeps the clicked register row in a(0) to a(9): checkID, date, payee, cleared, withdrawal,
    ''' deposit, category, description, balance and IdentityColumn. Edit, Delete Entry and the
    ''' cleared buttons act on this row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim i As Short
        If e.RowIndex < 0 Then Exit Sub
        For i = 0 To 9
            a(i) = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(i).Value)
        Next
    End Sub

    ''' <summary>
    ''' A transfer is saved as two rows one after the other: the withdrawal from the "from"
    ''' account, then the same amount deposited to the "to" account. Returns the IdentityColumn of
    ''' the other row of the selected entry's pair, or "" when the entry is not a transfer.
    ''' </summary>
    Private Function TransferPartner(ByRef PartnerAccount As String) As String
        Dim Partner As String = ""
        Dim Withdrawal As Double = CDbl(a(4))
        Dim Deposit As Double = CDbl(a(5))

        OpenAccounting()
        Dim Conn As New SQLiteConnection(SQLConnectionString)
        Dim Command As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE IdentityColumn = @IdentityColumn", Conn)
        If Deposit = 0 Then
            Command.Parameters.AddWithValue("@IdentityColumn", CLng(a(9)) + 1)
        Else
            Command.Parameters.AddWithValue("@IdentityColumn", CLng(a(9)) - 1)
        End If
        Conn.Open()
        Dim Reader As SQLiteDataReader = Command.ExecuteReader()
        If Reader.Read() Then
            If Trim(Reader("accountid")) <> Trim(Combo1.Text) And Trim(Reader("payee")) = Trim(a(2)) And Trim(Reader("checkid")) = Trim(a(0)) And CDate(Reader("Date")) = CDate(a(1)) And CDbl(Reader("withdrawal")) = Deposit And CDbl(Reader("deposit")) = Withdrawal Then
                Partner = CStr(Reader("IdentityColumn"))
                PartnerAccount = Trim(Reader("accountid"))
            End If
        End If
        Reader.Close()
        Conn.Close()
        Return Partner
    End Function

    '*******************************************************
    ' Button19 (Edit)=======================================================================================================
    '*******************************************************

    ''' <summary>
    ''' Loads the selected register row into the fields and turns edit mode on. The entry type and
    ''' its accounts can't be changed while editing: a withdrawal shows its account in Combo5, a
    ''' deposit in Combo4, a transfer both, and Button21 saves by IdentityColumn.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1

        If Trim(a(9)) = "" Then
            MsgBox("Please select an entry in the register first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim PartnerAccount As String = ""
        Dim Partner As String = TransferPartner(PartnerAccount)
        Dim Withdrawal As Double = CDbl(a(4))
        Dim Deposit As Double = CDbl(a(5))

        ' Off while the fields are filled, so the payee lookup does not overwrite them.
        AutoComplete = False
        clearacc()
        Identity1 = a(9)
        TransferIdentity = ""

        If Partner <> "" Then
            ImgUnOpt3_Click(ImgUnOpt3, New System.EventArgs)
            ' Identity1 is the withdrawal ("from") row and TransferIdentity the deposit ("to") row.
            If Deposit = 0 Then
                Combo5.Text = Trim(Combo1.Text)
                Combo4.Text = PartnerAccount
                TransferIdentity = Partner
            Else
                Combo5.Text = PartnerAccount
                Combo4.Text = Trim(Combo1.Text)
                TransferIdentity = Identity1
                Identity1 = Partner
            End If
            Text4.Text = FormatNumber(Withdrawal + Deposit, Decimals1, , , TriState.False)
        ElseIf Deposit = 0 Then
            ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
            Label11.Visible = True
            Combo5.Visible = True
            Combo5.Text = Trim(Combo1.Text)
            Text4.Text = FormatNumber(Withdrawal, Decimals1, , , TriState.False)
        Else
            ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs)
            Label12.Visible = True
            Combo4.Visible = True
            Combo4.Text = Trim(Combo1.Text)
            Text4.Text = FormatNumber(Deposit, Decimals1, , , TriState.False)
        End If

        ' "none" is how Button21 stores a blank check number, category or description.
        If a(0) <> "none" Then Text2.Text = a(0)
        Text3.Text = CDate(a(1)).Date
        Combo2.Text = a(2)
        If a(3) = "C" Then
            ImgUnChk1_Click(ImgUnChk1, New System.EventArgs)
        End If
        If a(6) <> "none" Then Combo3.Text = a(6)
        If a(7) <> "none" Then Text1.Text = a(7)

        edit = True
        Combo1.Enabled = False
        Combo4.Enabled = False
        Combo5.Enabled = False
        Button17.Enabled = False
        Button18.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        Button7.Enabled = False
        ImgUnOpt1.Enabled = False
        ImgUnOpt2.Enabled = False
        ImgUnOpt3.Enabled = False

        If AutoCompleteSetting Then AutoComplete = True
    End Sub

    '*******************************************************
    ' Button20 (Cancel Edit)=======================================================================================================
    '*******************************************************

    ''' <summary>
    ''' Leaves edit mode without saving, as Button21 does after a save.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1

        clearacc()
        edit = False
        Combo1.Enabled = True
        Combo4.Enabled = True
        Combo5.Enabled = True
        Button17.Enabled = True
        Button18.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button7.Enabled = True
        ImgUnOpt1.Enabled = True
        ImgUnOpt2.Enabled = True
        ImgUnOpt3.Enabled = True

        If ImgOpt1.Visible = True Then
            ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs)
        ElseIf ImgOpt2.Visible = True Then
            ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs)
        Else
            ImgUnOpt3_Click(ImgUnOpt3, New System.EventArgs)
        End If
    End Sub

    '*******************************************************
    ' Button18 (Delete Entry)=======================================================================================================
    '*******************************************************

    ''' <summary>
    ''' Deletes the selected register row, and for a transfer the other row of its pair.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        If Trim(a(9)) = "" Then
            MsgBox("Please select an entry in the register first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        If msgboxYN("Are you sure you would like to DELETE the selected entry?", "Yes", "No", False) = "vbYes" Then
            Dim PartnerAccount As String = ""
            Dim Partner As String = TransferPartner(PartnerAccount)

            OpenAccounting()
            Dim Conn As New SQLiteConnection(SQLConnectionString)
            Conn.Open()
            Dim Command As New SQLiteCommand("DELETE FROM " & TableString & " WHERE IdentityColumn = @IdentityColumn", Conn)
            Command.Parameters.AddWithValue("@IdentityColumn", a(9))
            Command.ExecuteNonQuery()
            If Partner <> "" Then
                Command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE IdentityColumn = @IdentityColumn", Conn)
                Command.Parameters.AddWithValue("@IdentityColumn", Partner)
                Command.ExecuteNonQuery()
            End If
            Conn.Close()

            RefreshGrid()
        End If
    End Sub

    '*******************************************************
    ' Button3 / Button4 (Mark / Unmark Cleared)=======================================================================================================
    '*******************************************************

    ''' <summary>
    ''' Marks the selected register row as cleared ("C").
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1

        SetCleared("C")
    End Sub

    ''' <summary>
    ''' Marks the selected register row as not cleared ("none").
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button4.Top = Button4.Top + 1
        Pause(0.04)
        Button4.Top = Button4.Top - 1

        SetCleared("none")
    End Sub

    Private Sub SetCleared(ByVal Cleared As String)
        If Trim(a(9)) = "" Then
            MsgBox("Please select an entry in the register first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        OpenAccounting()
        Dim Conn As New SQLiteConnection(SQLConnectionString)
        Conn.Open()
        Dim Command As New SQLiteCommand("UPDATE " & TableString & " SET cleared = @cleared WHERE IdentityColumn = @IdentityColumn", Conn)
        Command.Parameters.AddWithValue("@cleared", Cleared)
        Command.Parameters.AddWithValue("@IdentityColumn", a(9))
        Command.ExecuteNonQuery()
        Conn.Close()

        RefreshGrid()
    End Sub

    '*******************************************************
    ' Entry type: ImgUnOpt1 withdrawal, ImgUnOpt2 deposit, ImgUnOpt3 transfer
    '*******************************************************

    ''' <summary>
    ''' Withdrawal from the account in Combo1; the transfer accounts are hidden.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        Label11.Visible = False
        Combo5.Visible = False
        Label12.Visible = False
        Combo4.Visible = False
    End Sub

    ''' <summary>
    ''' Deposit to the account in Combo1; the transfer accounts are hidden.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        Label11.Visible = False
        Combo5.Visible = False
        Label12.Visible = False
        Combo4.Visible = False
    End Sub

    ''' <summary>
    ''' Transfer from the account in Combo5 to the account in Combo4.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        Label11.Visible = True
        Combo5.Visible = True
        Label12.Visible = True
        Combo4.Visible = True
    End Sub

    '*******************************************************
    ' Cleared check box: exactly one of ImgChk1 / ImgUnChk1 is shown
    '*******************************************************

    Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
    End Sub

    Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
        ImgUnChk1.Visible = False
        ImgChk1.Visible = True
    End Sub

    '*******************************************************
    ' Date: Text3 with the MonthView1 calendar
    '*******************************************************

    Private Sub Text3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text3.Click
        MonthView1.Visible = True
    End Sub

    ' Hide the calendar if we click outside the control while it is visible.
    Private Sub Text3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text3.Leave
        If MonthView1.Focused = False Then
            MonthView1.Visible = False
        End If
    End Sub

    Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
        Text3.Text = MonthView1.SelectionStart.Date
        MonthView1.Visible = False
    End Sub

    ''' <summary>
    ''' Enter in the amount field saves the entry, as Button21 does.
    ''' </summary>
    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            Button21_Click(Button21, New System.EventArgs)
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
