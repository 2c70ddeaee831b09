' Lets the user reorder sub-menu entries stored in an SQLite table by clicking arrow picture boxes
' beside eight buttons. Each click handler finds the row whose ButtonName equals its button's
' trimmed text, reads that row's ButtonOrder, and swaps it with a neighbouring position. The swap
' is a three-step update that parks one row at order 0. The up handlers swap with ButtonOrder - 1
' and act only when the order is above 1. The down handlers swap with ButtonOrder + 1 and finish
' only when a row already sits there; every handler then calls Form1.RefreshSubMenuButtons and
' RefreshEditor after closing its connection.
#Region " Imports "

Imports System.Data.SQLite

#End Region

Partial Friend Class Form37
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Text of each of Button17 to Button24 is the key the handlers match against the
    ''' ButtonName column, after trimming; a label that matches no row leaves ButtonOrder at 0.
    ''' </summary>
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    ''' <summary>
    ''' PictureBox61, 57, 53 and 49 are the move-up arrows for Button24, 23, 22 and 21, each
    ''' swapping that button's row with the row one position earlier.
    ''' </summary>
    Friend WithEvents PictureBox61 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox57 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox53 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox49 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' In each pair PictureBox44/45, 40/41, 36/37 and 32/33, the odd-numbered box moves the
    ''' matching button (Button20, 19, 18, 17) up and the even-numbered box moves it down.
    ''' </summary>
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox45 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox

