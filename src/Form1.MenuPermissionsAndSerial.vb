' Menu handlers on Form1 open other forms after a permission check; this file also holds the
' serial routines and the item-ID autocomplete for Text1. Most handlers run the same two SQLite
' queries. The first looks in Employee for the logged-in EmpPass with one passN flag set. The
' second reads managerpass from the setup row. Either match sets the shared result flag and opens
' the target form; otherwise an "Access Denied!" box appears. Every query reuses BindingSource1
' and the SQLConnectionString, SqlCommandString and TableString values in force after the Open*
' call before it, so that call must come first.
Imports System.Data.SqlServerCe
Imports System.Data.SQLite
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shows the quick button for each slot whose label has text other than its placeholder caption
	''' "ButtonN". Slot 9 is not checked here.
	''' </summary>
	Private Sub ShowFullMainButtons()

		' Starts False and becomes True once any quick button is shown. Button13 and Button14 are
		' revealed only in that case and are never hidden here.
		Dim b1 As Boolean
		
		If (LblCom5.Text <> "Button1") Then
			
			ShowQuickButton5()
			b1 = True
			
		End If
		
		If (LblCom6.Text <> "Button2") Then
			
			ShowQuickButton6()
			b1 = True
		End If
		
		If (LblCom7.Text <> "Button3") Then
			
			ShowQuickButton7()
			b1 = True
		End If
		
		If (LblCom8.Text <> "Button4") Then
			
			ShowQuickButton8()
			b1 = True
		End If
		
		If (LblCom10.Text <> "Button5") Then
			
			ShowQuickButton10()
			b1 = True
		End If
		
		If (LblCom11.Text <> "Button6") Then
			
			ShowQuickButton11()
			b1 = True
		End If
		
		If (LblCom12.Text <> "Button7") Then
			
			ShowQuickButton12()
			b1 = True
		End If
		
		If b1 = True Then
			
			Button14.Visible = True
			Button13.Visible = True
			
		End If
		
	End Sub
	
	''' <summary>
	''' Returns True only when the pass column of the first row from the setup query is exactly
	''' "Accepted". The read value is also left in the shared pass field.
	''' </summary>
	Friend Function CheckSerial() As Boolean
		
		' OpenSetup must run before the connection and command are built, because both read the
		' shared strings current at that moment.
		Call OpenSetup()
		
		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
		
		Dim cmd As SQLiteCommand = New SQLiteCommand(SqlCommandString, cn)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		' Current is taken before the count check. When there are rows, MoveFirst makes the first
		' row current so the result does not depend on an earlier position.
		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			BindingSource1.MoveFirst()
			rowv = BindingSource1.Current

		End If

		' Reads from rowv, so the setup query must return at least one row; with an empty table
		' rowv is Nothing and this line throws.
		pass = rowv.Row.Item("pass")

		reader.Close()
		cn.Close()
		
		If pass = "Accepted" Then
			
			CheckSerial = True
			
		Else
			
			CheckSerial = False
			
		End If
		
	End Function
	''' <summary>
	''' Splits the shared sn on "*" and derives one digit string per piece from the third piece
	''' onward. The digits are stored in the shared sn1 and the scrambled results in the shared
	''' pass1, both indexed from 0.
	''' </summary>
	Private Sub ScrambleSerial()
		
		Dim s1 As Short
		Dim s2 As Short
		Dim s3 As Short
		Dim s4 As Short
		Dim s5 As Short
		
		' Trim removes only outer spaces, so spaces inside a piece stay and are later dropped by
		' the digit filter.
		Dim n As String = Trim(sn)
		
		
		
		Dim words() As String = n.Split(New [Char]() {"*"c})
		
		
		' Counts the pieces, so s1 equals words.Length. For example, "AB12*X*34*56" gives s1 = 4.
		For s2 = 0 To UBound(words)
			
			s1 = s1 + 1
			
		Next s2
		
		
		' An upper bound of s1 - 3 gives s1 - 2 slots, one per piece after the first two. With s1
		' = 4 that is two slots, and with s1 = 2 the arrays are empty and the loop below does not
		' run.
		Dim sp(s1 - 3) As String
		ReDim sn1(s1 - 3)
		Dim spp(s1 - 3) As String
		Dim sp2(s1 - 3) As String
		Dim sp3(s1 - 3) As String
		Dim spp1(s1 - 3) As String
		ReDim pass1(s1 - 3)
		' s3 runs from 1 to s1 - 2, so words(s3 + 1) covers words(2) through the last piece.
		' words(1) is never used.
		For s3 = 1 To s1 - 2
			
			' Each piece is prefixed with the first four characters of the first piece. For
			' "AB12*X*34*56" the inputs are "AB12*34" and "AB12*56".
			sp(s3 - 1) = Microsoft.VisualBasic.Left(words(0), 4) & "*" & words(s3 + 1)
			
			For s2 = 1 To Len(sp(s3 - 1))
				
				' Only single characters that IsNumeric accepts are kept, so letters and "*" are
				' dropped. "AB12*34" becomes "1234" in sn1.
				If IsNumeric(Mid(sp(s3 - 1), s2, 1)) Then
					
					sn1(s3 - 1) = sn1(s3 - 1) & Mid(sp(s3 - 1), s2, 1)
					
				End If
				
			Next s2
			
			' Reverses the digit string, turning "1234" into "4321".
			For s5 = Len(sn1(s3 - 1)) To 1 Step -1
				
				spp(s3 - 1) = spp(s3 - 1) & Mid(sn1(s3 - 1), s5, 1)
				
			Next s5
			
			' CDbl throws if neither the prefix nor the piece had a digit, because spp is then
			' empty. The result is formatted with CStr in the current culture, including its
			' decimal separator.
			sp2(s3 - 1) = CStr(((CDbl(spp(s3 - 1)) + 2564) / 33.865 * 2.56))
			
			' Truncation counts the decimal separator as one of the 12 characters, so a result may
			' keep up to 11 digits.
			If Len(sp2(s3 - 1)) > 12 Then
				
				sp2(s3 - 1) = Microsoft.VisualBasic.Left(sp2(s3 - 1), 12)
				
			End If
			
			' Reverses the formatted number a second time, so the last digits of the value come
			' first.
			For s5 = Len(sp2(s3 - 1)) To 1 Step -1
				
				sp3(s3 - 1) = sp3(s3 - 1) & Mid(sp2(s3 - 1), s5, 1)
				
			Next s5
			
			' The digit filter removes the decimal separator, whatever character the culture uses
			' for it.
			For s2 = 1 To Len(sp3(s3 - 1))
				
				If IsNumeric(Mid(sp3(s3 - 1), s2, 1)) Then
					
					spp1(s3 - 1) = spp1(s3 - 1) & Mid(sp3(s3 - 1), s2, 1)
					
				End If
				
			Next s2
			
			pass1(s3 - 1) = spp1(s3 - 1)
			
		Next s3
		
	End Sub
	''' <summary>
	''' Opens Form9 if the current LogIn matches an Employee row with pass12 set, or if it equals
	''' managerpass in the setup row.
	''' </summary>
	Sub Gi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Gi.Click

		Call OpenEmployee()

		' result is a shared field, so it is cleared first; otherwise a grant from an earlier
		' check would carry over.
		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		' Both values are bound as parameters, so LogIn is never spliced into the SQL text.
		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		' Any matching employee row grants access; the row's contents are not read.
		If BindingSource1.Count > 0 Then
			result = True

		End If

		reader.Close()
		cn.Close()

		' Reassigning BindingSource1.DataSource to the setup table here means the form's
		' BindingSource holds that table after the handler finishes.
		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		' Finally closes the reader and connection even if the managerpass check throws, for
		' example when the setup query returns no row. The exception still propagates, and no form
		' opens.
		Try
			rowv = BindingSource1.Current
			' managerpass grants access even when the employee check failed. It never clears a
			' grant made above.
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form9.Show()
			Form9.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If

	End Sub
	''' <summary>
	''' Opens Form30 with no permission check.
	''' </summary>
	Sub ins_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ins.Click
		Form30.Show()
		With Form30
			.Activate()
		End With
	End Sub
	''' <summary>
	''' Same two-step check as Gi_Click, using the pass10 flag, and opens Form46 on success.
	''' </summary>
	Sub ix_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ix.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass10 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form46.Show()
			Form46.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If

	End Sub
	''' <summary>
	''' Shows Form15 as a search prompt. The text is stored in the shared q1 and shown in Label1,
	''' and Button17 through Button19 are hidden.
	''' </summary>
	Sub lpi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lpi.Click
		With Form15
			Call .Show()
			.Activate()

			q1 = "Input the search word here:"

			.Button17.Visible = False

			.Button18.Visible = False

			.Button19.Visible = False

			.Label1.Text = q1


		End With
	End Sub
	''' <summary>
	''' Opens Form45 with no permission check.
	''' </summary>
	Sub lsr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsr.Click
		Form45.Show()
		With Form45
			.Activate()
		End With
	End Sub
	''' <summary>
	''' Same two-step check, using the pass11 flag, and opens Form13 on success.
	''' </summary>
	Sub mr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mr.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass11 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form13.Show()
			Form13.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Shows Form15 with Frame1, Button17 and Button18 hidden. Like the other Form15 handlers here,
	''' it only hides controls and never makes any visible again.
	''' </summary>
	Sub pi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pi.Click
		With Form15
			Call .Show()
			.Activate()
			.Frame1.Visible = False
			.Button17.Visible = False
			.Button18.Visible = False
		End With
	End Sub
	''' <summary>
	''' Uses the same pass11 flag as mr_Click, but opens Form28.
	''' </summary>
	Sub pr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pr.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass11 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form28.Show()
			Form28.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Same check using the pass12 flag, and opens Form37 on success.
	''' </summary>
	Sub qmb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles qmb.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form37.Show()
			Form37.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Uses the pass6 flag and opens Form15 with Button19 and Frame1 hidden. Button17 and Button18
	''' are left as they were.
	''' </summary>
	Sub ref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ref.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass6 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form15.Show()
			Form15.Activate()
			' The controls are hidden after Show, so they are hidden on the instance just
			' displayed.
			Form15.Button19.Visible = False
			Form15.Frame1.Visible = False

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Same check using the pass12 flag, and opens Form8 on success.
	''' </summary>
	Sub ri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ri.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form8.Show()
			Form8.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Same check using the pass12 flag, and opens Form56 on success.
	''' </summary>
	Sub rss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rss.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form56.Show()
			Form56.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Same check using the pass7 flag, and opens Form10 on success.
	''' </summary>
	Sub scrt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles scrt.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass7 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form10.Show()
			Form10.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Opens Form19 with no permission check. Show must come before Focus, because a control that
	''' is not visible cannot take focus. The form is then activated again so it stays in front.
	''' </summary>
	Sub tc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tc.Click
		With Form19
			.Show()
			.Activate()
			.Text1.Focus()
			.Activate()
		End With
	End Sub
	''' <summary>
	''' Same check using the pass8 flag, and opens Form18 on success.
	''' </summary>
	Sub tct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tct.Click

		Call OpenEmployee()

		result = False

		Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

		Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass8 = @pass", cn)
		cmd.Parameters.AddWithValue("@LogIn", LogIn)
		cmd.Parameters.AddWithValue("@pass", True)
		Dim reader As SQLiteDataReader
		Dim table As DataTable
		Dim rowv As DataRowView

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table

		rowv = BindingSource1.Current
		If BindingSource1.Count > 0 Then
			
			result = True

		End If

		reader.Close()
		cn.Close()

		Call OpenSetupNT()

		cn = New SQLiteConnection(SQLConnectionString)

		cmd = New SQLiteCommand(SqlCommandString, cn)

		cn.Open()
		reader = cmd.ExecuteReader()
		table = New DataTable(TableString)
		table.Load(reader)

		BindingSource1.DataSource = table


		Try
			rowv = BindingSource1.Current
			If rowv.Row.Item("managerpass") = LogIn Then result = True
		Finally
			reader.Close()
			cn.Close()
		End Try

		If result = True Then

			Call Form18.Show()
			Form18.Activate()

		Else
			MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")

		End If
	End Sub
	''' <summary>
	''' Completes Text1 to the first ItemID, in ItemID order, that starts with the typed text, and
	''' selects the added part so the next keystroke replaces it.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		If AutoComplete = True Then
			' Clearing the flag first matters because assigning Text1.Text below raises
			' TextChanged again. Without it the nested call would try to complete the completed
			' text.
			AutoComplete = False
			' Empty or whitespace-only input runs no query.
			If Trim(Text1.Text) <> "" Then
				
				Dim s1 As Short
				Dim s2 As Short
				Dim s3 As Short
				
				Call OpenInventory()
				
				Dim cn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
				
				' SQLite LIKE ignores case for ASCII letters, and "%" or "_" typed by the user are
				' matched literally. When the case differs, the typed prefix is kept and only the rest
				' of the ItemID is added.
				Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Inventory WHERE ItemID LIKE @Text1 ESCAPE '\' ORDER BY ItemID", cn)
				' The backslash is escaped first so that the backslashes added for "%" and "_" are
				' not doubled. A trailing "%" makes this a prefix match.
				cmd.Parameters.AddWithValue("@Text1", Text1.Text.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_") & "%")
				Dim reader As SQLiteDataReader
				Dim table As DataTable
				Dim rowv As DataRowView
				
				cn.Open()
				reader = cmd.ExecuteReader()
				table = New DataTable(TableString)
				table.Load(reader)
				
				BindingSource1.DataSource = table
				
				If BindingSource1.Count > 0 Then
					BindingSource1.MoveFirst()
					rowv = BindingSource1.Current
					
					' s1 is the number of characters to add. For input "AB" and ItemID "ABC123",
					' s2 = 6, s3 = 2 and s1 = 4, so "C123" is appended.
					s2 = Len(rowv.Row.Item("ItemID"))
					
					s3 = Len(Text1.Text)
					
					s1 = s2 - s3
					
					Text1.Text = Text1.Text & Microsoft.VisualBasic.Right(rowv.Row.Item("ItemID"), s1)

					' Selection starts at the end of the typed text and covers only the added
					' characters. With the example above it starts at 2 with length 4, and an
					' exact match gives length 0.
					Text1.SelectionStart = s3
					Text1.SelectionLength = s1

				End If

				reader.Close()
				cn.Close()
			End If
		End If
		' Completion is re-armed only when the AutoCompleteSetting option is on. If it is off,
		' AutoComplete stays False after the first edit.
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
End Class
