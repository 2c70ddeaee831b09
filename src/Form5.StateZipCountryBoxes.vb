' Fills and autocompletes Form5's customer-entry boxes from the SQLite Customer table. Leaving the
' first-name box looks up a customer by first and last name, copies one matching row into the form
' and switches the visible buttons. The last-name, state, zip and country boxes each append the
' rest of the first stored value that starts with what was typed, and select the appended part.
' Every handler turns the shared AutoComplete flag off while it writes to text boxes, so their
' TextChanged handlers don't query again, and turns it back on only if AutoCompleteSetting is
' True. The KeyPress handlers clear the flag on Delete, Backspace or Escape.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SQLite
Imports excel = Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form5
	Inherits System.Windows.Forms.Form

#Region "Declarations"

	''' <summary>
	''' Shows the picture whose path is in Text17. Text17_TextChanged swaps its image and disposes
	''' the one it replaces.
	''' </summary>
	Public WithEvents Image1 As System.Windows.Forms.PictureBox

#End Region

#Region "Events and Methods"

	''' <summary>
	''' Runs only when both name boxes hold text and Button18 is hidden. After a successful load
	''' Button18 is shown, so leaving this box again does not reload the record.
	''' </summary>
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		Dim tmp As Short
		Dim StartPos As Short = 1
		Dim Counter As Short
		Dim tmp2 As Short
        Dim Flag As Boolean
        ' Off for the whole method because filling Text2, Text13, Text14 and Text15 below raises
        ' their TextChanged handlers. With the flag on, those handlers would run prefix queries
        ' and overwrite the loaded values with completions.
        AutoComplete = False
        If Trim(Text1.Text) <> "" And Trim(Text2.Text) <> "" And Button18.Visible = False Then
            OpenCustomer()
            Using conn As New SQLite.SQLiteConnection(SQLConnectionString)
            ' Both sides are trimmed and upper-cased, so "  smith " in the box matches "Smith" in
            ' the table. Rows with customerid 0 are never returned.
            Dim comm As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0", conn)
            Dim comm2 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0", conn)
            comm.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
            comm.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))
            comm2.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
            comm2.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))
            conn.Open()
            Dim CntMatches As Integer
            ' The count is read before any row, so the duplicate warning appears before the form
            ' is filled. Even with several matches, only one row is loaded.
            CntMatches = comm2.ExecuteScalar
            Using rd As SQLiteDataReader = comm.ExecuteReader
            If CntMatches > 1 Then
                MsgBox("There are more than one records matching this name." + vbLf + "You can view more details in the 'Customer'>'Browse Customer Data'" + vbLf + "menu later and see if the two records need to merged or not. ", MsgBoxStyle.Information, "Information")
            End If
            ' BeginUpdate and EndUpdate around the loop keep the e-mail list from redrawing for
            ' every address added.
            Combo1.BeginUpdate()
            ' The loop stops at the first row that is copied into the form. If Text12 holds a
            ' middle initial, rows whose mi differs are skipped until one matches.
            Do While rd.Read
                If Trim(Text12.Text) <> "" And Trim(Text12.Text) <> "none" Then
                    ' Both sides are upper-cased, so a typed "a" matches a stored "A". If no row
                    ' matches, nothing is copied and Flag stays False, so the buttons are left
                    ' unchanged.
                    If UCase(Trim(Text12.Text)) = UCase(Trim(CType(rd.Item("mi"), String))) Then
                        Text4.Text = CType(rd.Item("customerid"), String)
                        Text1.Text = CType(rd.Item("FName"), String)
                        Text2.Text = CType(rd.Item("Lname"), String)
                        ' Only a true value changes the images; false leaves ImgChk1 and ImgUnChk1
                        ' as they were.
                        If CType(rd.Item("specialssent"), Boolean) = True Then
                            ImgChk1.Visible = True
                            ImgUnChk1.Visible = False
                        End If
                        ' The table stores the text "none" for an empty field. Such fields are
                        ' skipped, so the box keeps whatever it already holds.
                        If Trim(CType(rd.Item("Address"), String)) <> "none" Then Text9.Text = CType(rd.Item("Address"), String)
                        If Trim(CType(rd.Item("city"), String)) <> "none" Then Text8.Text = CType(rd.Item("city"), String)
                        If Trim(CType(rd.Item("State"), String)) <> "none" Then Text13.Text = CType(rd.Item("State"), String)
                        If Trim(CType(rd.Item("Zip"), String)) <> "none" Then Text14.Text = CType(rd.Item("Zip"), String)
                        If Trim(CType(rd.Item("Country"), String)) <> "none" Then Text15.Text = CType(rd.Item("Country"), String)
                        If Trim(CType(rd.Item("home"), String)) <> "none" Then Text3.Text = CType(rd.Item("home"), String)
                        If Trim(CType(rd.Item("Cell"), String)) <> "none" Then Text5.Text = CType(rd.Item("Cell"), String)
                        If Trim(CType(rd.Item("work"), String)) <> "none" Then Text7.Text = CType(rd.Item("work"), String)
                        If Trim(CType(rd.Item("Carrier"), String)) <> "none" Then ComboBox1.Text = CType(rd.Item("Carrier"), String)
                        Combo1.Items.Clear()
                        If Trim(CType(rd.Item("Email"), String)) <> "none" Then
                            tmp2 = Len(Trim(CType(rd.Item("Email"), String)))
                            For Counter = 1 To tmp2
                                If Mid(Trim(CType(rd.Item("Email"), String)), Counter, 1) = ";" Then
                                    Combo1.Items.Add(Mid(Trim(CType(rd.Item("Email"), String)), StartPos, Counter - StartPos))
                                    StartPos = Counter + 1
                                End If
                            Next Counter
                            ' The first address becomes the text shown in the combo box.
                            If Combo1.Items.Count > 0 Then Combo1.Text = VB6.GetItemString(Combo1, 0)
                        End If
                        If Trim(CType(rd.Item("birthdate"), String)) <> "none" Then Text16.Text = CType(rd.Item("birthdate"), String)
                        ' Setting Text17 raises Text17_TextChanged, which loads the picture or,
                        ' when the box is emptied, clears it.
                        If Trim(CType(rd.Item("Picture"), String)) <> "none" Then Text17.Text = CType(rd.Item("Picture"), String) Else Text17.Text = ""
                        If Trim(CType(rd.Item("Comments"), String)) <> "none" Then Text6.Text = CType(rd.Item("Comments"), String)
                        If Trim(CType(rd.Item("comment2"), String)) <> "none" Then Text10.Text = CType(rd.Item("comment2"), String)
                        If Trim(CType(rd.Item("comment3"), String)) <> "none" Then Text11.Text = CType(rd.Item("comment3"), String)
                        Flag = True

                    End If
                Else
                    ' With no usable middle initial typed, the first row is taken and its mi is
                    ' copied into Text12. A stored "none", in any case, becomes blank.
                    If Trim(UCase(rd.Item("mi"))) <> "NONE" Then Text12.Text = Trim(CType(rd.Item("mi"), String)) Else Text12.Text = ""
                    Text4.Text = CType(rd.Item("customerid"), String)
                    Text1.Text = CType(rd.Item("FName"), String)
                    Text2.Text = CType(rd.Item("Lname"), String)
                    If CType(rd.Item("specialssent"), Boolean) = True Then
                        ImgChk1.Visible = True
                        ImgUnChk1.Visible = False
                    End If
                    If Trim(CType(rd.Item("Address"), String)) <> "none" Then Text9.Text = CType(rd.Item("Address"), String)
                    If Trim(CType(rd.Item("city"), String)) <> "none" Then Text8.Text = CType(rd.Item("city"), String)
                    If Trim(CType(rd.Item("State"), String)) <> "none" Then Text13.Text = CType(rd.Item("State"), String)
                    If Trim(CType(rd.Item("Zip"), String)) <> "none" Then Text14.Text = CType(rd.Item("Zip"), String)
                    If Trim(CType(rd.Item("Country"), String)) <> "none" Then Text15.Text = CType(rd.Item("Country"), String)
                    If Trim(CType(rd.Item("home"), String)) <> "none" Then Text3.Text = CType(rd.Item("home"), String)
                    If Trim(CType(rd.Item("Cell"), String)) <> "none" Then Text5.Text = CType(rd.Item("Cell"), String)
                    If Trim(CType(rd.Item("work"), String)) <> "none" Then Text7.Text = CType(rd.Item("work"), String)
                    If Trim(CType(rd.Item("Carrier"), String)) <> "none" Then ComboBox1.Text = CType(rd.Item("Carrier"), String)
                    Combo1.Items.Clear()
                    If Trim(CType(rd.Item("Email"), String)) <> "none" Then
                        tmp = Len(Trim(CType(rd.Item("Email"), String)))
                        For Counter = 1 To tmp
                            If Mid(Trim(CType(rd.Item("Email"), String)), Counter, 1) = ";" Then
                                Combo1.Items.Add(Mid(Trim(CType(rd.Item("Email"), String)), StartPos, Counter - StartPos))
                                StartPos = Counter + 1
                            End If
                        Next Counter
                        If Combo1.Items.Count > 0 Then Combo1.Text = VB6.GetItemString(Combo1, 0)
                    End If
                    If Trim(CType(rd.Item("birthdate"), String)) <> "none" Then Text16.Text = CType(rd.Item("birthdate"), String)
                    If Trim(CType(rd.Item("Picture"), String)) <> "none" Then Text17.Text = CType(rd.Item("Picture"), String)
                    If Trim(CType(rd.Item("Comments"), String)) <> "none" Then Text6.Text = CType(rd.Item("Comments"), String)
                    If Trim(CType(rd.Item("comment2"), String)) <> "none" Then Text10.Text = CType(rd.Item("comment2"), String)
                    If Trim(CType(rd.Item("comment3"), String)) <> "none" Then Text11.Text = CType(rd.Item("comment3"), String)
                    Flag = True
                End If
                ' Stops once a row has been used.
                If Flag Then Exit Do
            Loop
            Combo1.EndUpdate()
            rd.Close()
            End Using
            conn.Close()
            End Using
        End If

		' Once a row has been loaded, Button19 is hidden and Button18 and Button17 are shown. The
		' visible Button18 also blocks the lookup at the top of this method on later leaves.
		If Flag Then
			Button19.Visible = False
			Button18.Visible = True
			Button17.Visible = True
		End If

		' The flag is restored only when the setting allows it; otherwise it stays False.
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub

	''' <summary>
	''' Completes a state name from the first stored State value that begins with the typed text.
	''' </summary>
	Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.TextChanged

        If AutoComplete = True Then
            Dim sellen As Short
            ' Cleared first because assigning Text13.Text below raises this same event again. The
            ' nested call then skips the query.
            AutoComplete = False
            If Trim(Text13.Text) <> "" Then

                ' Rebuilds the shared connection string from dbpath. Text1_Leave also uses this
                ' string for its connection.
                SQLConnectionString = "Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD"
                Dim cn As New SQLiteConnection(SQLConnectionString)
                Dim comm As New SQLiteCommand("SELECT * FROM Customer WHERE State LIKE @Text13 ORDER BY State", cn)
                ' A prefix match: SQLite's LIKE ignores ASCII case, so "ca" matches "California".
                ' ORDER BY makes the alphabetically first match the suggestion.
                comm.Parameters.AddWithValue("@Text13", Text13.Text + "%")
                cn.Open()
                'create a new Data Table and pass in the datareader
                Dim rd As SQLiteDataReader = comm.ExecuteReader
                Dim Imdt As New DataTable(TableString)
                Imdt.Load(rd)
                BindingSource1.DataSource = Imdt

                ' Current is read before the count check. With no rows it is Nothing and is not
                ' used.
                Dim currentRowView As DataRowView = CType(BindingSource1.Current, DataRowView)
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    currentRowView = CType(BindingSource1.Current, DataRowView)
                    Dim ValueThere As Short
                    Dim CurValueThere As Short

                    ValueThere = Len(currentRowView.Row("State"))
                    CurValueThere = Len(Text13.Text)
                    ' If "Ca" is typed and the first State is "California", then ValueThere is 10,
                    ' CurValueThere is 2 and sellen is 8.
                    sellen = ValueThere - CurValueThere
                    ' The tail comes from the stored value while the typed prefix is kept as
                    ' typed, so "ca" becomes "ca" & Right("California", 8) = "california".
                    Text13.Text = Text13.Text & Microsoft.VisualBasic.Right(currentRowView.Row("State"), sellen)
                    ' Only the appended part is selected, so the next keystroke replaces the
                    ' suggestion. A Backspace removes it, and the KeyPress handler keeps the
                    ' suggestion from being re-added.
                    Text13.SelectionStart = CurValueThere
                    Text13.SelectionLength = sellen

                End If
                ' The reader and connection are not in Using blocks, so they are closed here
                ' explicitly.
                rd.Close()
                cn.Close()

            End If
        End If

		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub

	''' <summary>
	''' When the box has text, Delete (127), Backspace (8) and Escape (27) turn the flag off. The
	''' TextChanged raised by deleting the selected suggestion then skips completion and re-enables
	''' the flag. If the key changes no text, the flag stays off until some TextChanged handler
	''' resets it.
	''' </summary>
	Private Sub Text13_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text13.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text13.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			Else

			End If
		End If
		' Writes back the same character. A zero character is marked handled so it is not
		' inserted.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

    ''' <summary>
    ''' Completes a zip code in the same way as the state box. For example, typed "90" with a first
    ''' stored Zip of "90210" gives sellen 3, appends "210" and selects characters 2 to 4.
    ''' </summary>
    Private Sub Text14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.TextChanged
      If AutoComplete = True Then
            Dim sellen As Short
            AutoComplete = False
            If Trim(Text14.Text) <> "" Then
                SQLConnectionString = "Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD"
                Dim cn As New SQLiteConnection(SQLConnectionString)
                Dim comm As New SQLiteCommand("SELECT * FROM Customer WHERE zip LIKE @Text14 ORDER BY zip", cn)
                comm.Parameters.AddWithValue("@Text14", Text14.Text + "%")
                cn.Open()
                'create a new Data Table and pass in the datareader
                Dim rd As SQLiteDataReader = comm.ExecuteReader
                Dim Imdt As New DataTable(TableString)
                Imdt.Load(rd)
                BindingSource1.DataSource = Imdt

                Dim currentRowView As DataRowView = CType(BindingSource1.Current, DataRowView)
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    currentRowView = CType(BindingSource1.Current, DataRowView)
                    Dim ValueThere As Short
                    Dim CurValueThere As Short

                    ValueThere = Len(currentRowView.Row("Zip"))
                    CurValueThere = Len(Text14.Text)
                    sellen = ValueThere - CurValueThere
                    Text14.Text = Text14.Text & Microsoft.VisualBasic.Right(currentRowView.Row("Zip"), sellen)
                    Text14.SelectionStart = CurValueThere
                    Text14.SelectionLength = sellen

                End If
                rd.Close()
                cn.Close()

            End If
        End If

		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If

	End Sub

	''' <summary>
	''' Suppresses zip completion after Delete, Backspace or Escape, as Text13_KeyPress does for the
	''' state box.
	''' </summary>
	Private Sub Text14_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text14.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text14.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			Else

			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Completes a country from the first stored Country value that begins with the typed text. The
	''' flag handling and the selection of the appended tail match the state box.
	''' </summary>
	Private Sub Text15_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text15.TextChanged

        If AutoComplete = True Then
            Dim sellen As Short
            AutoComplete = False
            If Trim(Text15.Text) <> "" Then
                SQLConnectionString = "Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD"
                Dim cn As New SQLiteConnection(SQLConnectionString)
                Dim comm As New SQLiteCommand("SELECT * FROM Customer WHERE country LIKE @Text15 ORDER BY country", cn)
                comm.Parameters.AddWithValue("@Text15", Text15.Text + "%")
                cn.Open()
                'create a new Data Table and pass in the datareader
                Dim rd As SQLiteDataReader = comm.ExecuteReader
                Dim Imdt As New DataTable(TableString)
                Imdt.Load(rd)
                BindingSource1.DataSource = Imdt

                Dim currentRowView As DataRowView = CType(BindingSource1.Current, DataRowView)
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    currentRowView = CType(BindingSource1.Current, DataRowView)
                    Dim ValueThere As Short
                    Dim CurValueThere As Short

                    ValueThere = Len(currentRowView.Row("Country"))
                    CurValueThere = Len(Text15.Text)
                    sellen = ValueThere - CurValueThere
                    Text15.Text = Text15.Text & Microsoft.VisualBasic.Right(currentRowView.Row("Country"), sellen)
                    Text15.SelectionStart = CurValueThere
                    Text15.SelectionLength = sellen

                End If
                rd.Close()
                cn.Close()

            End If
        End If

		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub

	''' <summary>
	''' Suppresses country completion after Delete, Backspace or Escape, following the same rules as
	''' the other KeyPress handlers.
	''' </summary>
	Private Sub Text15_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text15.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			Else

			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' The new image is assigned before the old one is disposed, so the PictureBox never shows a
	''' disposed image. Image.FromFile keeps its file open until the image is disposed, which is why
	''' each replaced image is released. A non-empty path to a missing file leaves the current
	''' picture in place.
	''' </summary>
	Private Sub Text17_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text17.TextChanged
		If FExists(Trim(Text17.Text)) = True Then
			Dim oldImage As Image = Image1.Image
			Image1.Image = Image.FromFile(Trim(Text17.Text))
			If oldImage IsNot Nothing Then oldImage.Dispose()
		End If
		If Trim(Text17.Text) = "" Then
			Dim clearedImage As Image = Image1.Image
			Image1.Image = Nothing
			If clearedImage IsNot Nothing Then clearedImage.Dispose()
		End If

	End Sub

	''' <summary>
	''' Completes a last name from the first stored Lname that begins with the typed text. The
	''' completed Text2 is one of the two names Text1_Leave needs for its lookup.
	''' </summary>
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged

        If AutoComplete = True Then
            Dim sellen As Short
            AutoComplete = False
            If Trim(Text2.Text) <> "" Then
                SQLConnectionString = "Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD"
                Dim cn As New SQLiteConnection(SQLConnectionString)
                Dim comm As New SQLiteCommand("SELECT * FROM Customer WHERE Lname LIKE @Text2 and LName <> @none ORDER BY Lname", cn)
                comm.Parameters.AddWithValue("@Text2", Text2.Text + "%")
                ' Rows whose last name is the literal "none" are excluded, so that text is never
                ' offered as a completion.
                comm.Parameters.AddWithValue("@none", "none")
                cn.Open()
                'create a new Data Table and pass in the datareader
                Dim rd As SQLiteDataReader = comm.ExecuteReader
                Dim Imdt As New DataTable(TableString)
                Imdt.Load(rd)
                BindingSource1.DataSource = Imdt

                Dim currentRowView As DataRowView = CType(BindingSource1.Current, DataRowView)
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    currentRowView = CType(BindingSource1.Current, DataRowView)
                    Dim ValueThere As Short
                    Dim CurValueThere As Short

                    ValueThere = Len(currentRowView.Row("Lname"))
                    CurValueThere = Len(Text2.Text)
                    sellen = ValueThere - CurValueThere
                    Text2.Text = Text2.Text & Microsoft.VisualBasic.Right(currentRowView.Row("Lname"), sellen)
                    Text2.SelectionStart = CurValueThere
                    Text2.SelectionLength = sellen

                End If
                rd.Close()
                cn.Close()

            End If
        End If
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub

#End Region

 
End Class
