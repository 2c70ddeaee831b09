' Moves one quick button up or down by one place in its stored order, using arrow pictures beside
' the button names on this form. Each click handler first nudges its picture down a pixel to look
' pressed. It then reads a button name from one LblCom label and looks up that name's ButtonOrder
' under the current MainSubMenu in the table named by TableString. Next it finds the nearest lower
' order (up arrows) or the nearest higher order (down arrows). The two rows trade orders through
' three UPDATEs that briefly park the moving row at 0, all on one connection. After the connection
' closes, every click calls Form1.RefreshQuickButtons and RefreshEditor, whether or not anything
' moved.
Imports System.Data.SQLite
Partial Friend Class Form37
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LblCom2 through LblCom7 hold button names, and a handler reads one label's text to decide
    ''' which database row moves; a label can be read by both an up and a down handler.
    ''' </summary>
    Public WithEvents LblCom2 As System.Windows.Forms.Label
    Public WithEvents LblCom4 As System.Windows.Forms.Label
    Public WithEvents LblCom5 As System.Windows.Forms.Label
    Public WithEvents LblCom6 As System.Windows.Forms.Label
    Public WithEvents LblCom7 As System.Windows.Forms.Label
    ''' <summary>
    ''' PictureBox9, 17, 21, 25 and 29 are the move-up arrows and PictureBox5, 8, 12 and 16 the
    ''' move-down arrows, each wired to its Click handler below.
    ''' </summary>
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Moves the button named in LblCom2 one place earlier; PictureBox8_Click is the matching down
    ''' arrow for the same label.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ' Shifts the picture down one pixel, waits through Pause and shifts it back for a pressed
        ' look; this runs before any database work, so it shows even when nothing moves.
        PictureBox9.Top = PictureBox9.Top + 1
        Pause(0.04)
        PictureBox9.Top = PictureBox9.Top - 1

        ' MyCurrentPosition keeps its default 0 when no row matches the name, and the > 1 test
        ' below treats that as nothing to move. MyPreviousPosition is a String, so the <> 0 test
        ' relies on VB converting it back to a number.
        Dim MyCurrentPosition As Integer
        Dim MyPreviousPosition As String

        ' Captured before OpenQuickButtons is called, so the name looked up is the label text at
        ' the moment of the click; Trim drops surrounding spaces before matching ButtonName.
        Dim SaveText As String = LblCom2.Text

        OpenQuickButtons()

        Dim Sqlite_con As New SQLiteConnection(SQLConnectionString)
        ' TableString is joined into the SQL text because a table name cannot be a parameter,
        ' while SubMenu and the name go in as parameters; only the first matching row is read.
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        ' This reader stays open while the queries and updates below run on the same connection,
        ' and it is closed just before the connection.
        Dim Sqlite_adapter As SQLiteDataReader = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        ' Order 1 is treated as the top, so a button there cannot move up; the 0 left by an
        ' unmatched name is also stopped here.
        If MyCurrentPosition > 1 Then
            Dim Sqlite_com4 As SQLiteCommand
            ' MAX over the orders below the current one finds the nearest earlier neighbour even
            ' when numbering has gaps, e.g. orders 2, 5, 7 with current 5 give 2. With no earlier
            ' row MAX returns NULL, which becomes 0 here.
            Sqlite_com4 = New SQLiteCommand("SELECT MAX(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
            If IsDBNull(Sqlite_com4.ExecuteScalar) Then
                MyPreviousPosition = 0
            Else
                ' The scalar query runs a second time to fetch the value whose DBNull test just
                ' passed.
                MyPreviousPosition = Sqlite_com4.ExecuteScalar
            End If
            ' 0 doubles as the no-neighbour marker, so a neighbour stored at order 0 is treated
            ' the same as none.
            If MyPreviousPosition <> 0 Then
                ' Three steps are needed because rows are matched by ButtonOrder alone. Setting
                ' the current row straight to the neighbour's value would leave two rows sharing
                ' it, and the next UPDATE would change both. Parking at 0 keeps them apart, and
                ' this relies on no other row in the SubMenu holding 0, since step three moves
                ' every row at 0.
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
                Sqlite_com4.ExecuteNonQuery()
                ' Step two: the neighbour takes the moving button's old order, e.g. 2 becomes 5.
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
                Sqlite_com4.Parameters.AddWithValue("@PreviousButtonOrder", MyPreviousPosition)
                Sqlite_com4.ExecuteNonQuery()
                ' Step three: the parked row at 0 takes the neighbour's old order, e.g. 0 becomes
                ' 2, so the two buttons have traded places and no other row changed.
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyPreviousPosition)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.ExecuteNonQuery()
            End If
        End If
        ' These closes sit after all queries without a Using or Try block, so an exception from
        ' any query leaves the method before they run, and the refresh calls are skipped as well.
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        ' Both refreshes run on every completed click, including when the lookup found no row or
        ' no neighbour.
        Form1.RefreshQuickButtons() : RefreshEditor()

    End Sub

    ''' <summary>
    ''' Runs the same move-up sequence as PictureBox9_Click, for the name in LblCom4;
    ''' PictureBox16_Click moves that same name down.
    ''' </summary>
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        PictureBox17.Top = PictureBox17.Top + 1
        Pause(0.04)
        PictureBox17.Top = PictureBox17.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyPreviousPosition As String

        ' Reading LblCom4 ties this arrow to the fourth listed name, so changing which label it
        ' reads changes which row moves.
        Dim SaveText As String = LblCom4.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        If MyCurrentPosition > 1 Then
            Dim Sqlite_com4 As SQLiteCommand
            ' Example: with orders 1, 3, 4 and LblCom4 naming the row at 3, MAX below 3 is 1, so
            ' the rows at 3 and 1 trade places through 0.
            Sqlite_com4 = New SQLiteCommand("SELECT MAX(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
            If IsDBNull(Sqlite_com4.ExecuteScalar) Then
                MyPreviousPosition = 0
            Else
                MyPreviousPosition = Sqlite_com4.ExecuteScalar
            End If
            ' When the only smaller order is 0 itself, this test treats it as no neighbour and
            ' nothing is updated.
            If MyPreviousPosition <> 0 Then
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
                Sqlite_com4.Parameters.AddWithValue("@PreviousButtonOrder", MyPreviousPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyPreviousPosition)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.ExecuteNonQuery()
            End If
        End If
        ' Closing happens only after the updates because the reader was opened first on this
        ' connection.
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Move-up arrow for the name in LblCom5, following the same lookup, neighbour search and
    ''' three-step swap as the other up handlers.
    ''' </summary>
    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        PictureBox21.Top = PictureBox21.Top + 1
        Pause(0.04)
        PictureBox21.Top = PictureBox21.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyPreviousPosition As String

        Dim SaveText As String = LblCom5.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        ' A name that matches no row leaves the position at 0, so the handler skips straight to
        ' closing and refreshing.
        If MyCurrentPosition > 1 Then
            Dim Sqlite_com4 As SQLiteCommand
            Sqlite_com4 = New SQLiteCommand("SELECT MAX(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
            ' A NULL here means every other row in the SubMenu sits at or above the current order.
            If IsDBNull(Sqlite_com4.ExecuteScalar) Then
                MyPreviousPosition = 0
            Else
                MyPreviousPosition = Sqlite_com4.ExecuteScalar
            End If
            If MyPreviousPosition <> 0 Then
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
                Sqlite_com4.Parameters.AddWithValue("@PreviousButtonOrder", MyPreviousPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyPreviousPosition)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.ExecuteNonQuery()
            End If
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Move-up arrow for the name in LblCom6, with the same steps as the other up handlers.
    ''' </summary>
    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        PictureBox25.Top = PictureBox25.Top + 1
        Pause(0.04)
        PictureBox25.Top = PictureBox25.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyPreviousPosition As String

        Dim SaveText As String = LblCom6.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        If MyCurrentPosition > 1 Then
            Dim Sqlite_com4 As SQLiteCommand
            ' Example: with orders 1 and 2 and LblCom6 naming the row at 2, MAX below 2 is 1, and
            ' after the swap that button holds order 1.
            Sqlite_com4 = New SQLiteCommand("SELECT MAX(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
            If IsDBNull(Sqlite_com4.ExecuteScalar) Then
                MyPreviousPosition = 0
            Else
                MyPreviousPosition = Sqlite_com4.ExecuteScalar
            End If
            If MyPreviousPosition <> 0 Then
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
                Sqlite_com4.Parameters.AddWithValue("@PreviousButtonOrder", MyPreviousPosition)
                Sqlite_com4.ExecuteNonQuery()
                ' Until this update runs, no row holds the moving button's new order, so the three
                ' updates must run in this sequence.
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyPreviousPosition)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.ExecuteNonQuery()
            End If
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Move-up arrow for the name in LblCom7, the last label handled in the up direction.
    ''' </summary>
    Private Sub PictureBox29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.Click
        PictureBox29.Top = PictureBox29.Top + 1
        Pause(0.04)
        PictureBox29.Top = PictureBox29.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyPreviousPosition As String

        Dim SaveText As String = LblCom7.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        ' A button whose order is 1 or less stays put, though a larger order with only 0 below it
        ' also finds no neighbour.
        If MyCurrentPosition > 1 Then
            Dim Sqlite_com4 As SQLiteCommand
            Sqlite_com4 = New SQLiteCommand("SELECT MAX(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
            If IsDBNull(Sqlite_com4.ExecuteScalar) Then
                MyPreviousPosition = 0
            Else
                MyPreviousPosition = Sqlite_com4.ExecuteScalar
            End If
            If MyPreviousPosition <> 0 Then
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
                Sqlite_com4.Parameters.AddWithValue("@PreviousButtonOrder", MyPreviousPosition)
                Sqlite_com4.ExecuteNonQuery()
                Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
                Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyPreviousPosition)
                Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
                Sqlite_com4.ExecuteNonQuery()
            End If
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Moves the button named in LblCom1 one place later. Unlike the up handlers it has no position
    ''' guard, and the neighbour lookup alone decides whether a swap happens.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        PictureBox5.Top = PictureBox5.Top + 1
        Pause(0.04)
        PictureBox5.Top = PictureBox5.Top - 1

        Dim MyCurrentPosition As Integer
        ' MyNextPosition is a String for the same reason as MyPreviousPosition above, and the <> 0
        ' test converts it back to a number.
        Dim MyNextPosition As String

        Dim SaveText As String = LblCom1.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        ' An unmatched name leaves the current order at 0. MIN then finds the first button, and
        ' the three updates move it to 0 and back, so the order is unchanged if no other row
        ' already sat at 0.
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        Dim Sqlite_com4 As SQLiteCommand
        ' MIN over the orders above the current one is the nearest later neighbour, e.g. orders 2,
        ' 5, 7 with current 5 give 7; on the last button MIN returns NULL and the 0 below skips
        ' the swap.
        Sqlite_com4 = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", Sqlite_con)
        Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
        If IsDBNull(Sqlite_com4.ExecuteScalar) Then
            MyNextPosition = 0
        Else
            MyNextPosition = Sqlite_com4.ExecuteScalar
        End If
        If MyNextPosition <> 0 Then
            ' The same parking step as the up handlers: the moving row goes to 0 so that step two
            ' cannot collide with it.
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
            Sqlite_com4.ExecuteNonQuery()
            ' The later neighbour takes the moving button's old order, e.g. 7 becomes 5.
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
            Sqlite_com4.Parameters.AddWithValue("@NextButtonOrder", MyNextPosition)
            Sqlite_com4.ExecuteNonQuery()
            ' The parked row takes the neighbour's old order, e.g. 0 becomes 7, completing the
            ' trade.
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyNextPosition)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.ExecuteNonQuery()
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Moves the name in LblCom2 one place later, so together with PictureBox9_Click it can move
    ''' that name either way.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        PictureBox8.Top = PictureBox8.Top + 1
        Pause(0.04)
        PictureBox8.Top = PictureBox8.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyNextPosition As String

        Dim SaveText As String = LblCom2.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        Dim Sqlite_com4 As SQLiteCommand
        Sqlite_com4 = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", Sqlite_con)
        Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
        If IsDBNull(Sqlite_com4.ExecuteScalar) Then
            MyNextPosition = 0
        Else
            MyNextPosition = Sqlite_com4.ExecuteScalar
        End If
        ' When LblCom2 names the button with the highest order, no MIN is found and only the
        ' refresh runs.
        If MyNextPosition <> 0 Then
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
            Sqlite_com4.ExecuteNonQuery()
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
            Sqlite_com4.Parameters.AddWithValue("@NextButtonOrder", MyNextPosition)
            Sqlite_com4.ExecuteNonQuery()
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyNextPosition)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.ExecuteNonQuery()
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Move-down arrow for the name in LblCom3, following the same steps as PictureBox5_Click.
    ''' </summary>
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        PictureBox12.Top = PictureBox12.Top + 1
        Pause(0.04)
        PictureBox12.Top = PictureBox12.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyNextPosition As String

        Dim SaveText As String = LblCom3.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        Dim Sqlite_com4 As SQLiteCommand
        ' Example: with orders 1, 2, 6 and LblCom3 naming the row at 2, MIN above 2 is 6, so after
        ' the swap that button holds 6 and the other holds 2.
        Sqlite_com4 = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", Sqlite_con)
        Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
        If IsDBNull(Sqlite_com4.ExecuteScalar) Then
            MyNextPosition = 0
        Else
            MyNextPosition = Sqlite_com4.ExecuteScalar
        End If
        If MyNextPosition <> 0 Then
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
            Sqlite_com4.ExecuteNonQuery()
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
            Sqlite_com4.Parameters.AddWithValue("@NextButtonOrder", MyNextPosition)
            Sqlite_com4.ExecuteNonQuery()
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyNextPosition)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.ExecuteNonQuery()
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Moves the name in LblCom4 one place later, pairing with PictureBox17_Click for the up
    ''' direction.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        PictureBox16.Top = PictureBox16.Top + 1
        Pause(0.04)
        PictureBox16.Top = PictureBox16.Top - 1

        Dim MyCurrentPosition As Integer
        Dim MyNextPosition As String

        Dim SaveText As String = LblCom4.Text

        OpenQuickButtons()

        Dim Sqlite_con As SQLiteConnection
        Dim Sqlite_adapter As SQLiteDataReader
        Sqlite_con = New SQLiteConnection(SQLConnectionString)
        Dim Sqlite_com As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", Sqlite_con)
        Sqlite_com.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com.Parameters.AddWithValue("@ButtonName", Trim(SaveText))
        Sqlite_con.Open()
        Sqlite_adapter = Sqlite_com.ExecuteReader
        If Sqlite_adapter.Read() Then
            MyCurrentPosition = Sqlite_adapter!ButtonOrder
        End If
        Dim Sqlite_com4 As SQLiteCommand
        Sqlite_com4 = New SQLiteCommand("SELECT MIN(ButtonOrder) FROM " + TableString + " WHERE SubMenu = @SubMenu and ButtonOrder > @ButtonOrder", Sqlite_con)
        Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        Sqlite_com4.Parameters.AddWithValue("@ButtonOrder", MyCurrentPosition)
        If IsDBNull(Sqlite_com4.ExecuteScalar) Then
            MyNextPosition = 0
        Else
            MyNextPosition = Sqlite_com4.ExecuteScalar
        End If
        ' Skipped only when no later order exists or the lookup returned 0, so the button with the
        ' highest order stays where it is.
        If MyNextPosition <> 0 Then
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.Parameters.AddWithValue("@CurrentButtonOrder", MyCurrentPosition)
            Sqlite_com4.ExecuteNonQuery()
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @NextButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyCurrentPosition)
            Sqlite_com4.Parameters.AddWithValue("@NextButtonOrder", MyNextPosition)
            Sqlite_com4.ExecuteNonQuery()
            ' Every row still at 0 in this SubMenu takes the neighbour's old order here, which is
            ' why 0 must be free before the click.
            Sqlite_com4 = New SQLiteCommand("UPDATE " + TableString + " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", Sqlite_con)
            Sqlite_com4.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            Sqlite_com4.Parameters.AddWithValue("@NewButtonOrder", MyNextPosition)
            Sqlite_com4.Parameters.AddWithValue("@TempButtonOrder", 0)
            Sqlite_com4.ExecuteNonQuery()
        End If
        Sqlite_adapter.Close()
        Sqlite_con.Close()
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

End Class
