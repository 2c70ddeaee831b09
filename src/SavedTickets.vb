Imports System.Data.SQLite
''' <summary>
''' Recalls a ticket parked by Form1.Stt_Click. List1 shows the designations stored in
''' SavedTickets (the entered text, date and time joined by underscores) and DataGridView1 the
''' lines of the one selected. Recall moves those lines back into the SalesGrid of the local
''' PM.db3, numbered 1..n again, deletes them from SavedTickets and shows them on Form1. Stock was
''' taken when the lines were first rung up and is left as it is.
''' </summary>
Friend Class SavedTickets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each designation is listed once however many lines it has, because the query is DISTINCT.
    ''' Clearing List1 first keeps a reload from adding the same entries again.
    ''' </summary>
    Private Sub SavedTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List1.Items.Clear()
        OpenSavedTickets()
        Dim conn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand("SELECT DISTINCT Designation FROM " & TableString, conn)
        conn.Open()
        Dim reader As SQLiteDataReader = cmd.ExecuteReader()
        While reader.Read()
            List1.Items.Add(reader("Designation").ToString)
        End While
        reader.Close()
        conn.Close()
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        ' With nothing selected the index is -1, and the grid keeps whatever it showed before.
        If List1.SelectedIndex < 0 Then Exit Sub
        OpenSavedTickets()
        Dim conn As New SQLiteConnection(SQLConnectionString)
        ' Only the columns the user needs to see are read, and price is aliased so the grid header
        ' reads Price. ORDER BY ItemNo shows the lines in the order they were parked. The
        ' designation is bound as a parameter, so underscores or quotes in it cannot change the
        ' SQL.
        Dim cmd As New SQLiteCommand("SELECT ItemNo, Description, ItemID, Qty, price AS Price FROM " & TableString & " WHERE Designation = @Designation ORDER BY ItemNo", conn)
        cmd.Parameters.AddWithValue("@Designation", List1.Text)
        conn.Open()
        Dim reader As SQLiteDataReader = cmd.ExecuteReader()
        Dim table1 As New DataTable(TableString)
        table1.Load(reader)
        reader.Close()
        conn.Close()
        DataGridView1.DataSource = table1
        ' Clearing the selection after binding leaves no row highlighted.
        DataGridView1.ClearSelection()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button drops one pixel for the Pause and comes back. This happens before the checks
        ' below, so it also happens when the handler exits with an error.
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        If List1.SelectedIndex < 0 Then
            MsgBox("Please select a saved ticket from the list first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' The designation is read once here, so the select and the later delete use the same key
        ' even if List1 changes in between.
        Dim Designation As String = List1.Text

        ' The recalled lines take item numbers 1..n, so the sales ticket has to be empty.
        OpenSalesGrid()
        Dim Localcon As New SQLiteConnection(SQLConnectionString)
        ' Any row in the sales table blocks the recall, whatever its quantity.
        Dim countcmd As New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, Localcon)
        Localcon.Open()
        Dim Cnter As Integer = CInt(countcmd.ExecuteScalar())
        Localcon.Close()
        If Cnter > 0 Then
            MsgBox("The current sales ticket is not empty! Please finish, save or void the current sale before recalling a saved ticket.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        OpenSavedTickets()
        Dim conn As New SQLiteConnection(SQLConnectionString)
        ' Every stored column is read here, unlike the display query, because each one is copied
        ' into the sales table.
        Dim cmd As New SQLiteCommand("SELECT ItemNo, Description, SpecialOrder, ItemID, Qty, price, warranty, shipping, tax, tax2, Supply, MatrixVariations FROM " & TableString & " WHERE Designation = @Designation ORDER BY ItemNo", conn)
        cmd.Parameters.AddWithValue("@Designation", Designation)
        conn.Open()
        Dim reader As SQLiteDataReader = cmd.ExecuteReader()
        Dim table1 As New DataTable(TableString)
        table1.Load(reader)
        reader.Close()
        conn.Close()

        OpenSalesGrid()
        Localcon = New SQLiteConnection(SQLConnectionString)
        Localcon.Open()
        ' n renumbers the lines in their stored order. For example, parked items 2, 5 and 9 come
        ' back as 1, 2 and 3. Because n is a Short, it holds at most 32767 lines.
        Dim n As Short = 0
        For Each row As DataRow In table1.Rows
            n = n + 1
            ' One INSERT runs per row on the single open connection, with no transaction around
            ' the loop. If one insert fails, the earlier rows stay in the sales table and the
            ' saved ticket is not deleted.
            Dim insertcmd As New SQLiteCommand("INSERT INTO " & TableString & " (ItemNo, Description, SpecialOrder, ItemID, Qty, price, warranty, shipping, tax, tax2, Supply, MatrixVariations) VALUES (@ItemNo, @Description, @SpecialOrder, @ItemID, @Qty, @price, @warranty, @shipping, @tax, @tax2, @Supply, @MatrixVariations)", Localcon)
            insertcmd.Parameters.AddWithValue("@ItemNo", CInt(n))
            ' Each value is passed as it was loaded, so a DBNull in SavedTickets is written as
            ' NULL.
            insertcmd.Parameters.AddWithValue("@Description", row("Description"))
            insertcmd.Parameters.AddWithValue("@SpecialOrder", row("SpecialOrder"))
            insertcmd.Parameters.AddWithValue("@ItemID", row("ItemID"))
            insertcmd.Parameters.AddWithValue("@Qty", row("Qty"))
            insertcmd.Parameters.AddWithValue("@price", row("price"))
            insertcmd.Parameters.AddWithValue("@warranty", row("warranty"))
            insertcmd.Parameters.AddWithValue("@shipping", row("shipping"))
            insertcmd.Parameters.AddWithValue("@tax", row("tax"))
            insertcmd.Parameters.AddWithValue("@tax2", row("tax2"))
            insertcmd.Parameters.AddWithValue("@Supply", row("Supply"))
            insertcmd.Parameters.AddWithValue("@MatrixVariations", row("MatrixVariations"))
            insertcmd.ExecuteNonQuery()
        Next
        Localcon.Close()

        ' The delete runs only after every insert has succeeded, so the lines are never missing
        ' from both tables at once.
        OpenSavedTickets()
        conn = New SQLiteConnection(SQLConnectionString)
        Dim deletecmd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE Designation = @Designation", conn)
        deletecmd.Parameters.AddWithValue("@Designation", Designation)
        conn.Open()
        deletecmd.ExecuteNonQuery()
        conn.Close()

        ' Form1 numbers the next line it rings up k + 1.
        Form1.k = n
        Form1.RefreshPrices()
        Me.Close()
        Form1.Show()
        Form1.Activate()
        Form1.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Closing here changes neither table, and the saved ticket stays in the list for later.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub
End Class
