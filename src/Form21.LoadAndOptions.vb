' Runs a customer-entry form with two layouts: a person layout with first, middle and extra
' fields, and a business layout that hides them, widens the name box and stores "BUSINESS" as the
' first name. Picture boxes act as option buttons and a check box by showing one image and hiding
' its pair. Text1 completes first names from the SQLite Customer table. The shared AutoComplete
' flag ties the key and text handlers together: a delete key clears it, the next text change skips
' the lookup, and the flag is then restored from AutoCompleteSetting.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form21
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set to True by CheckIfExisting when a matching name is found; that method never sets it back
	''' to False.
	''' </summary>
	Private ExistingCustomer As Boolean
	''' <summary>
	''' While False, Text1_TextChanged may switch to the business layout when Text1 reads
	''' "BUSINESS".
	''' </summary>
	Private Text1Focus As Boolean
	Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
	Friend WithEvents Button7 As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	
	''' <summary>
	''' Moves the button down one pixel and back, with Pause(0.04) in between, to look pressed. Then
	''' puts the chosen image path into Text17; on Cancel, Text17 is left as it was.
	''' </summary>
	Private Sub Button7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button7.Click
		Button7.Top = Button7.Top + 1
		Pause(0.04)
		Button7.Top = Button7.Top - 1
		
		With OpenFileDialog1
			.Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|" & "GIF files (*.gif)|*.gif|ICO files (*.ico)|*.ico|TIF files (*.tif)|*.tif|" & "PIF files (*.pif)|*.pif|PNG files (*.png)|*.png"
			If .ShowDialog() = Windows.Forms.DialogResult.OK Then
				Text17.Text = .FileName
			End If
		End With
		
	End Sub
	''' <summary>
	''' Runs only when both first and last name are filled in. A blank Text12 is matched as the
	''' stored middle initial "none"; otherwise only its first character is used. The comparison
	''' upper-cases both sides, so "smith" matches "SMITH". OpenCustomer runs before
	''' SQLConnectionString and TableString are read.
	''' </summary>
	Private Sub CheckIfExisting()
		If Trim(Text1.Text) <> "" And Trim(Text2.Text) <> "" Then
			Dim mi As String
			If Trim(Text12.Text) <> "" Then
				mi = Trim(VB.Left(Text12.Text, 1))
			Else
				mi = "none"
			End If
			OpenCustomer()
			Dim dbSQLConnection As New SQLite.SQLiteConnection(SQLConnectionString)
			Dim sqlQueryCount As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & _
														  " WHERE upper(Lname) = @Lname And upper(mi)= @mi And upper(FName)= @FName", dbSQLConnection)
			sqlQueryCount.Parameters.AddWithValue("@Lname", UCase(Trim(Text2.Text)))
			sqlQueryCount.Parameters.AddWithValue("@mi", UCase(Trim(mi)))
			sqlQueryCount.Parameters.AddWithValue("@FName", UCase(Trim(Text1.Text)))
			dbSQLConnection.Open()
			Dim query As Integer = sqlQueryCount.ExecuteScalar
			If query > 0 Then
				ExistingCustomer = True
			End If
			dbSQLConnection.Close()
		End If
	End Sub
	
	''' <summary>
	''' Fills ComboBox1 with 58 suffixes that each begin with "@", so a choice can follow the local
	''' part of an address.
	''' </summary>
	Private Sub Form21_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CenterForm(Me)

		ComboBox1.Items.Add("@itelemigcelular.com.br")
		ComboBox1.Items.Add("@message.alltel.com")
		ComboBox1.Items.Add("@message.pioneerenidcellular.com")
		ComboBox1.Items.Add("@messaging.cellone-sf.com")
		ComboBox1.Items.Add("@messaging.centurytel.net")
		ComboBox1.Items.Add("@messaging.sprintpcs.com")
		ComboBox1.Items.Add("@mobile.att.net")
		ComboBox1.Items.Add("@mobile.cell1se.com")
		ComboBox1.Items.Add("@mobile.celloneusa.com")
		ComboBox1.Items.Add("@mobile.dobson.net")
		ComboBox1.Items.Add("@mobile.mycingular.com")
		ComboBox1.Items.Add("@mobile.mycingular.net")
		ComboBox1.Items.Add("@mobile.surewest.com")
		ComboBox1.Items.Add("@msg.acsalaska.com")
		ComboBox1.Items.Add("@msg.clearnet.com")
		ComboBox1.Items.Add("@msg.mactel.com")
		ComboBox1.Items.Add("@msg.myvzw.com")
		ComboBox1.Items.Add("@msg.telus.com")
		ComboBox1.Items.Add("@mycellular.com")
		ComboBox1.Items.Add("@mycingular.com")
		ComboBox1.Items.Add("@mycingular.net")
		ComboBox1.Items.Add("@mycingular.textmsg.com")
		ComboBox1.Items.Add("@o2.net.br")
		ComboBox1.Items.Add("@ondefor.com")
		ComboBox1.Items.Add("@pcs.rogers.com")
		ComboBox1.Items.Add("@personal-net.com.ar")
		ComboBox1.Items.Add("@personal.net.py")
		ComboBox1.Items.Add("@portafree.com")
		ComboBox1.Items.Add("@qwest.com")
		ComboBox1.Items.Add("@qwestmp.com")
		ComboBox1.Items.Add("@sbcemail.com")
		ComboBox1.Items.Add("@sms.bluecell.com")
		ComboBox1.Items.Add("@sms.cwjamaica.com")
		ComboBox1.Items.Add("@sms.edgewireless.com")
		ComboBox1.Items.Add("@sms.hickorytech.com")
		ComboBox1.Items.Add("@sms.net.nz")
		ComboBox1.Items.Add("@sms.pscel.com")
		ComboBox1.Items.Add("@smsc.vzpacifica.net")
		ComboBox1.Items.Add("@speedmemo.com")
		ComboBox1.Items.Add("@suncom1.com")
		ComboBox1.Items.Add("@sungram.com")
		ComboBox1.Items.Add("@telesurf.com.py")
		ComboBox1.Items.Add("@teletexto.rcp.net.pe")
		ComboBox1.Items.Add("@text.houstoncellular.net")
		ComboBox1.Items.Add("@text.telus.com")
		ComboBox1.Items.Add("@timnet.com")
		ComboBox1.Items.Add("@timnet.com.br")
		ComboBox1.Items.Add("@tms.suncom.com")
		ComboBox1.Items.Add("@tmomail.net")
		ComboBox1.Items.Add("@tsttmobile.co.tt")
		ComboBox1.Items.Add("@txt.att.net")
		ComboBox1.Items.Add("@txt.bellmobility.ca")
		ComboBox1.Items.Add("@typetalk.ruralcellular.com")
		ComboBox1.Items.Add("@unistar.unifon.com.ar")
		ComboBox1.Items.Add("@uscc.textmsg.com")
		ComboBox1.Items.Add("@voicestream.net")
		ComboBox1.Items.Add("@vtext.com")
		ComboBox1.Items.Add("@wireless.bellsouth.com")
	End Sub
	
	''' <summary>
	''' ImgChk1 and ImgUnChk1 form a check box: clicking either one hides it and shows the other.
	''' </summary>
	Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
		ImgChk1.Visible = False
		ImgUnChk1.Visible = True
		
	End Sub
	
	Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
		ImgUnChk1.Visible = False
		ImgChk1.Visible = True
		
	End Sub
	
	''' <summary>
	''' Re-applies the person layout without swapping the option images, since this image is already
	''' the selected one. It also clears Text1, which removes a "BUSINESS" value left by the
	''' business layout. At 96 DPI a twip is 1/15 pixel, so 4560 twips places Label2 at 304 pixels.
	''' </summary>
	Private Sub ImgOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgOpt1.Click
		Text1.Visible = True
		Label1.Visible = True
		Text1.Text = ""
		Text12.Visible = True
		Label14.Visible = True
		Text16.Visible = True
		Label18.Visible = True
		Label2.Left = VB6.TwipsToPixelsX(4560)
		Text2.Left = VB6.TwipsToPixelsX(6000)
		Text2.Width = VB6.TwipsToPixelsX(2295)
		Label2.Text = "Last Name:"
	End Sub
	
	''' <summary>
	''' Selects the person option by showing ImgOpt1 and ImgUnOpt2 and hiding their pairs, then
	''' applies the same layout as ImgOpt1_Click.
	''' </summary>
	Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
		ImgOpt1.Visible = True
		ImgUnOpt1.Visible = False
		ImgOpt2.Visible = False
		ImgUnOpt2.Visible = True
		Text1.Visible = True
		Label1.Visible = True
		Text1.Text = ""
		Text12.Visible = True
		Label14.Visible = True
		Text16.Visible = True
		Label18.Visible = True
		Label2.Left = VB6.TwipsToPixelsX(4560)
		Text2.Left = VB6.TwipsToPixelsX(6000)
		Text2.Width = VB6.TwipsToPixelsX(2295)
		Label2.Text = "Last Name:"
	End Sub
	
	''' <summary>
	''' Re-applies the business layout. Label2 moves to the left edge, and Text2 starts at 1440
	''' twips (96 px at 96 DPI) and widens to 4000 twips for the business name.
	''' </summary>
	Private Sub ImgOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgOpt2.Click
		Text1.Visible = False
		Label1.Visible = False
		Text12.Visible = False
		Label14.Visible = False
		Text16.Visible = False
		Label18.Visible = False
		Label2.Left = 0
		Text2.Left = VB6.TwipsToPixelsX(1440)
		Text2.Width = VB6.TwipsToPixelsX(4000)
		' A value such as "business" is rewritten to upper case. A trimmed match such as "BUSINESS
		' " is left unchanged.
		If Trim(Text1.Text) <> "BUSINESS" Then
			Text1.Text = "BUSINESS"
		End If
		Label2.Text = "Business"
	End Sub
	
	''' <summary>
	''' Selects the business option by swapping all four option images, then applies the business
	''' layout.
	''' </summary>
	Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click
		ImgOpt2.Visible = True
		ImgUnOpt2.Visible = False
		ImgOpt1.Visible = False
		ImgUnOpt1.Visible = True
		Text1.Visible = False
		Label1.Visible = False
		Text12.Visible = False
		Label14.Visible = False
		Text16.Visible = False
		Label18.Visible = False
		Label2.Left = 0
		Text2.Left = VB6.TwipsToPixelsX(1440)
		Text2.Width = VB6.TwipsToPixelsX(4000)
		If Trim(Text1.Text) <> "BUSINESS" Then
			Text1.Text = "BUSINESS"
		End If
		Label2.Text = "Business"
	End Sub
	
	''' <summary>
	''' Autocomplete path: if Text1 is not blank, takes the first first name (by FName order) that
	''' starts with the typed text and appends the rest of it. "BUSINESS" and "none" are excluded
	''' from matches.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		If AutoComplete = True Then
			Dim Target, Change As Short
			' Cleared before the lookup so that the nested TextChanged raised when Text1.Text is
			' set below skips the lookup instead of recursing.
			AutoComplete = False
			If Trim(Text1.Text) <> "" Then
				
				' Rebuilds the connection string from dbpath each time rather than using the one
				' OpenCustomer leaves.
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				Using dbSQLConnection As New SQLite.SQLiteConnection(SQLConnectionString)
				Dim query As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE FName LIKE @Text1 and FName <> @BUSINESS and FName <> @none ORDER BY FName", dbSQLConnection)
				query.Parameters.AddWithValue("@Text1", Text1.Text & "%")
				query.Parameters.AddWithValue("@BUSINESS", "BUSINESS")
				query.Parameters.AddWithValue("@none", "none")
				dbSQLConnection.Open()
				Using readerToSearch As SQLite.SQLiteDataReader = query.ExecuteReader
				Dim dta As New DataTable(TableString)
				dta.Load(readerToSearch)
				BindingSource1.DataSource = dta
				Dim rowView As DataRowView = BindingSource1.Current
				If BindingSource1.Count > 0 Then
					BindingSource1.MoveFirst()
					rowView = BindingSource1.Current
					' Example: the user types "Jo" and the first match is "John". Target is 4,
					' Change is 2 and Ant is 2, so "hn" is appended. The typed part keeps the
					' user's casing.
					Target = Len(rowView.Row.Item("FName"))
					Change = Len(Text1.Text)
					Dim Ant As Short
					Ant = Target - Change
					Text1.Text = Text1.Text & VB.Right(rowView.Row.Item("FName"), Ant)
					' Selects the appended suffix, so the next keystroke replaces the suggestion
					' instead of adding after it.
					Text1.SelectionStart = Change
					Text1.SelectionLength = Ant
				End If
				readerToSearch.Close()
				End Using
				dbSQLConnection.Close()
				End Using
			End If
		ElseIf Not Text1Focus And Trim(UCase(Text1.Text)) = "BUSINESS" Then 
			ImgOpt2.Visible = True
			ImgUnOpt2.Visible = False
			ImgOpt1.Visible = False
			ImgUnOpt1.Visible = True
			ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
		End If
		
		' Runs after both branches, so a change that skipped autocomplete turns it back on for the
		' next keystroke, unless the setting is off.
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
		
	End Sub
	''' <summary>
	''' With text present, Delete, Backspace or Escape clears AutoComplete, so the TextChanged that
	''' follows does not re-append the suggestion the user just removed.
	''' </summary>
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text1.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			End If
		End If
		' KeyAscii is written back unchanged. A null character (0) is marked handled so it is
		' dropped.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
