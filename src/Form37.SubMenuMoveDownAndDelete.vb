' Reorders and deletes the sub-menu buttons that are stored as rows in the SQLite table named by
' TableString, where each row has a ButtonName and an integer ButtonOrder giving its position.
' Each move-down handler reads the caption of one of Button21 to Button24, looks up that row's
' ButtonOrder and swaps it with the row one position later. Each delete handler asks for
' confirmation, removes one of Button17 to Button24's rows plus its QuickButtons children, then
' closes the gap in the numbering. Every handler calls OpenQuickSubMenuButtons before it queries,
' and ends by calling Form1.RefreshSubMenuButtons and RefreshEditor so both views reread the new
' order.
Imports System.Data.SQLite

Partial Friend Class Form37
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Twelve clickable images: PictureBox48, 52, 56 and 60 move the sub-menus captioned on
    ''' Button21 to Button24 down one place, and PictureBox34 to 62 in steps of four delete the
    ''' sub-menus captioned on Button17 to Button24.
    ''' </summary>
    Friend WithEvents PictureBox60 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox62 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox56 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox58 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox52 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox54 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox46 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Moves the sub-menu captioned on Button21 one position later by exchanging its ButtonOrder
    ''' with the row holding ButtonOrder + 1, using three UPDATEs that share one open connection.
    ''' </summary>
    Private Sub PictureBox48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox48.Click

        ' Nudges the image down one pixel and back after a brief Pause, which gives a visible
        ' pressed effect before the database work starts.
        PictureBox48.Top = PictureBox48.Top + 1
        Pause(0.04)
        PictureBox48.Top = PictureBox48.Top - 1

        Dim ButtonName As String = Button21.Text
        ' Stays at the Integer default of 0 when no row has this name, so the swap below then
        ' targets the row at order 1.
        Dim ButtonOrder As Integer


        ' Called before the connection and query text are built, so anything it prepares is
        ' already in place when TableString and SQLConnectionString are read.
        OpenQuickSubMenuButtons()

        Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

        Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
        ' The caption is trimmed before matching, so a name stored without surrounding spaces
        ' still matches a caption that has them.
        QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        sqlconnection1.Open()
        Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

        ' Only the first matching row is used; if several rows share this name, the loop exits
        ' after reading one of them.
        While QuickreaderTask.Read

            ButtonOrder = QuickreaderTask.Item("ButtonOrder")
            Exit While

        End While

        ' First of three swap steps, which park the next row at order 0 so that two rows never
        ' share a position mid-swap; for ButtonOrder 2, the row at 3 becomes 0, the row at 2
        ' becomes 3, and the row at 0 becomes 2. This relies on no other row already holding 0,
        ' since that row would be moved in the third step too.
        Dim commnd As New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", sqlconnection1)
        commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
        commnd.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim Rows As Integer = commnd.ExecuteNonQuery
        ' Zero rows here means nothing sits one place later, as for the last sub-menu, so the
        ' order is left unchanged.
        If Rows > 0 Then

            ' Second step: the selected row takes the position just vacated by the parked row.
            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            commnd.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            commnd.ExecuteNonQuery()

            ' Third step: the parked row leaves 0 and takes the selected row's old position, which
            ' completes the exchange.
            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
            commnd.ExecuteNonQuery()

        End If

        ' The reader stays open throughout the updates and is closed only here, just before its
        ' connection.
        QuickreaderTask.Close()
        sqlconnection1.Close()

        ' Both refreshes run whether or not a swap happened, so the screens always reflect what is
        ' stored.
        Form1.RefreshSubMenuButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Same exchange as the Button21 handler, applied to the sub-menu captioned on Button22.
    ''' </summary>
    Private Sub PictureBox52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox52.Click

        PictureBox52.Top = PictureBox52.Top + 1
        Pause(0.04)
        PictureBox52.Top = PictureBox52.Top - 1

        Dim ButtonName As String = Button22.Text
        ' Left at 0 if the lookup finds nothing, which makes the swap aim at order 1.
        Dim ButtonOrder As Integer


        OpenQuickSubMenuButtons()

        Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

        Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
        QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        sqlconnection1.Open()
        Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

        While QuickreaderTask.Read

            ButtonOrder = QuickreaderTask.Item("ButtonOrder")
            Exit While

        End While

        ' Parks the successor at order 0; for ButtonOrder 5, the row at 6 becomes 0, the selected
        ' row becomes 6, then the parked row becomes 5.
        Dim commnd As New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", sqlconnection1)
        commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
        commnd.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim Rows As Integer = commnd.ExecuteNonQuery
        ' Skips the other two steps when there is no row after the selected one.
        If Rows > 0 Then

            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            commnd.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            commnd.ExecuteNonQuery()

            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
            commnd.ExecuteNonQuery()

        End If

        QuickreaderTask.Close()
        sqlconnection1.Close()

        ' Redraws the sub-menu buttons and the editor from the updated table.
        Form1.RefreshSubMenuButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Moves the sub-menu captioned on Button23 one place later with the same park-and-swap
    ''' sequence.
    ''' </summary>
    Private Sub PictureBox56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox56.Click

        PictureBox56.Top = PictureBox56.Top + 1
        Pause(0.04)
        PictureBox56.Top = PictureBox56.Top - 1

        Dim ButtonName As String = Button23.Text
        Dim ButtonOrder As Integer


        OpenQuickSubMenuButtons()

        Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

        Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
        QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        sqlconnection1.Open()
        Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

        While QuickreaderTask.Read

            ' The first matching row supplies the current position; any others are ignored.
            ButtonOrder = QuickreaderTask.Item("ButtonOrder")
            Exit While

        End While

        ' Parking at 0 keeps positions distinct while the two rows trade places.
        Dim commnd As New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", sqlconnection1)
        commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
        commnd.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim Rows As Integer = commnd.ExecuteNonQuery
        ' With no successor row, the order is not changed.
        If Rows > 0 Then

            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            commnd.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            commnd.ExecuteNonQuery()

            ' Brings the parked row back to the selected row's former position.
            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
            commnd.ExecuteNonQuery()

        End If

        QuickreaderTask.Close()
        sqlconnection1.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Moves the sub-menu captioned on Button24 one place later using the same three-step exchange.
    ''' </summary>
    Private Sub PictureBox60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox60.Click

        PictureBox60.Top = PictureBox60.Top + 1
        Pause(0.04)
        PictureBox60.Top = PictureBox60.Top - 1

        Dim ButtonName As String = Button24.Text
        Dim ButtonOrder As Integer


        OpenQuickSubMenuButtons()

        Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

        Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
        ' Trimmed caption used as the lookup key, as in the other handlers.
        QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
        sqlconnection1.Open()
        Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

        While QuickreaderTask.Read

            ButtonOrder = QuickreaderTask.Item("ButtonOrder")
            Exit While

        End While

        ' Parks the row at ButtonOrder + 1 at position 0 before the trade.
        Dim commnd As New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", sqlconnection1)
        commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
        commnd.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim Rows As Integer = commnd.ExecuteNonQuery
        ' When the selected row is last, this stays zero and the swap is skipped.
        If Rows > 0 Then

            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            commnd.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            commnd.ExecuteNonQuery()

            commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            commnd.Parameters.AddWithValue("@TempButtonOrder", 0)
            commnd.ExecuteNonQuery()

        End If

        ' The reader and then the connection are closed after all statements on it have run.
        QuickreaderTask.Close()
        sqlconnection1.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Deletes the sub-menu captioned on Button17, the QuickButtons rows filed under it, and then
    ''' renumbers the remaining sub-menus so positions stay contiguous; nothing happens unless the
    ''' user confirms.
    ''' </summary>
    Private Sub PictureBox34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox34.Click

        PictureBox34.Top = PictureBox34.Top + 1
        Pause(0.04)
        PictureBox34.Top = PictureBox34.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        ' Only the exact string "vbYes" from msgboxYN leads to the deletion; any other reply
        ' leaves the data unchanged.
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button17.Text

            ' Remains 0 if no row matches the name, so the delete below then targets whichever row
            ' holds order 0.
            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            ' The name is used only to find the position; the delete itself matches on
            ' ButtonOrder.
            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            ' Removes every row at the looked-up position, not only the named one, so two rows
            ' sharing a position would both be deleted.
            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            ' Child buttons are matched on the untrimmed caption, so only QuickButtons rows whose
            ' SubMenu equals the caption exactly, spaces included, are removed. This runs whether
            ' or not the sub-menu row was found.
            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' Renumbering runs only when a sub-menu row was actually deleted; with orders 1 to 5
            ' and 3 deleted, 4 becomes 3 and 5 becomes 4, leaving 1 to 4 with no gap.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            ' Refreshes run only inside the confirmed branch, since nothing changed otherwise.
            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If

    End Sub

    ''' <summary>
    ''' Deletes the sub-menu captioned on Button18 and its QuickButtons rows after confirmation,
    ''' then closes the gap in ButtonOrder.
    ''' </summary>
    Private Sub PictureBox38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.Click

        PictureBox38.Top = PictureBox38.Top + 1
        Pause(0.04)
        PictureBox38.Top = PictureBox38.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        ' Declining the prompt skips all database work and both refreshes.
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button18.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            ' Deletes by position, so whatever row holds the looked-up order is removed.
            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            ' Clears the child buttons filed under this sub-menu's caption, exactly as written on
            ' Button18.
            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' Shifts every later position down by one, but only when a row was removed; otherwise
            ' the numbering is left alone.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If
    End Sub

    ''' <summary>
    ''' Confirmed deletion of the sub-menu captioned on Button19, its children in QuickButtons, and
    ''' renumbering of the positions after it.
    ''' </summary>
    Private Sub PictureBox42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox42.Click

        PictureBox42.Top = PictureBox42.Top + 1
        Pause(0.04)
        PictureBox42.Top = PictureBox42.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button19.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            ' The reader is opened before the deletes and stays open until the end of the branch.
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            ' The position read above selects the row to remove.
            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' For orders 1 to 4 with 1 deleted, the later rows become 1, 2 and 3.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If
    End Sub

    ''' <summary>
    ''' Confirmed deletion of the sub-menu captioned on Button20, followed by removal of its
    ''' QuickButtons rows and renumbering.
    ''' </summary>
    Private Sub PictureBox46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox46.Click

        PictureBox46.Top = PictureBox46.Top + 1
        Pause(0.04)
        PictureBox46.Top = PictureBox46.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button20.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ' The first row found for the trimmed name gives the position to remove.
                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            ' Runs even if the sub-menu lookup found nothing, since it matches on the caption
            ' alone.
            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' Closing the gap keeps positions consecutive, which the move-down handlers depend on
            ' when they look for the row at ButtonOrder + 1.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If
    End Sub

    ''' <summary>
    ''' Confirmed deletion of the sub-menu captioned on Button21, the same caption the PictureBox48
    ''' move-down handler works on.
    ''' </summary>
    Private Sub PictureBox50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox50.Click

        PictureBox50.Top = PictureBox50.Top + 1
        Pause(0.04)
        PictureBox50.Top = PictureBox50.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button21.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ' Takes the position from the first matching row and stops reading.
                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            ' Removes the QuickButtons rows whose SubMenu equals the Button21 caption.
            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' Later rows move down one position only when the sub-menu row was deleted.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If
    End Sub

    ''' <summary>
    ''' Confirmed deletion of the sub-menu captioned on Button22, whose move-down control is
    ''' PictureBox52.
    ''' </summary>
    Private Sub PictureBox54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox54.Click

        PictureBox54.Top = PictureBox54.Top + 1
        Pause(0.04)
        PictureBox54.Top = PictureBox54.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button22.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            ' The position read from the lookup decides which row is deleted.
            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' With orders 1 to 3 and 3 deleted, no rows are greater, so the update changes
            ' nothing.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If
    End Sub

    ''' <summary>
    ''' Confirmed deletion of the sub-menu captioned on Button23, whose move-down control is
    ''' PictureBox56.
    ''' </summary>
    Private Sub PictureBox58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox58.Click

        PictureBox58.Top = PictureBox58.Top + 1
        Pause(0.04)
        PictureBox58.Top = PictureBox58.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button23.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            ' Deletes the row at the looked-up position, which is 0 if the name was not found.
            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' Renumbers the rows after the removed one so no gap is left in the order.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If

    End Sub

    ''' <summary>
    ''' Confirmed deletion of the sub-menu captioned on Button24, whose move-down control is
    ''' PictureBox60.
    ''' </summary>
    Private Sub PictureBox62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox62.Click

        PictureBox62.Top = PictureBox62.Top + 1
        Pause(0.04)
        PictureBox62.Top = PictureBox62.Top - 1

        Dim msg As String = "Are you sure you would like to DELETE the selected sub-menu and all of the buttons that potentially belong to it?"
        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            Dim ButtonName As String = Button24.Text

            Dim ButtonOrder As Integer

            OpenQuickSubMenuButtons()

            Dim sqlconnection1 As New SQLiteConnection(SQLConnectionString)

            Dim QuickselectTask As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", sqlconnection1)
            ' Lookup by trimmed caption, as in every handler here.
            QuickselectTask.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))
            sqlconnection1.Open()
            Dim QuickreaderTask As SQLiteDataReader = QuickselectTask.ExecuteReader

            While QuickreaderTask.Read

                ButtonOrder = QuickreaderTask.Item("ButtonOrder")
                Exit While

            End While

            Dim commnd As New SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", sqlconnection1)
            commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
            Dim Rows As Integer = commnd.ExecuteNonQuery()

            ' Removes the child buttons filed under the Button24 caption.
            commnd = New SQLiteCommand("DELETE FROM QuickButtons WHERE SubMenu = @SubMenu", sqlconnection1)
            commnd.Parameters.AddWithValue("@SubMenu", ButtonName)
            commnd.ExecuteNonQuery()

            ' Decrements every later position so the remaining sub-menus stay numbered without
            ' gaps.
            If Rows > 0 Then
                commnd = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", sqlconnection1)
                commnd.Parameters.AddWithValue("@ButtonOrder", ButtonOrder)
                commnd.ExecuteNonQuery()
            End If

            QuickreaderTask.Close()
            sqlconnection1.Close()

            ' Redraws Form1's sub-menu buttons and this form's editor from the reduced table.
            Form1.RefreshSubMenuButtons() : RefreshEditor()

        End If
    End Sub

End Class
