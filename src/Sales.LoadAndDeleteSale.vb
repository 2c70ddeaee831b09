' Loads the sales form's pick lists from the database and deletes a named automated sale along
' with its linked records. On load, three readers fill Combo2 with sale names, Combo1 with classes
' and Combo3 with item ids, skipping reserved bookkeeping values. Each query comes after an
' Open... call and then uses the shared SQLConnectionString, TableString and SqlCommandString
' values. Deletion starts from Button17, which asks for confirmation, checks the name box, calls
' DeleteSale and then runs Button20's handler. DeleteSale finds the stored spelling of the name,
' resets inventory items tied to it, then removes the sale's rows from the sales, date, day and
' time tables.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports Excel = Microsoft.Office.Interop.Excel 'add in Microsoft Excel 14.0 Object Library on COM tab under project references
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility

#End Region ' Imports

Partial Friend Class Sales
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These controls are declared WithEvents so that Handles clauses can bind to them; Text6 and
	''' Text1 receive today's date when the form loads.
	''' </summary>
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents List3 As System.Windows.Forms.ListBox
	Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk4 As System.Windows.Forms.PictureBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk4 As System.Windows.Forms.PictureBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Command9 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents Button2 As System.Windows.Forms.Button
	Public WithEvents Button1 As System.Windows.Forms.Button

	''' <summary>
	''' Each section pairs an Open... call with a fresh connection and reader, and closes both
	''' before the next section starts. The combos are not cleared first, so they get one entry per
	''' row, with repeated values listed again.
	''' </summary>
	Private Sub Sales_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim SQLcon As SQLiteConnection
		Dim SQLCmd As SQLiteCommand
		Dim SQLReader As SQLiteDataReader

		'OPEN SALES FORM
		Text6.Text = Today
		Text1.Text = Today
		MonthView1.Visible = False
		MonthView2.Visible = False

		OpenAutomatedSales()
		SQLcon = New SQLiteConnection(SQLConnectionString)
		SQLCmd = New SQLiteCommand("SELECT * FROM " & TableString, SQLcon)
		SQLcon.Open()
		SQLReader = SQLCmd.ExecuteReader()

		With Combo2
			.BeginUpdate()

			Do While SQLReader.Read()
				.Items.Add(SQLReader("SaleName"))
			Loop

			.EndUpdate()
		End With
		SQLReader.Close()
		SQLcon.Close()

		''''CATEGGORIES COMBO
		OpenMarkup()
		SQLcon = New SQLiteConnection(SQLConnectionString)
		SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)
		SQLcon.Open()
		SQLReader = SQLCmd.ExecuteReader()
		Dim LayawayDisplay As String
		LayawayDisplay = "LAYAWAY"
		Dim DeletedDisplay As String
		DeletedDisplay = "DELETED"
		Dim TipDisplay As String
		TipDisplay = "TIP"

		With Combo1
			.BeginUpdate()

			Do While SQLReader.Read()
				' Rows whose Class equals LAYAWAY, DELETED or TIP are left out, which keeps these
				' reserved classes out of the choices.
				If SQLReader("Class").ToString <> LayawayDisplay And SQLReader("Class").ToString <> DeletedDisplay And SQLReader("Class").ToString <> TipDisplay Then
					.Items.Add(SQLReader("Class"))
				End If
			Loop

			.EndUpdate()
		End With
		SQLReader.Close()
		SQLcon.Close()

		''''ITEMID COMBO
		OpenInventory()
		SQLcon = New SQLiteConnection(SQLConnectionString)
		SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)
		SQLcon.Open()
		SQLReader = SQLCmd.ExecuteReader()
		Dim LayawayDepositItem As String
		LayawayDepositItem = "*LAYAWAY Deposit*"
		Dim LayawayItem As String
		LayawayItem = "LAYAWAY"
		Dim LayawayDepositApplyCreditItem As String
		LayawayDepositApplyCreditItem = "+ APPLY DEPOSIT CREDIT"
		Dim DepositeItem As String
		DepositeItem = "DEPOSIT"
		Dim LayawayItemPickedUp As String
		LayawayItemPickedUp = "LAYAWAY PICKED UP"
		Dim DeletedItemItem As String
		DeletedItemItem = "DELETED ITEM"

		With Combo3
			.BeginUpdate()

			Do While SQLReader.Read()
				' Skips the six reserved item ids used for layaway, deposit and deleted-item
				' entries, so only ordinary inventory ids can be chosen.
				If SQLReader("itemid").ToString <> LayawayDepositItem And SQLReader("itemid").ToString <> LayawayItem And SQLReader("itemid").ToString <> LayawayDepositApplyCreditItem And SQLReader("itemid").ToString <> DepositeItem And SQLReader("itemid").ToString <> LayawayItemPickedUp And SQLReader("itemid").ToString <> DeletedItemItem Then
					.Items.Add(SQLReader("itemid"))
				End If
			Loop

			.EndUpdate()
		End With
		SQLReader.Close()
		SQLcon.Close()

	End Sub

	Private Sub Button17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button17.Click
		' Moves the button down one pixel for 0.04 seconds and then back, which gives a pressed
		' look before the prompt appears.
		Button17.Top = Button17.Top + 1
		Dim response As String
		Dim i As Short
		Dim Y As Short

		Pause(0.04)
		Button17.Top = Button17.Top - 1
		response = "Are you sure you want to delete this sale ?"
		' msgboxYN reports the choice as a string, and only the exact text vbYes goes on to the
		' deletion.
		If msgboxYN(response, "Yes", "No", False) = "vbYes" Then
			' Both the placeholder prompt and blank text count as no name entered.
			If Trim(Combo2.Text) <> "Name a New or Select an Existing Sale" And Trim(Combo2.Text) <> "" Then
				DeleteSale()
				Button20_Click(Button20, New System.EventArgs())
			Else
				MsgBox("Please input the name of the Sale here!", MsgBoxStyle.Critical, "Error")
				Combo2.Focus()
			End If

			' Runs after either branch and removes at most one entry whose text equals Combo2.Text
			' exactly. With three items and a match at index 1, RemoveAt(1) leaves two items and i
			' is set to 2. Next then moves i to 3, which is past the bound of 1 and ends the loop.
			For i = 0 To Combo2.Items.Count - 1
				If VB6.GetItemString(Combo2, i) = Combo2.Text Then
					Combo2.Items.RemoveAt(i)
					i = Combo2.Items.Count
				End If
			Next i
		End If
	End Sub

	''' <summary>
	''' Sets the shared found flag, which stays False when no sale matches. The search closes its
	''' reader and connection before the deletes open new ones.
	''' </summary>
	Private Sub DeleteSale()
		found = False
		Dim StoredSaleName As String = ""
		OpenAutomatedSales()
		Dim SQLcon As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
		Dim SQLCmd As SQLiteCommand = New SQLiteCommand(SqlCommandString, SQLcon)

		SQLcon.Open()
		Dim SQLReader As SQLiteDataReader = SQLCmd.ExecuteReader()

		While SQLReader.Read()
			' Matching ignores case and surrounding spaces and stops at the first hit. The stored
			' spelling is kept because the later WHERE clauses compare exactly: typing " summer "
			' finds "Summer", and "Summer" is the name the deletes use.
			If UCase(Trim(Combo2.Text)) = UCase(Trim(SQLReader("SaleName").ToString)) Then
				found = True
				StoredSaleName = SQLReader("SaleName").ToString
				Exit While
			End If
		End While

		SQLReader.Close()
		SQLcon.Close()

		If found = False Then
			Dim response As String
			response = "The user chose not to delete the data or the data was not found in the database;" & vbLf & "therefore it was not deleted !"
			MsgBox(response, MsgBoxStyle.Critical, "Error")
		Else
			' Inventory items that point at this sale are reset to 'none' before the sale itself
			' is removed, so no item keeps the deleted name.
			OpenInventory()
			SQLcon = New SQLiteConnection(SQLConnectionString)
			SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)
			SQLcon.Open()
			Dim sqlDelete6 As New SQLiteCommand("UPDATE " & TableString & " SET " & "AutomatedSale = 'none' WHERE AutomatedSale = @SaleName", SQLcon)

			sqlDelete6.Parameters.AddWithValue("@SaleName", StoredSaleName)

			sqlDelete6.ExecuteNonQuery()
			SQLcon.Close()

			OpenAutomatedSales()
			SQLcon = New SQLiteConnection(SQLConnectionString)
			SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)
			SQLcon.Open()

			' This delete and the date, day and time deletes that follow each run on their own
			' connection after their own Open... call, with no enclosing transaction. A failure
			' partway through leaves the earlier updates and deletes in place.
			Dim sqlDelete1 As New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName", SQLcon)

			sqlDelete1.Parameters.AddWithValue("@SaleName", StoredSaleName)

			sqlDelete1.ExecuteNonQuery()
			SQLcon.Close()

			''''''DELETE DATE
			OpenAutomatedSalesDate()
			SQLcon = New SQLiteConnection(SQLConnectionString)
			SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)
			SQLcon.Open()

			Dim sqlDelete2 As New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName", SQLcon)

			sqlDelete2.Parameters.AddWithValue("@SaleName", StoredSaleName)

			sqlDelete2.ExecuteNonQuery()
			SQLcon.Close()

			''''''DELETE DAY
			OpenAutomatedSalesDay()
			SQLcon = New SQLiteConnection(SQLConnectionString)
			SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)
			SQLcon.Open()

			Dim sqlDelete3 As New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName", SQLcon)

			sqlDelete3.Parameters.AddWithValue("@SaleName", StoredSaleName)

			sqlDelete3.ExecuteNonQuery()
			SQLcon.Close()

			''''''DELETE TIME
			OpenAutomatedSalesTime()
			SQLcon = New SQLiteConnection(SQLConnectionString)
			SQLCmd = New SQLiteCommand(SqlCommandString, SQLcon)

			SQLcon.Open()

			Dim sqlDelete4 As New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName", SQLcon)

			sqlDelete4.Parameters.AddWithValue("@SaleName", StoredSaleName)

			sqlDelete4.ExecuteNonQuery()

			SQLcon.Close()

			' Removes the entry with the stored name, which is how the list shows it.
			Combo2.Items.Remove(StoredSaleName)
			MsgBox("Data Deleted Succesfully!", MsgBoxStyle.Information, "Information")
		End If

	End Sub

End Class
