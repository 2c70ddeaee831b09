Imports System.Data.SQLite

''' <summary>
''' Lists the packages a customer has bought: sale lines (Cross) of the customer in Text4 whose
''' item is marked as a member package in Inventory, with the invoice date, the package's
''' based-on and expiry values, and the services or products the Packages table puts in it.
''' </summary>
Partial Class Form53

    ''' <summary>
    ''' Closes this window; the customer screen stays open behind it.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
    End Sub

    Private Sub Form53_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
    End Sub

    ''' <summary>
    ''' Reloads the package list for the customer number in Text4.
    ''' </summary>
    Public Sub RecalculatePackages()
        OpenCross()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT Invoice.[Date] AS PurchaseDate, [Cross].InvoiceID, [Cross].ItemID AS Package, Inventory.ItemDescription AS Description, [Cross].Qty, Inventory.basedon AS BasedOn, Inventory.Expires, " & _
            "(SELECT group_concat(Packages.serviceproduct, ', ') FROM Packages WHERE upper(Packages.package) = upper([Cross].ItemID)) AS Includes " & _
            "FROM [Cross] INNER JOIN Inventory ON upper(Inventory.ItemID) = upper([Cross].ItemID) LEFT JOIN Invoice ON Invoice.InvoiceID = [Cross].InvoiceID " & _
            "WHERE [Cross].CustomerID = @CustomerID And Inventory.memberpackage = @memberpackage ORDER BY [Cross].InvoiceID", connection)
        command.Parameters.AddWithValue("@CustomerID", Trim(Text4.Text))
        command.Parameters.AddWithValue("@memberpackage", True)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        Dim table As New DataTable("Packages")
        table.Load(reader)
        reader.Close()
        connection.Close()
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        DataGridView1.ClearSelection()
    End Sub

End Class