#Region " Movements "

    Private Sub PictureBox33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox33.Click

        ' Shifts the arrow down one pixel and back around the Pause call, so the click shows
        ' before the database work starts.
        PictureBox33.Top = PictureBox33.Top + 1 : Pause(0.04) : PictureBox33.Top = PictureBox33.Top - 1

        ' The label is read before OpenQuickSubMenuButtons runs, so the lookup uses the text
        ' Button17 showed at the moment of the click.
        Dim ButtonName As String = Button17.Text : OpenQuickSubMenuButtons()

        ' A new connection is made for each click and closed at the end of the handler; nothing is
        ' kept between clicks.
        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        ' The name is passed as a parameter, while TableString is joined into the SQL text, so
        ' every statement in this handler targets whatever table TableString names at click time.
        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        ' ButtonOrder starts at 0 and keeps that value if no row matches the name.
        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader : Dim ButtonOrder As Integer

        ' Only the first matching row is read; if several rows share this name, the others are
        ' ignored.
        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' Position 1 is the top, so a row already there, or a name with no row (order 0), is left
        ' alone.
        If ButtonOrder > 1 Then

            ' Step one parks the selected row at order 0, freeing its slot so the next update does
            ' not catch both rows at once. Because step three moves every row at 0, no real entry
            ' may use ButtonOrder 0.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            ' Step two moves the row above (ButtonOrder - 1) into the vacated slot. Each WHERE
            ' matches on ButtonOrder alone, so all rows in the table that share that order move
            ' together.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            ' Step three takes the parked row from 0 to ButtonOrder - 1. With order 3: the row at
            ' 3 goes to 0, the row at 2 goes to 3, then the row at 0 goes to 2, so the two rows
            ' have traded places.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        ' The reader stays open while the updates run on the same connection; it is closed only
        ' here, just before the connection.
        SQLReader.Close()
        SQLConnection.Close()

        ' The refresh calls run only after all three updates have finished and the connection is
        ' closed.
        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox37.Click

        PictureBox37.Top = PictureBox37.Top + 1 : Pause(0.04) : PictureBox37.Top = PictureBox37.Top - 1

        ' Same move-up routine as PictureBox33_Click, keyed on Button18's trimmed text.
        Dim ButtonName As String = Button18.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader : Dim ButtonOrder As Integer

        ' The loop reads one row at most; a missing name skips the assignment and leaves the order
        ' at 0.
        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' With order 1 there is no earlier slot, and order 0 means no row was found, so both cases
        ' skip the swap.
        If ButtonOrder > 1 Then

            ' For ButtonOrder 2 the sequence is: the row at 2 goes to 0, the row at 1 goes to 2,
            ' then the row at 0 goes to 1.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        SQLReader.Close()
        SQLConnection.Close()

        ' Refreshes happen whether or not a swap took place, so a click on the top entry still
        ' triggers them.
        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox41.Click

        PictureBox41.Top = PictureBox41.Top + 1 : Pause(0.04) : PictureBox41.Top = PictureBox41.Top - 1

        ' Move-up handler for Button19, identical in logic to the Button17 and Button18 versions.
        Dim ButtonName As String = Button19.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader : Dim ButtonOrder As Integer

        ' The value read is assigned to an Integer, which feeds the comparisons and the arithmetic
        ' below.
        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' Only orders 2 and higher have a predecessor to trade with.
        If ButtonOrder > 1 Then

            ' Using 0 as the parking value relies on real orders starting at 1, which the guard
            ' above also assumes.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            ' With ButtonOrder 5, the row parked at 0 ends at 4 while the former row at 4 now
            ' holds 5.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        SQLReader.Close()
        SQLConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox45.Click

        PictureBox45.Top = PictureBox45.Top + 1 : Pause(0.04) : PictureBox45.Top = PictureBox45.Top - 1

        ' Move-up handler for Button20; the lookup and swap follow the same sequence as the other
        ' up arrows.
        Dim ButtonName As String = Button20.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        ' The reader and the later updates share one open connection until the close calls at the
        ' end.
        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader

        Dim ButtonOrder As Integer

        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' Skipping the swap at order 1 keeps the top row from being pushed to order 0.
        If ButtonOrder > 1 Then

            ' The order of the three updates matters: running step two first would give both rows
            ' the same ButtonOrder, and the later steps could no longer tell them apart.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        ' Closing the reader before the connection releases it while the connection is still open.
        SQLReader.Close()
        SQLConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox49_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox49.Click

        PictureBox49.Top = PictureBox49.Top + 1 : Pause(0.04) : PictureBox49.Top = PictureBox49.Top - 1

        ' Move-up handler for Button21, keyed on that button's trimmed text.
        Dim ButtonName As String = Button21.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        ' Exit While stops after the first row, so duplicate names cannot change which order is
        ' used.
        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' No swap happens for order 1 or for an unmatched name.
        If ButtonOrder > 1 Then

            ' Parks the selected row at 0 so that step two can target the previous position
            ' without also catching this row.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            ' Completes the trade: with ButtonOrder 4, the parked row lands on 3 while the former
            ' row at 3 now holds 4.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        SQLReader.Close()
        SQLConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox53_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox53.Click

        PictureBox53.Top = PictureBox53.Top + 1 : Pause(0.04) : PictureBox53.Top = PictureBox53.Top - 1

        ' Move-up handler for Button22, following the same lookup, guard and three-step swap.
        Dim ButtonName As String = Button22.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' Rows already at the first position stay where they are.
        If ButtonOrder > 1 Then

            ' The three updates run without a transaction, so each one takes effect as soon as it
            ' finishes.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            ' Step three matches every row at 0, which is why the parked row must be the only one
            ' holding that value.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        SQLReader.Close()
        SQLConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox57_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox57.Click

        PictureBox57.Top = PictureBox57.Top + 1 : Pause(0.04) : PictureBox57.Top = PictureBox57.Top - 1

        ' Move-up handler for Button23, keyed on Button23's trimmed text.
        Dim ButtonName As String = Button23.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' An order of 0 here can only come from an unmatched name, and it fails this test, so
        ' nothing is updated.
        If ButtonOrder > 1 Then

            ' Same park, shift and restore sequence as the other up handlers.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        SQLReader.Close()
        SQLConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox61_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox61.Click

        PictureBox61.Top = PictureBox61.Top + 1 : Pause(0.04) : PictureBox61.Top = PictureBox61.Top - 1

        ' Move-up handler for Button24, the last of the eight up arrows.
        Dim ButtonName As String = Button24.Text : OpenQuickSubMenuButtons()

        Dim SQLConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        SQLConnection.Open()

        Dim SQLReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        While SQLReader.Read()
            ButtonOrder = SQLReader("ButtonOrder")
            Exit While
        End While

        ' The swap runs only when a lower-numbered slot exists.
        If ButtonOrder > 1 Then

            ' With ButtonOrder 8: the row at 8 goes to 0, the row at 7 goes to 8, then the row at
            ' 0 goes to 7.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder - 1)
            SQLCommand.ExecuteNonQuery()

            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", SQLConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder - 1)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()

        End If

        SQLReader.Close()
        SQLConnection.Close()

        ' Refreshes run after the connection is closed, as in every handler in this region.
        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox32_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox32.Click

        ' The same one-pixel press nudge as the up arrows.
        PictureBox32.Top = PictureBox32.Top + 1 : Pause(0.04) : PictureBox32.Top = PictureBox32.Top - 1

        ' Move-down handler for Button17, reading the label before OpenQuickSubMenuButtons is
        ' called.
        Dim ButtonName As String = Button17.Text : OpenQuickSubMenuButtons()

        Dim DBConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", DBConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        DBConnection.Open()

        Dim DBReader As SQLiteDataReader = SQLCommand.ExecuteReader
        ' If no row matches, ButtonOrder stays 0. The row at 1 is parked at 0, step two moves
        ' every row at 0 back to 1, and step three finds nothing, so the order ends unchanged.
        Dim ButtonOrder As Integer

        While DBReader.Read()
            ButtonOrder = DBReader("ButtonOrder")
            Exit While
        End While


        ' Moving down starts by parking the row below (ButtonOrder + 1) at 0. Nothing here checks
        ' an upper bound; the number of rows this update touches is what shows whether a next
        ' position exists.
        SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", DBConnection)
        SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
        SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim value As Integer = SQLCommand.ExecuteNonQuery()

        ' Zero rows affected means the button is already last, so the remaining steps are skipped
        ' and the table is unchanged.
        If value > 0 Then
            ' Moves the selected row from ButtonOrder to ButtonOrder + 1, into the slot the parked
            ' row left.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            ' Brings the parked row up to ButtonOrder. With order 2 and a row at 3: the row at 3
            ' goes to 0, the row at 2 goes to 3, then the row at 0 goes to 2.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()
        End If

        ' The reader from the lookup is closed only after all updates have run on its connection.
        DBReader.Close()
        DBConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox36_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox36.Click

        PictureBox36.Top = PictureBox36.Top + 1 : Pause(0.04) : PictureBox36.Top = PictureBox36.Top - 1

        ' Move-down handler for Button18, with the same steps as PictureBox32_Click.
        Dim ButtonName As String = Button18.Text : OpenQuickSubMenuButtons()

        Dim DBConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", DBConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        DBConnection.Open()

        Dim DBReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        ' Only the first matching row's order is used.
        While DBReader.Read()
            ButtonOrder = DBReader("ButtonOrder")
            Exit While
        End While


        ' The affected-row count stored from this update decides whether the swap continues.
        SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", DBConnection)
        SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
        SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim value As Integer = SQLCommand.ExecuteNonQuery()

        ' A count above zero confirms that a row sat one position below, so the trade can finish.
        If value > 0 Then
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            ' Restores the parked row at the selected row's former position, completing the swap.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()
        End If

        DBReader.Close()
        DBConnection.Close()

        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox40_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox40.Click

        PictureBox40.Top = PictureBox40.Top + 1 : Pause(0.04) : PictureBox40.Top = PictureBox40.Top - 1

        ' Move-down handler for Button19.
        Dim ButtonName As String = Button19.Text : OpenQuickSubMenuButtons()

        Dim DBConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", DBConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        DBConnection.Open()

        Dim DBReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        While DBReader.Read()
            ButtonOrder = DBReader("ButtonOrder")
            Exit While
        End While


        ' Parks the next row at 0; if nothing has order ButtonOrder + 1, the update touches no
        ' rows.
        SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", DBConnection)
        SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
        SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim value As Integer = SQLCommand.ExecuteNonQuery()

        ' The swap is skipped when the selected row is already the highest-numbered position.
        If value > 0 Then
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            ' With ButtonOrder 5 and a row at 6, the final state puts the selected row at 6 and
            ' the former row at 6 at 5.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()
        End If

        DBReader.Close()
        DBConnection.Close()

        ' Refreshes run whether or not the swap happened.
        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

    Private Sub PictureBox44_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox44.Click

        PictureBox44.Top = PictureBox44.Top + 1 : Pause(0.04) : PictureBox44.Top = PictureBox44.Top - 1

        ' Move-down handler for Button20, following the same park-and-check sequence.
        Dim ButtonName As String = Button20.Text : OpenQuickSubMenuButtons()

        Dim DBConnection As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", DBConnection)
        SQLCommand.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        DBConnection.Open()

        Dim DBReader As SQLiteDataReader = SQLCommand.ExecuteReader
        Dim ButtonOrder As Integer

        While DBReader.Read()
            ButtonOrder = DBReader("ButtonOrder")
            Exit While
        End While


        ' Parking the next row first keeps step two from catching two rows at order ButtonOrder +
        ' 1.
        SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE ButtonOrder = @CurrentButtonOrder", DBConnection)
        SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
        SQLCommand.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrder + 1)
        Dim value As Integer = SQLCommand.ExecuteNonQuery()

        ' The later steps run only if the parking update changed at least one row.
        If value > 0 Then
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @PreviousButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder + 1)
            SQLCommand.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrder)
            SQLCommand.ExecuteNonQuery()

            ' Step three, like the up handlers, moves every row at 0, so order 0 must stay free
            ' for parking.
            SQLCommand = New SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE ButtonOrder = @TempButtonOrder", DBConnection)
            SQLCommand.Parameters.AddWithValue("@NewButtonOrder", ButtonOrder)
            SQLCommand.Parameters.AddWithValue("@TempButtonOrder", 0)
            SQLCommand.ExecuteNonQuery()
        End If

        DBReader.Close()
        DBConnection.Close()

        ' Runs after the reader and connection are closed, as in the other handlers.
        Form1.RefreshSubMenuButtons() : RefreshEditor()

    End Sub

#End Region

End Class
