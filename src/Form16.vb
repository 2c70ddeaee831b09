' Lists the employee table in a grid and lets the user go back to Form1 or on to Form17. On load,
' the whole employee table is read through SQLite into a DataTable, which reaches DataGridView1
' through BindingSource1, and the Pass1 to Pass14 columns are then hidden. Both buttons shift
' themselves down and back for a brief pressed look before this form closes.
Imports System.Data.SqlServerCe
Imports System.Data.SQLite
Partial Class Form16

	Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
		Button12.Top += 1
		Pause(0.04)
		Button12.Top -= 1
		Me.Close()
		Form1.Show()
		Form1.Activate()
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Dim myloc As Form17
		Button2.Top += 1
		Pause(0.04)
		Button2.Top -= 1
		' Form17 names the project's default instance, so the form shown is the one the rest of
		' the program shares.
		myloc = Form17
		Me.Close()
		myloc.Show()
		myloc.Activate()

	End Sub
	' show the contents of the employee table
    Private Sub Form16_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        ' These strings are not locals, so code that reads them after this form loads sees the
        ' employee query.
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "select * from employee "
        Dim myreader As SQLiteDataReader, table As DataTable, mycommand As SQLiteCommand
        ' create command object
        Dim connection As New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        ' open connection to access table
        myreader = mycommand.ExecuteReader                       ' reads employee table
        table = New DataTable(TableString)                                ' arranges table for data
        table.Load(myreader)
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        myreader.Close()
        connection.Close()
        ' Grid columns exist only after the binding above, so hiding must come after it; an absent
        ' PassN column would raise an exception.
        DataGridView1.Columns.Item("Pass1").Visible = False
		DataGridView1.Columns.Item("Pass2").Visible = False
		DataGridView1.Columns.Item("Pass3").Visible = False
		DataGridView1.Columns.Item("Pass4").Visible = False
		DataGridView1.Columns.Item("Pass5").Visible = False
		DataGridView1.Columns.Item("Pass6").Visible = False
		DataGridView1.Columns.Item("Pass7").Visible = False
		DataGridView1.Columns.Item("Pass8").Visible = False
		DataGridView1.Columns.Item("Pass9").Visible = False
		DataGridView1.Columns.Item("Pass10").Visible = False
		DataGridView1.Columns.Item("Pass11").Visible = False
		DataGridView1.Columns.Item("Pass12").Visible = False
		DataGridView1.Columns.Item("Pass13").Visible = False
		DataGridView1.Columns.Item("Pass14").Visible = False
		' Drops the grid's default selection so no row looks picked when the form opens.
		DataGridView1.ClearSelection()
    End Sub

End Class
