' Merges two customer profiles stored in SQLite into the older one and returns the user to Form1;
' two link labels help with finding a customer's mobile carrier for SMS. The merge loads the
' customer table into memory and shows the newer profile on the form. It then folds that profile's
' email addresses, phone numbers, name, address and comments into the older row. If that write
' succeeds, it deletes the newer row and moves every row under the newer ID in the table in use
' after OpenCross to the older ID. The form's text boxes and Combo1 carry the newer profile's
' values from the first loop to the second, so the newer row must be read first.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Class Form21
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents, so its Click handler runs on a click and also when the merge calls it
    ''' directly.
    ''' </summary>
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button

    ''' <summary>
    ''' Keeps the first (older) CustomerID and removes the second; if either ID is blank or not
    ''' numeric, it ends without any change.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top += 1 ' makes button appear to animate
        Pause(0.04)
        Button2.Top += -1
        Dim lngEQ, i As Integer, ctid As String, ctid2 As String, merged As Boolean
        ' msgboxYN returns the text "vbYes" for the first button; any other answer leaves the data
        ' untouched.
        If msgboxYN("Are you sure you wish to merge two customer profiles into one?", "Yes", "No", False) = "vbYes" Then
            ctid = inputbox1("Enter the CustomerID of the first(older) customer profile or the lower CustomerID number:", "")
            ctid2 = inputbox1("Enter the CustomerID of the second(newer) customer profile or the higher CustomerID number:", "")
            If Len(Trim(ctid)) > 0 And IsNumeric(Trim(ctid)) And Len(Trim(ctid2)) > 0 And IsNumeric(Trim(ctid2)) Then
                ' AutoComplete stays False for the whole merge and is turned back on at the end
                ' only when AutoCompleteSetting is True.
                AutoComplete = False
                ' lngEQ is the 1-based start of the next address while an email list is split on
                ' ";".
                lngEQ = 1
                ' OpenCustomer runs before SQLConnectionString, SqlCommandString and TableString
                ' are read, so the query and table used are the ones in place after it.
                OpenCustomer()
                Dim SqlConnection As New SQLiteConnection(SQLConnectionString)
                Dim SqlCommand As New SQLiteCommand(SqlCommandString, SqlConnection)
                SqlConnection.Open()
                Dim SqlDataReader As SQLiteDataReader = SqlCommand.ExecuteReader()
                Dim DataTable As New DataTable(TableString)
                ' The whole result set is copied into DataTable, so both loops read rows from
                ' memory while the connection stays open for the UPDATE and DELETE.
                DataTable.Load(SqlDataReader)
                BindingSource1.DataSource = DataTable
                Dim current_record As DataRowView = CType(BindingSource1.Current, DataRowView)
                Combo1.BeginUpdate()
                ' IDs are compared as trimmed text, so an entered "07" does not match a stored 7.
                For Each dr As DataRowView In BindingSource1
                    If Trim(ctid2) = Trim(dr.Row("customerid")) Then
                        Text4.Text = dr.Row("customerid")
                        Text1.Text = dr.Row("FName")
                        Text2.Text = dr.Row("Lname")
                        ' A false specialssent leaves both check images as they already were.
                        If dr.Row("specialssent") Then
                            ImgChk1.Visible = True
                            ImgUnChk1.Visible = False
                        End If
                        ' "none" is the table's marker for an empty field; such a value leaves the
                        ' form field as it was.
                        If Trim(dr.Row("Address")) <> "none" Then Text9.Text = dr.Row("Address")
                        If Trim(dr.Row("City")) <> "none" Then Text8.Text = dr.Row("City")
                        If Trim(dr.Row("State")) <> "none" Then Text13.Text = dr.Row("State")
                        If Trim(dr.Row("Zip")) <> "none" Then Text14.Text = dr.Row("Zip")
                        If Trim(dr.Row("Country")) <> "none" Then Text15.Text = dr.Row("Country")
                        If Trim(dr.Row("home")) <> "none" Then Text3.Text = dr.Row("home")
                        If Trim(dr.Row("Cell")) <> "none" Then Text5.Text = dr.Row("Cell")
                        If Trim(dr.Row("work")) <> "none" Then Text7.Text = dr.Row("work")
                        ' Combo1 is cleared so it holds only the newer profile's addresses before
                        ' the older ones are added.
                        Combo1.Items.Clear()
                        If Trim(dr.Row("Email")) <> "none" Then
                            ' For "a@x;b@y;", the ";" at i=4 adds Mid(s,1,3)="a@x" and sets
                            ' lngEQ=5, and the ";" at i=8 adds "b@y". Only text followed by ";"
                            ' becomes an item, which matches the form the list is written in.
                            For i = 1 To Len(Trim(dr.Row("Email")))
                                If Mid(Trim(dr.Row("Email")), i, 1) = ";" Then
                                    Combo1.Items.Add(Mid(Trim(dr.Row("Email")), lngEQ, i - lngEQ))
                                    lngEQ = i + 1
                                End If
                            Next i
                            If Combo1.Items.Count > 0 Then Combo1.Text = GetItemString(Combo1, 0)
                        End If
                        If Trim(dr.Row("birthdate")) <> "none" Then Text16.Text = dr.Row("birthdate")
                        If Trim(dr.Row("Picture")) <> "none" Then Text17.Text = dr.Row("Picture")
                        If Trim(dr.Row("Comments")) <> "none" Then Text6.Text = dr.Row("Comments")
                        If Trim(dr.Row("Comment2")) <> "none" Then Text10.Text = dr.Row("Comment2")
                        If Trim(dr.Row("Comment3")) <> "none" Then Text11.Text = dr.Row("Comment3")
                        Button18.Visible = False
                        Button19.Visible = True
                        Button21.Visible = True
                        Button17.Visible = True
                        Exit For
                    End If
                Next
                ' lngEQ still holds the position after the newer row's last ";". It must start at
                ' 1 again before the older row's list is split.
                ' The rows are read from the loaded table: filling the fields above runs the name
                ' look-ups, which bind BindingSource1 to their own results.
                lngEQ = 1
                ' Each local starts as "none", so a field that is never set is written back as the
                ' empty marker.
                For Each dr As DataRowView In DataTable.DefaultView
                    If Trim(ctid) = Trim(dr.Row("customerid")) Then
                        Dim home As String = "none", cell As String = "none", work As String = "none", email As String = "none", comments As String = "none", comment2 As String = "none", comment3 As String = "none"
                        If Trim(dr.Row("Email")) <> "none" Then
                            For i = 1 To Len(Trim(dr.Row("Email")))
                                If Mid(Trim(dr.Row("Email")), i, 1) = ";" Then
                                    ' The older addresses are added after the newer ones, so the
                                    ' newer list comes first; duplicates are kept.
                                    Combo1.Items.Add(Mid(Trim(dr.Row("Email")), lngEQ, i - lngEQ))
                                    lngEQ = i + 1
                                End If
                            Next i
                            If Combo1.Items.Count > 0 Then Combo1.Text = GetItemString(Combo1, 0)
                        End If
                        If Combo1.Items.Count > 0 Then
                            ' Each item is trimmed and followed by ";", so the items "a@x" and
                            ' "c@z" give "a@x;c@z;". With no items, email stays "none".
                            email = Trim(GetItemString(Combo1, 0)) & ";"
                            For i = 1 To Combo1.Items.Count - 1
                                email = email & Trim(GetItemString(Combo1, i)) & ";"
                            Next i
                        End If
                        ' If the newer comment has text, the older text comes first, then a line
                        ' break, then the newer text. If the older one is "none", the newer text
                        ' is used alone. If the newer one is blank, the older value is kept as
                        ' stored, "none" included.
                        If Trim(Text6.Text) <> "" Then
                            If Trim(dr.Row("Comments")) <> "none" Then
                                comments = dr.Row("Comments") & vbCrLf & Text6.Text
                            Else
                                comments = Text6.Text
                            End If
                        Else
                            comments = dr.Row("Comments")
                        End If
                        If Trim(Text10.Text) <> "" Then
                            If Trim(dr.Row("Comment2")) <> "none" Then
                                comment2 = dr.Row("Comment2") & vbCrLf & Text10.Text
                            Else
                                comment2 = Text10.Text
                            End If
                        Else
                            comment2 = dr.Row("Comment2")
                        End If
                        If Trim(Text11.Text) <> "" Then
                            If Trim(dr.Row("Comment3")) <> "none" Then
                                comment3 = dr.Row("Comment3") & vbCrLf & Text11.Text
                            Else
                                comment3 = Text11.Text
                            End If
                        Else
                            comment3 = dr.Row("Comment3")
                        End If
                        ' The newer phone number wins. An older number that is not "none" goes on
                        ' top of comment2, so home "555-1" and newer "555-2" with comment2 "x"
                        ' give home "555-2" and comment2 "555-1", line break, "x". This happens
                        ' even when both numbers are equal.
                        If Trim(Text3.Text) <> "" Then
                            home = Text3.Text
                            If Trim(dr.Row("home")) <> "none" Then
                                If comment2 <> "none" Then
                                    comment2 = dr.Row("home") & vbCrLf & comment2
                                Else
                                    comment2 = dr.Row("home")
                                End If
                            End If
                        Else
                            home = Trim(dr.Row("home"))
                        End If
                        If Trim(Text5.Text) <> "" Then
                            cell = Text5.Text
                            If Trim(dr.Row("Cell")) <> "none" Then
                                If comment2 <> "none" Then
                                    comment2 = dr.Row("cell") & vbCrLf & comment2
                                Else
                                    comment2 = dr.Row("cell")
                                End If
                            End If
                        Else
                            cell = Trim(dr.Row("Cell"))
                        End If
                        If Trim(Text7.Text) <> "" Then
                            work = Text7.Text
                            If Trim(dr.Row("work")) <> "none" Then
                                If comment2 <> "none" Then
                                    comment2 = dr.Row("work") & vbCrLf & comment2
                                Else
                                    comment2 = dr.Row("work")
                                End If
                            End If
                        Else
                            work = Trim(dr.Row("work"))
                        End If
                        ' The newer address is kept only inside comment3, because the UPDATE does
                        ' not write the address columns. The test rejects only "none", so blank
                        ' fields still pass.
                        If Trim(Text9.Text) <> "none" And Trim(Text8.Text) <> "none" And Trim(Text13.Text) <> "none" And Trim(Text14.Text) <> "none" Then
                            If comment3 <> "none" Then
                                comment3 = Text9.Text & "," & Text8.Text & vbCrLf & Text13.Text & "," & Text14.Text & vbCrLf & comment3
                            Else
                                comment3 = Text9.Text & "," & Text8.Text & vbCrLf & Text13.Text & "," & Text14.Text
                            End If
                        End If
                        ' Running after the address step puts the name on the first line of
                        ' comment3: "First Last", then "Address,City", then "State,Zip", then the
                        ' earlier comment3.
                        If Trim(Text1.Text) <> "none" And Len(Trim(Text1.Text)) > 0 Then
                            If comment3 <> "none" Then
                                comment3 = Text1.Text & " " & Text2.Text & vbCrLf & comment3
                            Else
                                comment3 = Text1.Text & " " & Text2.Text
                            End If
                        End If
                        ' Only these seven columns of the older row change; its name, address and
                        ' other columns keep their older values.
                        Dim UpdateCustomerCommand10 As New SQLiteCommand("UPDATE " & TableString & " SET home = @home, cell = @cell, [Work] = @work, email = @email, Comments = @Comments, comment2 = @comment2, comment3 = @comment3 WHERE customerid = @customerid", SqlConnection)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@home", home)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@cell", cell)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@work", work)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@email", email)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@Comments", comments)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@comment2", comment2)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@comment3", comment3)
                        UpdateCustomerCommand10.Parameters.AddWithValue("@customerid", Trim(ctid))
                        ' merged is True only when the UPDATE changed at least one row; both the
                        ' delete and the ID move depend on it.
                        merged = UpdateCustomerCommand10.ExecuteNonQuery() > 0
                        Button18.Visible = False
                        Button19.Visible = True
                        Button21.Visible = True
                        Button17.Visible = True
                        Exit For
                    End If
                Next
                ' This runs whether or not either loop found its row, so BeginUpdate is always
                ' matched.
                Combo1.EndUpdate()
                ' Runs Button20's handler after the older row is written and before the newer row
                ' is deleted.
                Button20_Click(Button20, New System.EventArgs())
                ' Val compares the IDs as numbers, so entering the same ID twice (for example "7"
                ' and "07") deletes nothing and keeps the profile that was just updated.
                If merged And Val(Trim(ctid)) <> Val(Trim(ctid2)) Then
                    Dim DeleteCustomerCommand1 As New SQLiteCommand("DELETE FROM " & TableString & " WHERE customerid = @customerid", SqlConnection)
                    DeleteCustomerCommand1.Parameters.AddWithValue("@customerid", Trim(ctid2))
                    DeleteCustomerCommand1.ExecuteNonQuery()
                End If
                ' The reader is closed only after every command on this connection has run.
                SqlDataReader.Close()
                SqlConnection.Close()
                ' Sold lines move to the older ID only when the merge was written to it.
                If merged Then
                ' OpenCross runs before the connection settings and TableString are read again, so
                ' the new connection targets the table in place after it.
                OpenCross()
                SqlConnection = New SQLiteConnection(SQLConnectionString)
                SqlCommand = New SQLiteCommand(SqlCommandString, SqlConnection)
                SqlConnection.Open()
                ' Every row under the newer ID gets the older ID, so none keeps pointing at the
                ' deleted profile.
                Dim UpdateCustomerCommand1 As New SQLiteCommand("UPDATE " & TableString & " SET customerid = @customerid WHERE customerid = @customerid2", SqlConnection)
                UpdateCustomerCommand1.Parameters.AddWithValue("@customerid", ctid)
                UpdateCustomerCommand1.Parameters.AddWithValue("@customerid2", Trim(ctid2))
                UpdateCustomerCommand1.ExecuteNonQuery()
                SqlConnection.Close()
                End If
                If AutoCompleteSetting = True Then AutoComplete = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes this form, then shows Form1 and brings it to the front.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5.Top += 1 ' makes button appear to animate
        Pause(0.04)
        Button5.Top += -1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' Process.Start passes the address to the system's default handler, which usually opens it in
    ''' a browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://freecarrierlookup.com")
    End Sub

    ''' <summary>
    ''' Explains why the customer's carrier must be entered to send SMS without a paid service.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        MsgBox("We strive to provide free services in our software." & vbCrLf _
               & "We worked hard on making SMS available FREE of charge to you." & vbCrLf _
               & "The only way to send SMS messages for FREE, is with this info." & vbCrLf _
               & "In order to avoid entering the customer's carrier, we'd have to" & vbCrLf _
               & "integrate to an SMS service that charges you per SMS message." & vbCrLf _
               & "Do not forget we provided a link to a FREE carrier lookup website.", MsgBoxStyle.Information, "Help")
    End Sub

End Class
