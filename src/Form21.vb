' Looks up a customer when the focus leaves the email combo box and fills the form from the
' matching record. The Leave handler fetches candidate rows whose Email column contains the typed
' text, then checks each row in code for a whole-address match within the semicolon-separated
' Email list. A matching row copies its fields into the text boxes, rebuilds the combo's list from
' the stored addresses and swaps which buttons are visible. The shared AutoComplete flag is
' switched off while the lookup runs and restored afterwards from AutoCompleteSetting.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SQLite
Partial Friend Class Form21
    Inherits System.Windows.Forms.Form

	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Text11 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text12 As System.Windows.Forms.TextBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text13 As System.Windows.Forms.TextBox
	Public WithEvents Text14 As System.Windows.Forms.TextBox
	Public WithEvents Text15 As System.Windows.Forms.TextBox
	Public WithEvents Text16 As System.Windows.Forms.TextBox
	Public WithEvents Text17 As System.Windows.Forms.TextBox
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox

    Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave

        Dim qstart, pos1, lenstart As Short

        ' Turned off for the whole handler, so that setting Combo1.Text and its items below
        ' happens with auto-completion disabled; it is switched back on at the end only when
        ' AutoCompleteSetting is True.
        AutoComplete = False

        lenstart = 1

        ' The lookup runs only for non-blank text other than the literal "none", and only while
        ' Button19 is hidden; a successful match makes Button19 visible, so later Leave events
        ' skip the lookup until something hides it again.
        If Trim(Combo1.Text) <> "" _
        And Trim(Combo1.Text) <> "none" _
        And Button19.Visible = False Then

            Call OpenCustomer()

            ' LIKE with wildcards on both sides returns every row whose Email merely contains the
            ' typed text, so the loop below still has to confirm that the text is one complete
            ' address in the list.
            Const SelectQuery As String = "SELECT * FROM Customer " &
                            "WHERE Email " &
                            "LIKE @Combo1 ORDER BY Email"

            Dim connection As New SQLiteConnection(SQLConnectionString)
            Dim command As New SQLiteCommand(SelectQuery, connection)
            ' The typed text is passed as a parameter and wrapped in % here rather than
            ' concatenated into the SQL.
            command.Parameters.AddWithValue("@Combo1", "%" + Combo1.Text + "%")
            connection.Open()

            Dim reader As SQLiteDataReader = command.ExecuteReader

            ' BeginUpdate suspends redrawing while the item list may be cleared and refilled; the
            ' matching EndUpdate sits in the Finally block, so it runs even if a read or
            ' conversion throws.
            Combo1.BeginUpdate()

            Try
            ' Every returned row is examined, and there is no early exit from the While loop, so
            ' if several rows match, the last one read leaves its values in the form.
            While reader.Read
                If Len(Trim(Combo1.Text)) + 1 = Len(Trim(reader("Email"))) Then
                    If Trim(UCase(Combo1.Text)) & ";" = Trim(UCase(reader("Email"))) Then

                        ' Rows whose first name is "BUSINESS" trigger the ImgUnOpt2 click handler,
                        ' and all others trigger ImgUnOpt1, in each case only while that image is
                        ' visible, so an option already chosen is not clicked again.
                        If reader("FName") = "BUSINESS" Then
                            If ImgUnOpt2.Visible = True Then
                                ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
                            End If
                        Else
                            If ImgUnOpt1.Visible = True Then
                                ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
                            End If
                        End If
                        ' The middle-initial column uses "NONE", compared case-insensitively, as
                        ' its empty value, and that value clears Text12 instead of leaving the old
                        ' text.
                        If Trim(UCase(reader("mi"))) <> "NONE" Then
                            Text12.Text = Trim(reader("mi"))
                        Else
                            Text12.Text = ""
                        End If


                        Text4.Text = reader("customerid")
                        Text1.Text = reader("FName")
                        Text2.Text = reader("Lname")

                        ' A true specialssent only turns the checked image on; a false value does
                        ' not reset it, so a state left by an earlier customer stays.
                        If reader("specialssent") Then
                            ImgChk1.Visible = True
                            ImgUnChk1.Visible = False
                        End If

                        ' Columns holding "none" (case-sensitive after Trim) are skipped, which
                        ' leaves whatever the matching text box already held rather than clearing
                        ' it.
                        If Trim(reader("Address")) <> "none" Then
                            Text9.Text = reader("Address")
                        End If
                        If Trim(reader("city")) <> "none" Then
                            Text8.Text = reader("city")
                        End If
                        If Trim(reader("State")) <> "none" Then
                            Text13.Text = reader("State")
                        End If
                        If Trim(reader("Zip")) <> "none" Then
                            Text14.Text = reader("Zip")
                        End If
                        If Trim(reader("Country")) <> "none" Then
                            Text15.Text = reader("Country")
                        End If
                        If Trim(reader("home")) <> "none" Then
                            Text3.Text = reader("home")
                        End If
                        If Trim(reader("Cell")) <> "none" Then
                            Text5.Text = reader("Cell")
                        End If
                        If Trim(reader("work")) <> "none" Then
                            Text7.Text = reader("work")
                        End If
                        If Trim(reader("Carrier")) <> "none" Then
                            ComboBox1.Text = reader("Carrier")
                        End If
                        If Trim(reader("birthdate")) <> "none" Then
                            Text16.Text = reader("birthdate")
                        End If
                        If Trim(reader("Picture")) <> "none" Then
                            Text17.Text = reader("Picture")
                        End If
                        If Trim(reader("Comments")) <> "none" Then
                            Text6.Text = reader("Comments")
                        End If
                        If Trim(reader("comment2")) <> "none" Then
                            Text10.Text = reader("comment2")
                        End If
                        If Trim(reader("comment3")) <> "none" Then
                            Text11.Text = reader("comment3")
                        End If
                        Combo1.Items.Clear()
                        If Trim(reader("Email")) <> "none" Then

                            lenstart = 1

                            For qstart = 1 To Len(Trim(reader("Email")))

                                If Mid(Trim(reader("Email")), qstart, 1) = ";" Then
                                    Combo1.Items.Add(Mid(Trim(reader("Email")), lenstart, qstart - lenstart))
                                    lenstart = qstart + 1
                                End If

                            Next qstart

                            ' After the rebuild, the combo shows the first stored address, which
                            ' may differ from what was typed when the match came from later in the
                            ' list.
                            If Combo1.Items.Count > 0 Then Combo1.Text = VB6.GetItemString(Combo1, 0)
                        End If

                        Button18.Visible = False
                        Button19.Visible = True
                        Button21.Visible = True
                        Button17.Visible = True

                    End If
                End If

                ' This check runs independently of the exact case above, and it handles an Email
                ' column holding more than one address, so the typed address plus ";" is shorter
                ' than the column.
                If Len(Trim(Combo1.Text)) + 1 < Len(Trim(reader("Email"))) Then

                    For pos1 = 1 To Len(Trim(reader("Email"))) - Len(Trim(Combo1.Text)) + 1

                        If Trim(UCase(Combo1.Text)) & ";" = _
                                Trim(UCase(Mid(reader("Email"), pos1, Len(Trim(Combo1.Text)) + 1))) _
                                AndAlso (pos1 = 1 OrElse Mid(reader("Email"), pos1 - 1, 1) = ";") Then

                            If reader("FName") = "BUSINESS" Then
                                If ImgUnOpt2.Visible = True Then
                                    ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
                                End If
                            Else
                                If ImgUnOpt1.Visible = True Then
                                    ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
                                End If
                            End If
                            If Trim(UCase(reader("mi"))) <> "NONE" Then
                                Text12.Text = Trim(reader("mi"))
                            Else
                                Text12.Text = ""
                            End If


                            Text4.Text = reader("customerid")
                            Text1.Text = reader("FName")
                            Text2.Text = reader("Lname")

                            If reader("specialssent") Then
                                ImgChk1.Visible = True
                                ImgUnChk1.Visible = False
                            End If

                            If Trim(reader("Address")) <> "none" Then
                                Text9.Text = reader("Address")
                            End If
                            If Trim(reader("city")) <> "none" Then
                                Text8.Text = reader("city")
                            End If
                            If Trim(reader("State")) <> "none" Then
                                Text13.Text = reader("State")
                            End If
                            If Trim(reader("Zip")) <> "none" Then
                                Text14.Text = reader("Zip")
                            End If
                            If Trim(reader("Country")) <> "none" Then
                                Text15.Text = reader("Country")
                            End If
                            If Trim(reader("home")) <> "none" Then
                                Text3.Text = reader("home")
                            End If
                            If Trim(reader("Cell")) <> "none" Then
                                Text5.Text = reader("Cell")
                            End If
                            If Trim(reader("work")) <> "none" Then
                                Text7.Text = reader("work")
                            End If
                            If Trim(reader("Carrier")) <> "none" Then
                                ComboBox1.Text = reader("Carrier")
                            End If
                            If Trim(reader("birthdate")) <> "none" Then
                                Text16.Text = reader("birthdate")
                            End If
                            If Trim(reader("Picture")) <> "none" Then
                                Text17.Text = reader("Picture")
                            End If
                            If Trim(reader("Comments")) <> "none" Then
                                Text6.Text = reader("Comments")
                            End If
                            If Trim(reader("comment2")) <> "none" Then
                                Text10.Text = reader("comment2")
                            End If
                            If Trim(reader("comment3")) <> "none" Then
                                Text11.Text = reader("comment3")
                            End If
                            Combo1.Items.Clear()
                            If Trim(reader("Email")) <> "none" Then

                                lenstart = 1

                                For qstart = 1 To Len(Trim(reader("Email")))

                                    If Mid(Trim(reader("Email")), qstart, 1) = ";" Then
                                        Combo1.Items.Add(Mid(Trim(reader("Email")), lenstart, qstart - lenstart))
                                        lenstart = qstart + 1
                                    End If

                                Next qstart

                                If Combo1.Items.Count > 0 Then Combo1.Text = VB6.GetItemString(Combo1, 0)
                            End If

                            Button18.Visible = False
                            Button19.Visible = True
                            Button21.Visible = True
                            Button17.Visible = True

                            ' Once one position in this row matches, the form is filled and the
                            ' scan of this row stops; the While loop still goes on to the next
                            ' row.
                            Exit For
                        End If

                    Next pos1
                End If
            End While
            Finally

            ' Closing the reader before the connection releases the result set first, and both
            ' happen whether or not the loop completed.
            Combo1.EndUpdate()

            reader.Close()
            connection.Close()
            End Try

        End If

        ' AutoComplete is restored only when AutoCompleteSetting is True; otherwise it stays False
        ' from the start of this handler.
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If

    End Sub

End Class
