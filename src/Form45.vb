Imports System.Data.SQLite

''' <summary>
''' Low stock report: the items whose low stock alert is on (Inventory.Lsa) and whose stock is at
''' or below their alert level (lsan), the same test ringing up warns with.
''' </summary>
Partial Class Form45

    ''' <summary>
    ''' Returns to the main menu form.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    Private Sub Form45_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        Call OpenInventory()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT ItemID, ItemDescription, Class, Stock, lsan AS AlertLevel, SupplierID, OnOrder FROM Inventory WHERE Lsa = @Lsa And Stock <= lsan ORDER BY ItemID", connection)
        command.Parameters.AddWithValue("@Lsa", True)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        Dim table As New DataTable(TableString)
        table.Load(reader)
        reader.Close()
        connection.Close()
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        DataGridView1.ClearSelection()
    End Sub

End Class
