' Edits the quick-button rows stored in the SQLite table named by TableString when picture boxes
' on the form are clicked: moving a button one place down within MainSubMenu, renaming a button,
' or deleting one and renumbering the rest. Each handler takes the target button's name from one
' of the LblCom labels, calls OpenQuickButtons, then opens its own connection from
' SQLConnectionString and runs its statements in sequence on it. Button order lives in the
' ButtonOrder column, and the move handlers swap two order values through a parked value of 0, so
' their three UPDATE statements depend on running in the written order. After a change reaches the
' database, the handler calls Form1.RefreshQuickButtons and RefreshEditor so both forms redraw
' from the table. Rename and delete first ask the user, through inputbox1 with the shared CnclChck
' flag or through msgboxYN, and leave the table untouched when the user backs out.
Imports System.Data.SQLite

Partial Class Form37
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picture boxes used as click targets, each tied by its handler below to one row label:
    ''' PictureBox20, 24 and 28 move the buttons named in LblCom5 to LblCom7 down; PictureBox6, 7,
    ''' 11, 15, 19, 23 and 27 rename the buttons in LblCom1 to LblCom7; PictureBox3, 10, 14, 18 and
    ''' 22 delete the buttons in LblCom1 to LblCom5.
    ''' </summary>
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Moves the button shown in LblCom5 one place later within MainSubMenu by swapping its
    ''' ButtonOrder with the next higher ButtonOrder in the same SubMenu. The PictureBox24 and
    ''' PictureBox28 handlers repeat these steps for LblCom6 and LblCom7.
    ''' </summary>
    Private Sub PictureBox20_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox20.Click
        ' Shifting the picture box down one pixel, waiting through Pause and shifting it back
        ' gives a pressed look before any database work; the net change to Top is zero.
        PictureBox20.Top = PictureBox20.Top + 1
        Pause(0.04)
        PictureBox20.Top = PictureBox20.Top - 1
        Dim ButtonName As String = LblCom5.Text
        Dim ButtonOrder As Integer
        ' Declared as String, so the numeric MIN result and the fallback 0 are held as text and
        ' converted back when compared with 0 and when bound as a parameter.
        Dim TempButtonOrder As String

        ' OpenQuickButtons runs before this handler builds its own connection and queries
        ' TableString.
        OpenQuickButtons()
        Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

        ' TableString is joined into the SQL text because a table name cannot be bound as a
        ' parameter, while the SubMenu and the trimmed button name go in as parameters.
        Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", connection)
        command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' Only the first matching row is read. If the name occurs more than once in this SubMenu
        ' the others are ignored, and if none match, ButtonOrder keeps its default of 0.
        While reader.Read()
            ButtonOrder = reader.Item("ButtonOrder")
            Exit While
        End While

        ' Taking MIN over orders greater than the current one finds the next button even when the
        ' numbering has gaps: with rows at 3, 5 and 8 and a current order of 3, the result is 5.
        ' With no later row, SQLite returns NULL, which is mapped to 0 below.
        command = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", connection)
        command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
        ' ExecuteScalar runs once for the DBNull test and again to fetch the value, so the MIN
        ' query executes twice on the same connection.
        If IsDBNull(command.ExecuteScalar) Then
            TempButtonOrder = 0
        Else
            TempButtonOrder = command.ExecuteScalar
        End If

        ' A result of 0 means the button is already last in its SubMenu, so no row changes and the
        ' handler goes straight to cleanup and refresh.
        If TempButtonOrder <> 0 Then
            ' First step of a three-step swap through 0: with current 3 and next 5, row 3 becomes
            ' 0, row 5 becomes 3, then row 0 becomes 5. Moving row 5 first would leave two rows at
            ' 3 that the later statements could not tell apart. The swap also assumes no other row
            ' in this SubMenu already holds 0, since the last statement moves every row at 0.
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@TempButtonOrder", 0)
            command.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            command.ExecuteNonQuery()

            ' Second step: the next button takes over the moved button's old order, which is free
            ' now that the moved row is parked at 0.
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            command.Parameters.AddWithValue("@NextButtonOrder", TempButtonOrder)
            command.ExecuteNonQuery()

            ' Final step: the row parked at 0 takes the next button's old order, completing the
            ' swap.
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@NewButtonOrder", TempButtonOrder)
            command.Parameters.AddWithValue("@TempButtonOrder", 0)
            command.ExecuteNonQuery()
        End If

        ' The reader opened for the name lookup stays open through the updates and is closed only
        ' here, together with the connection.
        reader.Close()
        connection.Close()
        ' Both the main form's quick buttons and this form's editor are redrawn so they show the
        ' new order.
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Same move-down routine as the PictureBox20 handler, applied to the button named in LblCom6.
    ''' </summary>
    Private Sub PictureBox24_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox24.Click
        PictureBox24.Top = PictureBox24.Top + 1
        Pause(0.04)
        PictureBox24.Top = PictureBox24.Top - 1
        Dim ButtonName As String = LblCom6.Text
        Dim ButtonOrder As Integer
        Dim TempButtonOrder As String

        OpenQuickButtons()
        Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

        ' The lookup is limited to MainSubMenu so that a button with the same name in another
        ' SubMenu is not picked up.
        Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", connection)
        command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While reader.Read()
            ButtonOrder = reader.Item("ButtonOrder")
            Exit While
        End While

        ' Next order in this SubMenu; for example, orders 1, 2 and 4 with the current button at 2
        ' give 4, and the two rows then trade 2 and 4.
        command = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", connection)
        command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
        ' A NULL here means no later row exists in this SubMenu, and the fallback 0 skips the swap
        ' below.
        If IsDBNull(command.ExecuteScalar) Then
            TempButtonOrder = 0
        Else
            TempButtonOrder = command.ExecuteScalar
        End If

        ' When the LblCom6 name is not found, ButtonOrder is 0 and the MIN finds the smallest
        ' order above 0, say 1. The first update then matches no row, the second moves row 1 to 0
        ' and the third moves it back to 1, so the table ends up as it was.
        If TempButtonOrder <> 0 Then
            ' Parks the current button at 0 so that its order value is free for the next button.
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@TempButtonOrder", 0)
            command.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            command.ExecuteNonQuery()

            ' The next button drops into the current button's old slot.
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            command.Parameters.AddWithValue("@NextButtonOrder", TempButtonOrder)
            command.ExecuteNonQuery()

            ' The parked row receives the next button's former order; after this, each of the two
            ' orders is held by exactly one of the swapped rows again.
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@NewButtonOrder", TempButtonOrder)
            command.Parameters.AddWithValue("@TempButtonOrder", 0)
            command.ExecuteNonQuery()
        End If

        ' Cleanup runs whether or not a swap happened.
        reader.Close()
        connection.Close()
        ' Refreshing after cleanup lets both forms read the committed order from the table.
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Same move-down routine for the button named in LblCom7, the last label any move handler
    ''' reads.
    ''' </summary>
    Private Sub PictureBox28_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox28.Click
        PictureBox28.Top = PictureBox28.Top + 1
        Pause(0.04)
        PictureBox28.Top = PictureBox28.Top - 1
        Dim ButtonName As String = LblCom7.Text
        Dim ButtonOrder As Integer
        Dim TempButtonOrder As String

        OpenQuickButtons()
        Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

        Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", connection)
        command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' Only the first row's ButtonOrder is taken; a missing name leaves it at 0, which the swap
        ' steps below handle as described for the LblCom6 handler.
        While reader.Read()
            ButtonOrder = reader.Item("ButtonOrder")
            Exit While
        End While

        command = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", connection)
        command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
        ' The MIN query runs twice here as well, once for the NULL test and once for the value.
        If IsDBNull(command.ExecuteScalar) Then
            TempButtonOrder = 0
        Else
            TempButtonOrder = command.ExecuteScalar
        End If

        ' The three updates below must stay in this order for the swap through 0 to leave each
        ' order value on a single row.
        If TempButtonOrder <> 0 Then
            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@TempButtonOrder", 0)
            command.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            command.ExecuteNonQuery()

            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            command.Parameters.AddWithValue("@NextButtonOrder", TempButtonOrder)
            command.ExecuteNonQuery()

            command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", connection)
            command.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            command.Parameters.AddWithValue("@NewButtonOrder", TempButtonOrder)
            command.Parameters.AddWithValue("@TempButtonOrder", 0)
            command.ExecuteNonQuery()
        End If

        reader.Close()
        connection.Close()
        ' Redraw both forms from the table after the connection is closed.
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Renames the button shown in LblCom1 to the text the user types. PictureBox7, 11, 15, 19, 23
    ''' and 27 repeat these steps for LblCom2 to LblCom7.
    ''' </summary>
    Private Sub PictureBox6_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox6.Click
        PictureBox6.Top = PictureBox6.Top + 1
        Pause(0.04)
        PictureBox6.Top = PictureBox6.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom1.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ' inputbox1 returns the typed name and reports a cancel through the shared CnclChck flag
        ' rather than through its return value.
        ButtonName = inputbox1(TempText, TempText2)
        ' On cancel the handler clears CnclChck itself before leaving, so the flag is down again
        ' for the next prompt.
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            ' The WHERE clause matches on name alone, with no SubMenu filter, so every row in the
            ' table carrying the old name is renamed. The new name is trimmed, while the old name
            ' is matched exactly as the label shows it.
            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            ' ChangePicture receives the name as typed, not the trimmed value written to the
            ' table.
            Form1.RefreshQuickButtons() : RefreshEditor()
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Rename routine for the button named in LblCom2, the same steps as the PictureBox6 handler.
    ''' </summary>
    Private Sub PictureBox7_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox7.Click
        PictureBox7.Top = PictureBox7.Top + 1
        Pause(0.04)
        PictureBox7.Top = PictureBox7.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom2.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ButtonName = inputbox1(TempText, TempText2)
        ' A cancel shows a message, resets the flag and leaves before OpenQuickButtons or any
        ' database access.
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            ' Every row whose name equals LblCom2's text is updated, whichever SubMenu it belongs
            ' to.
            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Rename routine for the button named in LblCom3.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox11.Click
        PictureBox11.Top = PictureBox11.Top + 1
        Pause(0.04)
        PictureBox11.Top = PictureBox11.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom3.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ButtonName = inputbox1(TempText, TempText2)
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            ' Matching is on the untrimmed label text, so a label with surrounding spaces only
            ' matches a stored name with the same spaces.
            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Rename routine for the button named in LblCom4.
    ''' </summary>
    Private Sub PictureBox15_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox15.Click
        PictureBox15.Top = PictureBox15.Top + 1
        Pause(0.04)
        PictureBox15.Top = PictureBox15.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom4.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ButtonName = inputbox1(TempText, TempText2)
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            ' The table is updated and the connection closed before the forms are refreshed, so
            ' the refresh sees the new name.
            Form1.RefreshQuickButtons() : RefreshEditor()
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Rename routine for the button named in LblCom5.
    ''' </summary>
    Private Sub PictureBox19_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox19.Click
        PictureBox19.Top = PictureBox19.Top + 1
        Pause(0.04)
        PictureBox19.Top = PictureBox19.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom5.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ButtonName = inputbox1(TempText, TempText2)
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            ' One UPDATE renames all matching rows; ButtonOrder is not touched, so the button
            ' keeps its position.
            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Rename routine for the button named in LblCom6.
    ''' </summary>
    Private Sub PictureBox23_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox23.Click
        PictureBox23.Top = PictureBox23.Top + 1
        Pause(0.04)
        PictureBox23.Top = PictureBox23.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom6.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ' The prompt is given an empty second argument.
        ButtonName = inputbox1(TempText, TempText2)
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Rename routine for the button named in LblCom7, the last row label handled.
    ''' </summary>
    Private Sub PictureBox27_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox27.Click
        PictureBox27.Top = PictureBox27.Top + 1
        Pause(0.04)
        PictureBox27.Top = PictureBox27.Top - 1
        Dim ButtonName As String
        Dim TempButtonName As String = LblCom7.Text
        Dim TempText As String = "Enter the desired name for this Button :"
        Dim TempText2 As String = ""
        ButtonName = inputbox1(TempText, TempText2)
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        Else
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", connection)
            command.Parameters.AddWithValue("@NewButtonName", Trim(ButtonName))
            command.Parameters.AddWithValue("@OldButtonName", TempButtonName)
            connection.Open()
            command.ExecuteNonQuery()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
            ' The picture is updated with the name as entered, after both forms have been
            ' refreshed.
            ChangePicture(ButtonName)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the button shown in LblCom1 after confirmation and closes the gap it leaves in
    ''' ButtonOrder. PictureBox10, 14, 18 and 22 repeat these steps for LblCom2 to LblCom5.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox3.Click
        PictureBox3.Top = PictureBox3.Top + 1
        Pause(0.04)
        PictureBox3.Top = PictureBox3.Top - 1
        Dim ButtonName, TempText, TempText2 As String
        Dim ButtonOrder As Integer
        TempText = "Are you sure you would like to DELETE the selected Button?"
        TempText2 = "Yes"
        Dim TempText3 As String = "No"
        Dim BtnDefault As Boolean = False
        ' msgboxYN returns text, and only the exact string "vbYes" goes ahead; any other answer
        ' skips all database work.
        If msgboxYN(TempText, TempText2, TempText3, BtnDefault) = "vbYes" Then
            ButtonName = LblCom1.Text
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            ' Unlike the move handlers, this lookup is by name alone, with no SubMenu filter, and
            ' takes the first matching row's ButtonOrder.
            Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", connection)
            command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            connection.Open()
            Dim reader As SQLiteDataReader = command.ExecuteReader()
            While reader.Read()
                ButtonOrder = reader.Item("ButtonOrder")
                Exit While
            End While
            ' The DELETE is keyed by ButtonOrder, not by name, so it removes every row in the
            ' table holding that order value.
            command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", connection)
            command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = command.ExecuteNonQuery()

            ' Renumbering runs only when a row was actually deleted. With orders 1, 2, 3 and 4 and
            ' order 2 deleted, rows 3 and 4 become 2 and 3, keeping the sequence without a gap.
            If Rows > 0 Then
                command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", connection)
                command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                command.ExecuteNonQuery()
            End If

            ' The lookup reader stays open through the delete and the renumbering and is closed
            ' here with the connection.
            reader.Close()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
        End If
    End Sub

    ''' <summary>
    ''' Delete routine for the button named in LblCom2, the same steps as the PictureBox3 handler.
    ''' </summary>
    Private Sub PictureBox10_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox10.Click
        PictureBox10.Top = PictureBox10.Top + 1
        Pause(0.04)
        PictureBox10.Top = PictureBox10.Top - 1
        Dim ButtonName, TempText, TempText2 As String
        Dim ButtonOrder As Integer
        TempText = "Are you sure you would like to DELETE the selected Button?"
        TempText2 = "Yes"
        Dim TempText3 As String = "No"
        Dim BtnDefault As Boolean = False
        ' Nothing runs unless msgboxYN answers "vbYes".
        If msgboxYN(TempText, TempText2, TempText3, BtnDefault) = "vbYes" Then
            ButtonName = LblCom2.Text
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", connection)
            command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            connection.Open()
            Dim reader As SQLiteDataReader = command.ExecuteReader()
            While reader.Read()
                ButtonOrder = reader.Item("ButtonOrder")
                Exit While
            End While
            ' Every row at the looked-up order is deleted, whatever SubMenu it belongs to.
            command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", connection)
            command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = command.ExecuteNonQuery()

            If Rows > 0 Then
                ' The shift down by one applies to every row above the deleted order across the
                ' whole table.
                command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", connection)
                command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                command.ExecuteNonQuery()
            End If

            reader.Close()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
        End If
    End Sub

    ''' <summary>
    ''' Delete routine for the button named in LblCom3.
    ''' </summary>
    Private Sub PictureBox14_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox14.Click
        PictureBox14.Top = PictureBox14.Top + 1
        Pause(0.04)
        PictureBox14.Top = PictureBox14.Top - 1
        Dim ButtonName, TempText, TempText2 As String
        Dim ButtonOrder As Integer
        TempText = "Are you sure you would like to DELETE the selected Button?"
        TempText2 = "Yes"
        Dim TempText3 As String = "No"
        Dim BtnDefault As Boolean = False
        If msgboxYN(TempText, TempText2, TempText3, BtnDefault) = "vbYes" Then
            ButtonName = LblCom3.Text
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", connection)
            command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            connection.Open()
            Dim reader As SQLiteDataReader = command.ExecuteReader()
            While reader.Read()
                ButtonOrder = reader.Item("ButtonOrder")
                Exit While
            End While
            ' The order value found by name is what decides which rows are deleted.
            command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", connection)
            command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = command.ExecuteNonQuery()

            ' Rows holds the count from the DELETE; a count of 0 leaves the remaining orders as
            ' they are.
            If Rows > 0 Then
                command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", connection)
                command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                command.ExecuteNonQuery()
            End If

            reader.Close()
            connection.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()
        End If
    End Sub

    ''' <summary>
    ''' Delete routine for the button named in LblCom4.
    ''' </summary>
    Private Sub PictureBox18_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox18.Click
        PictureBox18.Top = PictureBox18.Top + 1
        Pause(0.04)
        PictureBox18.Top = PictureBox18.Top - 1
        Dim ButtonName, TempText, TempText2 As String
        Dim ButtonOrder As Integer
        TempText = "Are you sure you would like to DELETE the selected Button?"
        TempText2 = "Yes"
        Dim TempText3 As String = "No"
        Dim BtnDefault As Boolean = False
        If msgboxYN(TempText, TempText2, TempText3, BtnDefault) = "vbYes" Then
            ButtonName = LblCom4.Text
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", connection)
            command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            connection.Open()
            Dim reader As SQLiteDataReader = command.ExecuteReader()
            While reader.Read()
                ButtonOrder = reader.Item("ButtonOrder")
                Exit While
            End While
            command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", connection)
            command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = command.ExecuteNonQuery()

            If Rows > 0 Then
                ' Decrementing every higher order by one fills the slot of the deleted row; for
                ' example, orders 5 and 6 become 4 and 5 after order 4 is removed.
                command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", connection)
                command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                command.ExecuteNonQuery()
            End If

            reader.Close()
            connection.Close()

            ' Both forms are redrawn after the connection is closed.
            Form1.RefreshQuickButtons() : RefreshEditor()
        End If
    End Sub

    ''' <summary>
    ''' Delete routine for the button named in LblCom5, the last label with a delete handler.
    ''' </summary>
    Private Sub PictureBox22_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox22.Click
        PictureBox22.Top = PictureBox22.Top + 1
        Pause(0.04)
        PictureBox22.Top = PictureBox22.Top - 1
        Dim ButtonName, TempText, TempText2 As String
        Dim ButtonOrder As Integer
        TempText = "Are you sure you would like to DELETE the selected Button?"
        TempText2 = "Yes"
        Dim TempText3 As String = "No"
        Dim BtnDefault As Boolean = False
        If msgboxYN(TempText, TempText2, TempText3, BtnDefault) = "vbYes" Then
            ButtonName = LblCom5.Text
            OpenQuickButtons()
            Dim connection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)

            Dim command As SQLiteCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", connection)
            command.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            connection.Open()
            Dim reader As SQLiteDataReader = command.ExecuteReader()
            While reader.Read()
                ButtonOrder = reader.Item("ButtonOrder")
                Exit While
            End While
            ' Removes the rows at the looked-up order before the renumbering below.
            command = New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", connection)
            command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = command.ExecuteNonQuery()

            If Rows > 0 Then
                ' Runs only after a successful delete, so that the orders are not shifted when
                ' nothing was removed.
                command = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", connection)
                command.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                command.ExecuteNonQuery()
            End If

            reader.Close()
            connection.Close()

            ' Redraws the main form's quick buttons and this form's editor from the updated table.
            Form1.RefreshQuickButtons() : RefreshEditor()
        End If
    End Sub
End Class
