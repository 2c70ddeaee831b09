' Looks up a customer by one of their email addresses when the user leaves the email combo box,
' and fills the form's fields from the matching Customer row. A separate routine counts rows with
' the same first name, middle initial and last name to flag an existing customer. Emails are
' stored in one column as addresses each ending in ";", and text columns use the word "none" for
' an empty value, so both methods translate between that format and the form's controls. Option
' Strict Off lets the reader's Object values be compared with strings, tested as Booleans and
' assigned to Text properties without casts.
Option Strict Off

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Partial Friend Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True by CheckIfExisting when a row with the same name exists; nothing in this file sets
    ''' it back to False.
    ''' </summary>
    Dim ExistingCustomer As Boolean

    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text17 As System.Windows.Forms.TextBox
    Public WithEvents Text16 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox

    Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave
        ' Autocomplete is suspended while the lookup rewrites Combo1, and is restored at the end
        ' only when AutoCompleteSetting is True.
        AutoComplete = False
        Dim i As Short
        Dim n As Short
        Dim j As Short = 1

        Dim recautocomp As Boolean
        ' Skips blank text and the "none" marker, and runs only while Button18 is hidden, which is
        ' before this handler has loaded a record.
        If Trim(Combo1.Text) <> "" And Trim(Combo1.Text) <> "none" And Button18.Visible = False Then
            OpenCustomer()

            Dim selectsql As SQLite.SQLiteCommand
            Using conn As New SQLite.SQLiteConnection(SQLConnectionString)
            ' LIKE with % on both sides is only a coarse filter that returns every row whose Email
            ' contains the typed text anywhere, so "b@y" also returns "ab@yz;". The whole-address
            ' checks below decide which rows are loaded. Rows arrive in Email order, and a later
            ' match overwrites fields set by an earlier one.
            selectsql = New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE Email LIKE @Combo1 ORDER BY Email", conn)
            selectsql.Parameters.AddWithValue("@Combo1", "%" & Combo1.Text & "%")
            conn.Open()
            Using sqlreader As SQLite.SQLiteDataReader = selectsql.ExecuteReader
            ' BeginUpdate suspends redrawing while Items is cleared and refilled, and is paired
            ' with the EndUpdate after the loop.
            Combo1.BeginUpdate()
            While sqlreader.Read()


                ' Case one is a column that holds exactly one address. For example, typed "a@x" (3
                ' characters) and stored "a@x;" (4 characters) pass the length test, and then the
                ' two are compared in upper case with ";" appended to the typed text.
                If Len(Trim(Combo1.Text)) + 1 = Len(Trim(sqlreader("Email"))) Then
                    If Trim(UCase(Combo1.Text)) & ";" = Trim(UCase(sqlreader("Email"))) Then

                        ' FName "BUSINESS" marks a business record, and the matching option image
                        ' is clicked only while it is visible, so an option that is already
                        ' selected is not clicked again.
                        If sqlreader("FName") = "BUSINESS" Then
                            If ImgUnOpt2.Visible = True Then ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
                        Else
                            If ImgUnOpt1.Visible = True Then ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
                        End If


                        ' "none" in any letter case means no middle initial, and the box is then
                        ' blanked.
                        If Trim(UCase(sqlreader("mi"))) <> "NONE" Then
                            Text12.Text = Trim((sqlreader("mi")))
                        Else
                            Text12.Text = ""
                        End If



                        Text4.Text = sqlreader("customerid")
                        Text1.Text = sqlreader("FName")
                        Text2.Text = sqlreader("Lname")
                        ' A true value only switches the check image on, and a false value leaves
                        ' both images as they were.
                        If sqlreader("specialssent") Then
                            ImgChk1.Visible = True
                            ImgUnChk1.Visible = False
                        End If

                        ' Each optional column is copied only when it differs from "none",
                        ' compared case-sensitively. Otherwise the control keeps whatever it
                        ' already held and is not cleared.
                        If Trim(sqlreader("Address")) <> "none" Then
                            Text9.Text = (sqlreader("Address"))
                        End If
                        If Trim(sqlreader("city")) <> "none" Then
                            Text8.Text = (sqlreader("city"))
                        End If
                        If Trim(sqlreader("State")) <> "none" Then
                            Text13.Text = (sqlreader("State"))
                        End If
                        If Trim(sqlreader("Zip")) <> "none" Then
                            Text14.Text = (sqlreader("Zip"))
                        End If
                        If Trim(sqlreader("Country")) <> "none" Then
                            Text15.Text = (sqlreader("Country"))
                        End If
                        If Trim(sqlreader("home")) <> "none" Then
                            Text3.Text = (sqlreader("home"))
                        End If
                        If Trim(sqlreader("Cell")) <> "none" Then
                            Text5.Text = (sqlreader("Cell"))
                        End If
                        If Trim(sqlreader("work")) <> "none" Then
                            Text7.Text = (sqlreader("work"))
                        End If
                        If Trim(sqlreader("Carrier")) <> "none" Then
                            ComboBox1.Text = (sqlreader("Carrier"))
                        End If
                        If Trim(sqlreader("birthdate")) <> "none" Then
                            Text16.Text = (sqlreader("birthdate"))
                        End If
                        If Trim(sqlreader("Picture")) <> "none" Then
                            Text17.Text = (sqlreader("Picture"))
                        End If
                        If Trim(sqlreader("Comments")) <> "none" Then
                            Text6.Text = (sqlreader("Comments"))
                        End If

                        If Trim(sqlreader("comment2")) <> "none" Then
                            Text10.Text = (sqlreader("comment2"))
                        End If

                        If Trim(sqlreader("comment3")) <> "none" Then
                            Text11.Text = (sqlreader("comment3"))
                        End If

                        ' Rebuilds the drop-down from the matched row's addresses. For example,
                        ' "a@x;b@y;" gives an item "a@x" (Mid from 1, length 3) at i=4, then j=5,
                        ' and an item "b@y" at i=8. Any text after the last ";" is never added.
                        Combo1.Items.Clear()
                        If Trim(sqlreader("Email")) <> "none" Then
                            ' Placing combobox items into a list
                            j = 1
                            For i = 1 To Len(Trim(sqlreader("Email")))
                                If Mid(Trim(sqlreader("Email")), i, 1) = ";" Then
                                    Combo1.Items.Add(Mid(Trim(sqlreader("Email")), j, i - j))
                                    j = i + 1
                                End If
                            Next i

                            ' Replacing Combo1.Text with the first address changes the text that
                            ' the remaining rows and the check below are compared against.
                            Combo1.Text = VB6.GetItemString(Combo1, 0)

                        End If

                        ' Records that at least one row was loaded, which drives the button swap
                        ' after the loop.
                        recautocomp = True
                    End If
                End If
                ' Case two is a longer list of addresses. The loop tries every start position n
                ' where the typed text plus ";" could still fit.
                If Len(Trim(Combo1.Text)) + 1 < Len(Trim(sqlreader("Email"))) Then
                    For n = 1 To Len(Trim(sqlreader("Email"))) - Len(Trim(Combo1.Text)) + 1
                        ' The test that n is 1 or that the previous character is ";" keeps matches
                        ' on address boundaries. For example, typed "b@y" against "a@x;b@y;" runs
                        ' n from 1 to 6. At n=5 Mid gives "b@y;" and character 4 is ";", so the
                        ' row matches, while "ab@y;" fails at n=2 because "a" comes before it.
                        If Trim(UCase(Combo1.Text)) & ";" = Trim(UCase(Mid(sqlreader("Email"), n, Len(Trim(Combo1.Text)) + 1))) _
                                AndAlso (n = 1 OrElse Mid(sqlreader("Email"), n - 1, 1) = ";") Then

                            If sqlreader("FName") = "BUSINESS" Then
                                If ImgUnOpt2.Visible = True Then ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
                            Else
                                If ImgUnOpt1.Visible = True Then ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
                            End If

                            If Trim(UCase(sqlreader("mi"))) <> "NONE" Then
                                Text12.Text = Trim((sqlreader("mi")))
                            Else
                                Text12.Text = ""
                            End If


                            ' Fields are copied with the same rules as in the single-address case.
                            Text4.Text = sqlreader("customerid")
                            Text1.Text = sqlreader("FName")
                            Text2.Text = sqlreader("Lname")
                            If sqlreader("specialssent") Then
                                ImgChk1.Visible = True
                                ImgUnChk1.Visible = False
                            End If

                            If Trim(sqlreader("Address")) <> "none" Then
                                Text9.Text = (sqlreader("Address"))
                            End If
                            If Trim(sqlreader("city")) <> "none" Then
                                Text8.Text = (sqlreader("city"))
                            End If
                            If Trim(sqlreader("State")) <> "none" Then
                                Text13.Text = (sqlreader("State"))
                            End If
                            If Trim(sqlreader("Zip")) <> "none" Then
                                Text14.Text = (sqlreader("Zip"))
                            End If
                            If Trim(sqlreader("Country")) <> "none" Then
                                Text15.Text = (sqlreader("Country"))
                            End If
                            If Trim(sqlreader("home")) <> "none" Then
                                Text3.Text = (sqlreader("home"))
                            End If
                            If Trim(sqlreader("Cell")) <> "none" Then
                                Text5.Text = (sqlreader("Cell"))
                            End If
                            If Trim(sqlreader("work")) <> "none" Then
                                Text7.Text = (sqlreader("work"))
                            End If
                            If Trim(sqlreader("Carrier")) <> "none" Then
                                ComboBox1.Text = (sqlreader("Carrier"))
                            End If
                            If Trim(sqlreader("birthdate")) <> "none" Then
                                Text16.Text = (sqlreader("birthdate"))
                            End If
                            If Trim(sqlreader("Picture")) <> "none" Then
                                Text17.Text = (sqlreader("Picture"))
                            End If
                            If Trim(sqlreader("Comments")) <> "none" Then
                                Text6.Text = (sqlreader("Comments"))
                            End If

                            If Trim(sqlreader("comment2")) <> "none" Then
                                Text10.Text = (sqlreader("comment2"))
                            End If

                            If Trim(sqlreader("comment3")) <> "none" Then
                                Text11.Text = (sqlreader("comment3"))
                            End If

                            Combo1.Items.Clear()
                            If Trim(sqlreader("Email")) <> "none" Then
                                ' Placing combobox items into a list
                                j = 1
                                For i = 1 To Len(Trim(sqlreader("Email")))
                                    If Mid(Trim(sqlreader("Email")), i, 1) = ";" Then
                                        Combo1.Items.Add(Mid(Trim(sqlreader("Email")), j, i - j))
                                        j = i + 1
                                    End If
                                Next i

                                Combo1.Text = VB6.GetItemString(Combo1, 0)

                            End If

                            recautocomp = True
                            ' Stops scanning this row after its first match, while the While loop
                            ' still reads the remaining rows.
                            Exit For
                        End If
                    Next n

                End If
            End While

            Combo1.EndUpdate()
            sqlreader.Close()
            End Using
            conn.Close()
            End Using
        End If
        ' Hides Button19 and shows Button18 and Button17. Showing Button18 also makes the guard at
        ' the top skip later lookups.
        If recautocomp = True Then
            Button19.Visible = False
            Button18.Visible = True
            Button17.Visible = True
        End If
        If AutoCompleteSetting = True Then AutoComplete = True

    End Sub

    ''' <summary>
    ''' Sets ExistingCustomer when TableString already holds a row whose first name, middle initial
    ''' and last name match in upper case, and does nothing unless both names are nonblank.
    ''' </summary>
    Private Sub CheckIfExisting()
        Dim cnn2 As SQLite.SQLiteConnection
        Dim cmd2 As SQLite.SQLiteCommand


        If Trim(Text1.Text) <> "" And Trim(Text2.Text) <> "" Then
            Dim mi As String
            If Trim(Text12.Text) <> "" Then
                ' Only the first character of the middle-initial box is used. A blank box becomes
                ' "none" so it matches rows stored with that marker, since upper("none") equals
                ' UCase("none").
                mi = Trim(Strings.Left((Text12.Text), 1))
            Else
                mi = "none"
            End If
            OpenCustomer()
            cnn2 = New SQLite.SQLiteConnection(SQLConnectionString)
            ' The table name is joined into the SQL from TableString, while the three values are
            ' bound as parameters.
            cmd2 = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(Lname) = @Lname And upper(mi)= @mi And upper(FName)= @FName", cnn2)
            cmd2.Parameters.AddWithValue("@Lname", UCase(Trim(Text2.Text)))
            cmd2.Parameters.AddWithValue("@mi", UCase(Trim(mi)))
            cmd2.Parameters.AddWithValue("@FName", UCase(Trim(Text1.Text)))
            Dim usercount2 As Integer

            cnn2.Open()
            ' ExecuteScalar returns the count as an Object, which Option Strict Off converts to
            ' Integer implicitly.
            usercount2 = cmd2.ExecuteScalar()
            ' A count of zero leaves ExistingCustomer unchanged rather than setting it False.
            If usercount2 > 0 Then
                ExistingCustomer = True

            End If
            cnn2.Close()
        End If

    End Sub
End Class
