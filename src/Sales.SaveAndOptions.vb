' Saves a named automated sale from the Sales form into SQLite, and runs the option and reset
' controls around it. The save handler first validates the chosen discount option. It then scans
' the sales table for the name and either replaces that sale's rows or inserts new ones, tagging
' inventory items and classes and writing the eligible dates, times and weekdays. Each table is
' picked by an Open... call placed before the commands that build SQL from TableString, so those
' calls must stay ahead of the statements they feed. Selection state lives in paired image
' controls whose Visible flags act as checked or selected markers, and the reset handler returns
' them all to their defaults after a save.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SQLite

Partial Friend Class Sales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the sale named in Combo2, which must not be empty or the placeholder text once
    ''' trimmed. A case-insensitive scan picks between the replace path (found) and the add path.
    ''' Every numeric check runs before any write, so a rejected entry leaves the database
    ''' untouched.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim SaleBuyQty As String
        Dim SalePercentageOff As String
        ' One counter serves every list loop below; each loop restarts it at 0.
        Dim ItemCounter As Integer
        Dim NewSQLConnection As SQLiteConnection
        Dim DBReader As SQLiteDataReader
        Dim DBCommand As SQLiteCommand

        ' Moves the button down one pixel and back with a Pause in between, so the click looks
        ' like a press; Button20 and Button19 do the same.
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        ' Trim makes a name made only of spaces count as empty. The placeholder string must match
        ' exactly what Button20_Click writes to Combo2, or the unchanged prompt would be saved as
        ' a sale name.
        If Trim(Combo2.Text) <> "Name a New or Select an Existing Sale" And Trim(Combo2.Text) <> "" Then
            ' found is cleared before the scan so the result of an earlier click cannot carry
            ' over.
            found = False
            ' The reader below runs SqlCommandString as it stands after this call, and each row it
            ' returns must carry a SaleName column.
            OpenAutomatedSales() 'looks for the whether a coupon with this name already exists in the database
            NewSQLConnection = New SQLiteConnection(SQLConnectionString)
            DBCommand = New SQLiteCommand(SqlCommandString, NewSQLConnection)
            NewSQLConnection.Open()
            DBReader = DBCommand.ExecuteReader
            While DBReader.Read
                ' Both sides are trimmed and upper-cased, so a typed " summer sale" matches a
                ' stored "Summer Sale". The later DELETE uses COLLATE NOCASE so that it removes
                ' the same rows this scan matched.
                If UCase(Trim(Combo2.Text)) = UCase(Trim(DBReader("SaleName").ToString)) Then
                    found = True
                    Exit While
                End If
            End While
            ' The reader is closed before its connection, and the writes further down open a
            ' connection of their own.
            DBReader.Close()
            NewSQLConnection.Close()


            ' Only options 3, 4 and 5 take typed values, so only they are validated; options 1 and
            ' 2 store fixed numbers. IsNumeric rejects "abc" first, and Val then reads the number,
            ' so "12.5" passes the range check.
            If ImgOpt3.Visible = True Then
                If IsNumeric(TextBox2.Text) = True Then
                    ' The accepted range is above 0 and up to 100: "100" passes, while "0", "-5"
                    ' and "150" fail. Each failure clears the box, focuses it and leaves with Exit
                    ' Sub before any database work.
                    If Val(TextBox2.Text) <= 0 Or Val(TextBox2.Text) > 100 Then
                        MsgBox("Your percentage number is off bounds [acceptable limits are above 0 and up to 100]", MsgBoxStyle.Critical, "Error")
                        TextBox2.Text = ""
                        TextBox2.Focus()
                        Exit Sub
                    End If
                Else
                    MsgBox("The percentage OFF value needs to be numeric [a number]", MsgBoxStyle.Critical, "Error")
                    TextBox2.Text = ""
                    TextBox2.Focus()
                    Exit Sub
                End If
            ElseIf ImgOpt4.Visible = True Then
                If IsNumeric(TextBox3.Text) = True Then
                    ' The quantity only has to be non-negative, so "0" passes here. The percentage
                    ' in Text10 is then held to the same above-0, up-to-100 rule as option 3.
                    If Val(TextBox3.Text) < 0 Then
                        MsgBox("The required quantity of purchased items cannot be a negative number", MsgBoxStyle.Critical, "Error")
                        TextBox3.Text = ""
                        TextBox3.Focus()
                        Exit Sub
                    End If

                    If IsNumeric(Text10.Text) = True Then
                        If Val(Text10.Text) <= 0 Or Val(Text10.Text) > 100 Then
                            MsgBox("Your percentage number is off bounds [acceptable limits are above 0 and up to 100]", MsgBoxStyle.Critical, "Error")
                            Text10.Text = ""
                            Text10.Focus()
                            Exit Sub
                        End If
                    Else
                        MsgBox("The percentage OFF value needs to be numeric [a number]", MsgBoxStyle.Critical, "Error")
                        Text10.Text = ""
                        Text10.Focus()
                        Exit Sub
                    End If
                Else
                    MsgBox("The required quantity of purchased items needs to be numeric value [a number]", MsgBoxStyle.Critical, "Error")
                    TextBox3.Text = ""
                    TextBox3.Focus()
                    Exit Sub
                End If
            ElseIf ImgOpt5.Visible = True Then
                If IsNumeric(TextBox1.Text) = True Then
                    If Val(TextBox1.Text) <= 0 Or Val(TextBox1.Text) > 100 Then
                        MsgBox("Your percentage number is off bounds [acceptable limits are above 0 and up to 100]", MsgBoxStyle.Critical, "Error")
                        TextBox1.Text = ""
                        TextBox1.Focus()
                        Exit Sub
                    End If
                Else
                    MsgBox("The percentage OFF value needs to be numeric [a number]", MsgBoxStyle.Critical, "Error")
                    TextBox1.Text = ""
                    TextBox1.Focus()
                    Exit Sub
                End If
            End If


            ' Replace path: the sale already exists, so each dependent table is cleared for this
            ' name and written again from the form.
            If found = True Then
                'this is the instruction to be used to update the coupon in the Sales table
                If ImgOpt1.Visible = True Then
                    ' The first visible ImgOpt in the chain sets the stored pair: option 1 is buy
                    ' 1 at 50, option 2 is buy 1 at 100, option 3 is buy 1 at the TextBox2
                    ' percentage, option 4 is the TextBox3 quantity at the Text10 percentage, and
                    ' option 5 is quantity 0 at the TextBox1 percentage. Both values are stored as
                    ' text, so option 4 with 3 and 25 gives BuyQty "3" and GetPercentageOff "25".
                    SaleBuyQty = "1"
                    SalePercentageOff = "50"
                ElseIf ImgOpt2.Visible = True Then
                    SaleBuyQty = "1"
                    SalePercentageOff = "100"
                ElseIf ImgOpt3.Visible = True Then
                    SaleBuyQty = "1"
                    SalePercentageOff = TextBox2.Text
                ElseIf ImgOpt4.Visible = True Then
                    SaleBuyQty = TextBox3.Text
                    SalePercentageOff = Text10.Text
                ElseIf ImgOpt5.Visible = True Then
                    SaleBuyQty = "0"
                    SalePercentageOff = TextBox1.Text
                End If


                ' After this call TableString names the sales table. The sale row is deleted and
                ' inserted again rather than updated, which leaves one row for this name holding
                ' the new quantity and percentage.
                OpenAutomatedSales()
                NewSQLConnection = New SQLiteConnection(SQLConnectionString)
                DBCommand = New SQLiteCommand(SqlCommandString, NewSQLConnection)
                NewSQLConnection.Open()
                ' COLLATE NOCASE lets the delete catch the stored row even when its case differs
                ' from the typed name, in line with the case-insensitive scan above.
                Dim cmd As SQLiteCommand = New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName COLLATE NOCASE", NewSQLConnection)
                cmd.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd.ExecuteNonQuery()
                Dim cmd1 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName, BuyQty, GetPercentageOff) VALUES (@SaleName, @BuyQty, @GetPercentageOff)", NewSQLConnection)
                cmd1.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd1.Parameters.AddWithValue("@BuyQty", SaleBuyQty)
                cmd1.Parameters.AddWithValue("@GetPercentageOff", SalePercentageOff)
                cmd1.ExecuteNonQuery()
                'Add new record UPDATE the items to become selected for sale
                OpenInventory()
                ' Every inventory row tagged with this sale is first reset to 'none', so items or
                ' classes removed from List5 or List4 lose the sale. The two loops below then tag
                ' the current selection, which is why they must come after this reset and not
                ' before it.
                Dim cmd2 As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET AutomatedSale = 'none' WHERE AutomatedSale = @SaleName COLLATE NOCASE", NewSQLConnection)
                cmd2.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd2.ExecuteNonQuery()

                ' Each List5 entry is trimmed and upper-cased before it is compared with ItemID.
                ' The comparison has no NOCASE, so it matches stored IDs written in upper case
                ' unless the column declares another collation. An empty list gives 0 To -1, and
                ' the body never runs.
                For ItemCounter = 0 To List5.Items.Count - 1
                    Dim cmd3 As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET AutomatedSale = @SaleName WHERE ItemID = @ItemId", NewSQLConnection)
                    cmd3.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd3.Parameters.AddWithValue("@ItemId", UCase(Trim(VB6.GetItemString(List5, ItemCounter))))
                    cmd3.ExecuteNonQuery()
                Next ItemCounter

                ' Tags every inventory row whose Class equals an upper-cased List4 entry, so one
                ' entry can put many items on sale at once.
                For ItemCounter = 0 To List4.Items.Count - 1
                    Dim cmd4 As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET AutomatedSale = @SaleName WHERE Class = @SaleClass", NewSQLConnection)
                    cmd4.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd4.Parameters.AddWithValue("@SaleClass", UCase(Trim(VB6.GetItemString(List4, ItemCounter))))
                    cmd4.ExecuteNonQuery()
                Next ItemCounter
                'Update the database by deleting previous sale options
                'NEXT UPDATE the dates someone may want the program to automatically update the coupons it needs to
                OpenAutomatedSalesDate()
                ' After OpenAutomatedSalesDate, TableString names the date table. This sale's old
                ' dates are removed first, so the loop leaves exactly the dates now listed in
                ' List2.
                Dim cmd5 As SQLiteCommand = New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName COLLATE NOCASE", NewSQLConnection)
                cmd5.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd5.ExecuteNonQuery()
                'this piece of code writes down the dates that are elligible for coupons
                For ItemCounter = 0 To List2.Items.Count - 1
                    ' Inserts one row for each List2 entry, trimmed and stored as the text shown
                    ' in the list; an entry listed twice becomes two rows.
                    Dim cmd6 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDate) VALUES (@SaleName,@SaleDate)", NewSQLConnection)
                    cmd6.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd6.Parameters.AddWithValue("@SaleDate", Trim(VB6.GetItemString(List2, ItemCounter)))
                    cmd6.ExecuteNonQuery()
                Next ItemCounter

                'END of the update date part

                'NEXT UPDATE the time that should be automatically set in the Sales and Inventory table for the specific items and the date frames
                'this piece of code writes down the time ranges that an item is elligible for a sale
                OpenAutomatedSalesTime()
                ' The same delete-then-insert pattern, applied to the time ranges held in List3.
                Dim cmd7 As SQLiteCommand = New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName COLLATE NOCASE", NewSQLConnection)
                cmd7.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd7.ExecuteNonQuery()
                For ItemCounter = 0 To List3.Items.Count - 1
                    Dim cmd8 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleTime) VALUES (@SaleName,@SaleTime)", NewSQLConnection)
                    cmd8.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd8.Parameters.AddWithValue("@SaleTime", Trim(VB6.GetItemString(List3, ItemCounter)))
                    cmd8.ExecuteNonQuery()
                Next ItemCounter
                'END of the time part
                'START of the day part
                OpenAutomatedSalesDay()
                ' Clears this sale's weekdays. The seven checks below then insert one row for each
                ' visible ImgChk, from ImgChk5 for Monday through ImgChk11 for Sunday. If none is
                ' checked, the sale keeps no weekday rows.
                Dim cmd9 As SQLiteCommand = New SQLiteCommand("DELETE FROM " & TableString & " WHERE SaleName = @SaleName COLLATE NOCASE", NewSQLConnection)
                cmd9.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd9.ExecuteNonQuery()
                'the elligible days.....
                If ImgChk5.Visible = True Then
                    ' As with the options, a day counts as checked when its ImgChk image is the
                    ' visible one of its pair.
                    Dim cmd10 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd10.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd10.Parameters.AddWithValue("@SaleDay", "Monday")
                    cmd10.ExecuteNonQuery()


                End If
                If ImgChk6.Visible = True Then
                    Dim cmd11 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd11.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd11.Parameters.AddWithValue("@SaleDay", "Tuesday")
                    cmd11.ExecuteNonQuery()
                End If

                If ImgChk7.Visible = True Then
                    Dim cmd12 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd12.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd12.Parameters.AddWithValue("@SaleDay", "Wednesday")
                    cmd12.ExecuteNonQuery()
                End If

                If ImgChk8.Visible = True Then
                    Dim cmd13 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd13.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd13.Parameters.AddWithValue("@SaleDay", "Thursday")
                    cmd13.ExecuteNonQuery()
                End If

                If ImgChk9.Visible = True Then
                    Dim cmd14 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd14.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd14.Parameters.AddWithValue("@SaleDay", "Friday")
                    cmd14.ExecuteNonQuery()
                End If

                If ImgChk10.Visible = True Then
                    Dim cmd15 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd15.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd15.Parameters.AddWithValue("@SaleDay", "Saturday")
                    cmd15.ExecuteNonQuery()
                End If

                If ImgChk11.Visible = True Then
                    Dim cmd16 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd16.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd16.Parameters.AddWithValue("@SaleDay", "Sunday")
                    cmd16.ExecuteNonQuery()
                End If


                'END of the day part
                NewSQLConnection.Close()


            Else

                ' Add path: this block maps the options to values the same way as the replace
                ' path, so the two blocks must be changed together.
                If ImgOpt1.Visible = True Then
                    SaleBuyQty = "1"
                    SalePercentageOff = "50"
                ElseIf ImgOpt2.Visible = True Then
                    SaleBuyQty = "1"
                    SalePercentageOff = "100"
                ElseIf ImgOpt3.Visible = True Then
                    SaleBuyQty = "1"
                    SalePercentageOff = TextBox2.Text
                ElseIf ImgOpt4.Visible = True Then
                    SaleBuyQty = TextBox3.Text
                    SalePercentageOff = Text10.Text
                ElseIf ImgOpt5.Visible = True Then
                    SaleBuyQty = "0"
                    SalePercentageOff = TextBox1.Text
                End If

                'if not found then ADD this sale
                OpenAutomatedSales()
                ' Opens a fresh connection for the add path; every INSERT and UPDATE below runs on
                ' it.
                NewSQLConnection = New SQLiteConnection(SQLConnectionString)
                NewSQLConnection.Open()
                ' No delete comes first here, since the scan found no sale with this name in any
                ' letter case.
                Dim cmd17 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName, BuyQty, GetPercentageOff) VALUES (@SaleName, @BuyQty, @GetPercentageOff)", NewSQLConnection)
                cmd17.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                cmd17.Parameters.AddWithValue("@BuyQty", SaleBuyQty)
                cmd17.Parameters.AddWithValue("@GetPercentageOff", SalePercentageOff)
                cmd17.ExecuteNonQuery()
                'Add new record UPDATE the items to become selected for sale
                OpenInventory()
                ' Tags the selected items and then the selected classes. No reset to 'none'
                ' happens on this path, so only rows that match List5 or List4 change.
                For ItemCounter = 0 To List5.Items.Count - 1
                    Dim cmd18 As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET AutomatedSale = @SaleName WHERE ItemID = @ItemId", NewSQLConnection)
                    cmd18.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd18.Parameters.AddWithValue("@ItemId", UCase(Trim(VB6.GetItemString(List5, ItemCounter))))
                    cmd18.ExecuteNonQuery()
                Next ItemCounter

                For ItemCounter = 0 To List4.Items.Count - 1
                    Dim cmd19 As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET AutomatedSale = @SaleName WHERE Class = @SaleClass", NewSQLConnection)
                    cmd19.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd19.Parameters.AddWithValue("@SaleClass", UCase(Trim(VB6.GetItemString(List4, ItemCounter))))
                    cmd19.ExecuteNonQuery()
                Next ItemCounter
                'NEXT UPDATE the dates someone may want the program to automatically update the coupons it needs to
                OpenAutomatedSalesDate()
                'this piece of code writes down the dates that are elligible for coupons
                For ItemCounter = 0 To List2.Items.Count - 1
                    ' Writes one date row for each List2 entry, in the table chosen by
                    ' OpenAutomatedSalesDate.
                    Dim cmd20 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDate) VALUES (@SaleName,@SaleDate)", NewSQLConnection)
                    cmd20.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd20.Parameters.AddWithValue("@SaleDate", Trim(VB6.GetItemString(List2, ItemCounter)))
                    cmd20.ExecuteNonQuery()
                Next ItemCounter
                'END of the update date part
                'NEXT UPDATE the time that should be automatically set in the Sales and Inventory table for the specific items and the date frames
                'this piece of code writes down the time ranges that an item is elligible for a sale
                OpenAutomatedSalesTime()
                DBCommand = New SQLiteCommand(SqlCommandString, NewSQLConnection)
                For ItemCounter = 0 To List3.Items.Count - 1
                    ' Writes one time row for each List3 entry, in the table chosen by
                    ' OpenAutomatedSalesTime.
                    Dim cmd21 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleTime) VALUES (@SaleName,@SaleTime)", NewSQLConnection)
                    cmd21.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd21.Parameters.AddWithValue("@SaleTime", Trim(VB6.GetItemString(List3, ItemCounter)))
                    cmd21.ExecuteNonQuery()
                Next ItemCounter
                'END of the time part
                'START of the day part
                OpenAutomatedSalesDay()
                DBCommand = New SQLiteCommand(SqlCommandString, NewSQLConnection)
                'the elligible days.....
                If ImgChk5.Visible = True Then
                    ' Checked weekdays are written here in the same way as on the replace path,
                    ' one row per visible ImgChk.
                    Dim cmd22 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd22.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd22.Parameters.AddWithValue("@SaleDay", "Monday")
                    cmd22.ExecuteNonQuery()
                End If
                If ImgChk6.Visible = True Then
                    Dim cmd23 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd23.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd23.Parameters.AddWithValue("@SaleDay", "Tuesday")
                    cmd23.ExecuteNonQuery()
                End If
                If ImgChk7.Visible = True Then
                    Dim cmd24 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd24.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd24.Parameters.AddWithValue("@SaleDay", "Wednesday")
                    cmd24.ExecuteNonQuery()
                End If
                If ImgChk8.Visible = True Then
                    Dim cmd25 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd25.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd25.Parameters.AddWithValue("@SaleDay", "Thursday")
                    cmd25.ExecuteNonQuery()
                End If
                If ImgChk9.Visible = True Then
                    Dim cmd26 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd26.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd26.Parameters.AddWithValue("@SaleDay", "Friday")
                    cmd26.ExecuteNonQuery()
                End If
                If ImgChk10.Visible = True Then
                    Dim cmd27 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd27.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd27.Parameters.AddWithValue("@SaleDay", "Saturday")
                    cmd27.ExecuteNonQuery()
                End If
                If ImgChk11.Visible = True Then
                    Dim cmd28 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (SaleName,SaleDay) VALUES (@SaleName,@SaleDay)", NewSQLConnection)
                    cmd28.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
                    cmd28.Parameters.AddWithValue("@SaleDay", "Sunday")
                    cmd28.ExecuteNonQuery()
                End If

                'END of the day part
                NewSQLConnection.Close()
                ' Adds the name exactly as typed, without Trim, so it can be picked from Combo2
                ' right away. The replace path adds nothing, since that name is already listed.
                Combo2.Items.Add(Combo2.Text)
            End If
            ' Shown once either path has finished. Button20_Click then resets the form and
            ' restores Combo2's placeholder, so a second click saves nothing until a name is
            ' entered again.
            MsgBox("Info updated succesfully!", MsgBoxStyle.Information, "Information")
            'RESET everything
            Button20_Click(Button20, New System.EventArgs())

        Else
            ' Reached when the name is blank or still the placeholder; no database work is done.
            MsgBox("Please input the name of the coupon here!", MsgBoxStyle.Critical, "Error")
            Combo2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The five ImgOpt/ImgUnOpt pairs act as one radio group. Each handler shows its own selected
    ''' image, hides its own unselected one and sets the other four pairs back to unselected, so
    ''' after any click exactly one ImgOpt is visible. The save handler reads that visibility
    ''' through its ElseIf chains.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True


    End Sub

    ''' <summary>
    ''' Selects option 2, which the save handler stores as a fixed buy 1 at 100 percent off.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt2.Click
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True
    End Sub

    ''' <summary>
    ''' Selects option 3, whose percentage is read from TextBox2 and checked before saving.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True
    End Sub

    ''' <summary>
    ''' Selects option 4, which takes a quantity from TextBox3 and a percentage from Text10.
    ''' </summary>
    Private Sub ImgUnOpt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt4.Click
        ImgOpt4.Visible = True
        ImgUnOpt4.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True
    End Sub

    ''' <summary>
    ''' Selects option 5, which is saved with quantity 0 and the percentage from TextBox1.
    ''' </summary>
    Private Sub ImgUnOpt5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt5.Click
        ImgOpt5.Visible = True
        ImgUnOpt5.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
    End Sub

    ''' <summary>
    ''' Puts the form back in its blank state; the save handler also calls it after a successful
    ''' save. It empties the four lists, resets the date and time boxes, unchecks all eleven check
    ''' pairs, puts "0" in the option fields and selects option 1 through that option's own handler.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1

        ' Leaves Button18, the save button, visible and hides Button21 and Button17.
        Button18.Visible = True
        Button21.Visible = False
        Button17.Visible = False

        List2.Items.Clear()
        List3.Items.Clear()
        List4.Items.Clear()
        List5.Items.Clear()

        ' Today is turned into text in the current culture's short date format.
        Text6.Text = Today
        Text1.Text = Today
        Text2.Text = "00"
        Text7.Text = "00"
        Text9.Text = "00"
        Text8.Text = "00"

        ' ImgChk1 to ImgChk4 are reset here along with the seven weekday pairs, ImgChk5 to
        ' ImgChk11, that the save handler reads.
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True

        ImgChk5.Visible = False
        ImgUnChk5.Visible = True
        ImgChk6.Visible = False
        ImgUnChk6.Visible = True
        ImgChk7.Visible = False
        ImgUnChk7.Visible = True
        ImgChk8.Visible = False
        ImgUnChk8.Visible = True
        ImgChk9.Visible = False
        ImgUnChk9.Visible = True
        ImgChk10.Visible = False
        ImgUnChk10.Visible = True
        ImgChk11.Visible = False
        ImgUnChk11.Visible = True

        ' "0" fails the above-0 percentage check, so a user who picks option 3, 4 or 5 must enter
        ' a real value before saving.
        TextBox1.Text = "0"
        TextBox2.Text = "0"
        TextBox3.Text = "0"
        Text10.Text = "0"

        ' Calling the handler, rather than setting the flags one by one, leaves option 1 selected
        ' and the other four shown as unselected.
        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())

        ' This placeholder must match the string the save handler tests, or saving with the prompt
        ' unchanged would create a sale named with that text.
        Combo2.Text = "Name a New or Select an Existing Sale"
        Combo1.Text = "Select a Class"
        Combo3.Text = "Select an Item/Service"


    End Sub

    ''' <summary>
    ''' Closes the form once the press animation has run.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        Close()
    End Sub

    ''' <summary>
    ''' Runs the Command4 click handler once for each class in Combo1. Before each call, Combo1's
    ''' text is set to that class so the handler sees it as the current choice. The placeholder is
    ''' put back at the end.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A Short holds up to 32767, which limits the loop to that many classes. With an empty
        ' Combo1, 0 To -1 runs nothing and only the placeholder is reset.
        Dim ItemCounter As Short

        For ItemCounter = 0 To Combo1.Items.Count - 1
            Combo1.Text = VB6.GetItemString(Combo1, ItemCounter)
            Command4_Click(Command4, New System.EventArgs())
        Next ItemCounter
        Combo1.Text = "Select a Class"
    End Sub
End Class
