Imports System.Management
Imports System.Security.Cryptography
Imports System.Net.NetworkInformation
Imports System.Drawing
Imports Newtonsoft
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Imports Word = Microsoft.Office.Interop.Word
Partial Class Form15
	Inherits System.Windows.Forms.Form
#Region "knt"
    Private index As Integer
#End Region
	Private qty As Single
	Private itemid As String
	Private price As Single
	Private shipping As Single
	Private warranty As Single
	Private specialorder As String
	Private a As Short
	' Receipt printing state shared by Button19_Click and PrintDocument1_PrintPage: the line being
	' printed, the tax-rate groups (rate, rate 2, summed price per row of TaxArray) and loop counters.
	Private line As Integer
	Private l As Short
	Private m As Short
	Private foundtax As Boolean
	Private endoffile As Boolean
	Private TaxArray(,) As String
	Private itemdescription As String
	Private salesperson1 As String
	Private countx As Short
	Private no As Short
	' The rows found by the last search.
	Private tbl As DataTable
	Public WithEvents Text4 As System.Windows.Forms.TextBox

	Private Sub PrintDocument1_QueryPageSettings(sender As Object, e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings

	End Sub
	Private Sub DataGridView1_Click(sender As Object, e As System.EventArgs) Handles DataGridView1.Click
		If DataGridView1.RowCount > 0 Then
			' Stores the 1-based row number of the current row, and 0 when nothing is picked.
			index = DataGridView1.CurrentRow.Index + 1
		End If
	End Sub
	''' <summary>
	''' Splits every selected whole-quantity line into single-unit lines, then runs Button8's
	''' handler once at the end.
	''' </summary>
	Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
		Button1.Top += 1
		Pause(0.04)
		Button1.Top -= 1
		Dim row As DataGridViewRow, s As String
		Dim l As Short
		If DataGridView1.SelectedRows.Count <> 0 Then
			s = ""
			' Collects the LineIDs (first cell) of the selected rows as a comma-separated list;
			' index holds each one in turn below.
			For Each row In DataGridView1.SelectedRows
				If Trim(s) = "" Then
					s = DataGridView1.Item(0, row.Index).Value
				Else
					s = s & "," & DataGridView1.Item(0, row.Index).Value
				End If
			Next
			Dim words As String() = Trim(s).Split(New Char() {","c})
			' The highest line is split first: a split renumbers only the lines after it, and
			' lineCount keeps the invoice's line count as the splits add lines.
			Array.Sort(words, Function(a, b) CInt(b).CompareTo(CInt(a)))
			Dim lineCount As Integer = DataGridView1.RowCount
			For j As Integer = 0 To UBound(words)
				index = CInt(words(j))
				Call OpenCross()
				Dim connectionI As New SQLiteConnection(SQLConnectionString)
				Dim commandI = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE InvoiceID = @InvoiceID and LineID = @LineID", connectionI)
				commandI.Parameters.AddWithValue("@InvoiceID", Trim(Text1.Text))
				commandI.Parameters.AddWithValue("@LineID", index)
				Dim readerI As SQLiteDataReader = Nothing
				Try
				connectionI.Open() ' open connection to access table
				readerI = commandI.ExecuteReader ' reads invoices table
				Dim lnid As Short
				Dim linePrice As Single
				Dim lineQty As Single
				Dim Supply As Single
				Dim lineSpecialOrder As String
				Dim lineWarranty As Single
				Dim lineShipping As Single
				Dim lineItemId As String
				Dim tax As Single
				Dim tax2 As Single
				Dim serial As String
				' Only the first matching record is read.
				Do While readerI.Read()
					lnid = index
					linePrice = readerI("Price")
					lineQty = readerI("Qty")
					Supply = readerI("Supply")
					lineSpecialOrder = readerI("SpecialOrder")
					lineWarranty = readerI("Warranty")
					lineShipping = readerI("Shipping")
					lineItemId = readerI("ItemID")
					tax = readerI("Tax")
					tax2 = readerI("Tax2")
					serial = readerI("Serial")
					Exit Do
				Loop
				' Only whole quantities above one are split, so a line with 1 or 2.5 is left
				' unchanged.
				If lineQty > 1 And lineQty = Int(lineQty) Then
					' remove the rest of the quant beyond 1
					Dim command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE InvoiceID = @InvoiceID and LineID = @LineID", connectionI)
					command.Parameters.AddWithValue("@InvoiceID", Trim(Text1.Text))
					command.Parameters.AddWithValue("@LineID", lnid)
					command.ExecuteNonQuery()
					' now need to juggle invoiceID and rename the old invoiceID new lineID in the old order, all following the splice
					For l = lnid To lineCount
						command = New SQLiteCommand("UPDATE " & TableString & " SET LineID = @LineID WHERE InvoiceID = @InvoiceID and LineID = @LineID2", connectionI)
						command.Parameters.AddWithValue("@LineID", l)
						command.Parameters.AddWithValue("@InvoiceID", Trim(Text1.Text))
						command.Parameters.AddWithValue("@LineID2", l + 1)
						command.ExecuteNonQuery() ' this one renames the unwanted entries until it is last and then makes space for the next entry, if it is an unwanted one it will be renamed.
					Next
					' Appends lineQty new lines after the renumbered ones. For example, with 5
					' rows and quantity 3, the old line is removed, the others become 1 to 4, and
					' the new lines get 5, 6 and 7.
					For l = lineCount To (lineCount + lineQty - 1)
						command = New SQLiteCommand("INSERT INTO " & TableString & " (invoiceid,lineid,itemid,customerid,qty,supply,price,tax,tax2,warranty,shipping,specialorder) VALUES (@invoiceid,@lineid,@itemid,@customerid,@qty,@supply,@price,@tax,@tax2,@warranty,@shipping,@specialorder)", connectionI)
						command.Parameters.AddWithValue("@invoiceid", Trim(Text1.Text))
						command.Parameters.AddWithValue("@lineid", l)
						command.Parameters.AddWithValue("@itemid", lineItemId)
						command.Parameters.AddWithValue("@customerid", Text4.Text)
						command.Parameters.AddWithValue("@qty", "1")
						command.Parameters.AddWithValue("@supply", Supply)
						' Each unit gets the price divided by the quantity and rounded to
						' Decimals1 places. For example, 10.00 over 3 gives 3.33 each at two
						' places, so the units can total less than the original.
						command.Parameters.AddWithValue("@price", CSng(FormatNumber(linePrice / lineQty, Decimals1)))
						command.Parameters.AddWithValue("@tax", tax)
						command.Parameters.AddWithValue("@tax2", tax2)
						command.Parameters.AddWithValue("@warranty", CSng(FormatNumber(lineWarranty / lineQty, Decimals1)))
						command.Parameters.AddWithValue("@shipping", CSng(FormatNumber(lineShipping / lineQty, Decimals1)))
						command.Parameters.AddWithValue("@specialorder", lineSpecialOrder)
						command.ExecuteNonQuery()
					Next l
					lineCount = lineCount + lineQty - 1
				End If
				Finally
				If readerI IsNot Nothing Then readerI.Close()
				' Opened and closed once for each selected line.
				connectionI.Close() ' close connection
				End Try
			Next
			Button8_Click(Button8, New System.EventArgs())

		Else
			MsgBox("Please select a row (not just a single cell), from this invoice, first!" & vbCrLf & _
				   "To select an entire row, you must click on the" & vbCrLf & _
				   "very first cell of the row in question.", vbCritical, "Error")
		End If
		index = 0
	End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ' Mono keeps a bound grid's columns when its source changes shape, so the grid is bound anew.
    Private Sub BindingSource1_DataSourceChanged(sender As Object, e As System.EventArgs) Handles BindingSource1.DataSourceChanged
        If DataGridView1.DataSource Is BindingSource1 Then
            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = BindingSource1
        End If
    End Sub
End Class
