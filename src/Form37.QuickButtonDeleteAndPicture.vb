' Handles two picture-box buttons that each delete a quick button, plus a routine that assigns a
' new picture to a button, all against the SQLite table named by TableString. A delete asks for
' confirmation and takes the button name from a label. It finds that row's ButtonOrder, removes
' the row, and shifts every higher ButtonOrder down by one to close the gap. OpenQuickButtons runs
' before each database access, and each change ends with Form1.RefreshQuickButtons and
' RefreshEditor so the displayed buttons match the table.
Friend Partial Class Form37
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox

    Private Sub PictureBox26_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox26.Click
        ' Nudging the picture down one pixel and back around Pause gives press feedback; it runs
        ' before the confirmation, so it happens even when the user answers No.
        PictureBox26.Top = PictureBox26.Top + 1
        Dim ButtonName1 As String
        'code so it looks like it has been clicked
        Pause(0.04)
        PictureBox26.Top = PictureBox26.Top - 1


        Dim ButtonOrder1 As Integer

        Dim Response As String = "Are you sure you would like to DELETE the selected Button?"

        ' msgboxYN returns a string, and only the exact value "vbYes" proceeds; any other answer
        ' leaves the table untouched.
        If msgboxYN(Response, "Yes", "No", False) = "vbYes" Then

            ' The name shown in LblCom6 is trimmed before binding, so leading or trailing spaces
            ' in the label do not stop the match.
            ButtonName1 = LblCom6.Text

            'find ButtonOrder1
            OpenQuickButtons()

            Dim MyConnection15 As SQLite.SQLiteConnection
            Dim MYData15 As SQLite.SQLiteDataReader
            Dim MyCommand15 As SQLite.SQLiteCommand

            MyConnection15 = New SQLite.SQLiteConnection(SQLConnectionString)
            ' TableString is concatenated into the SQL because a table name cannot be a parameter,
            ' while the button name is bound as @ButtonName.
            MyCommand15 = New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", MyConnection15)
            MyCommand15.Parameters.AddWithValue("@ButtonName", Trim(ButtonName1))
            MyConnection15.Open()
            MYData15 = MyCommand15.ExecuteReader()

            Do While MYData15.Read()
                ' Only the first matching row is used. If no row matches, ButtonOrder1 keeps its
                ' default of 0, so the delete below removes nothing and the shift is skipped.
                ButtonOrder1 = CInt(MYData15("ButtonOrder"))
                Exit Do
            Loop

            'DELETE Button from quickbuttons
            MyCommand15 = New SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", MyConnection15)
            ' The delete matches on ButtonOrder rather than on the name, so the number read above
            ' selects the row.
            MyCommand15.Parameters.AddWithValue("@ButtonOrder", ButtonOrder1)
            Dim Rows As Integer = MyCommand15.ExecuteNonQuery()

            'update rest of database to move items down
            If Rows > 0 Then
                ' Example: orders 1 to 5, deleting 3 removes row 3, then 4 and 5 become 3 and 4,
                ' leaving 1 to 4. When Rows is 0 nothing shifts.
                MyCommand15 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", MyConnection15)
                MyCommand15.Parameters.AddWithValue("@ButtonOrder", ButtonOrder1)
                MyCommand15.ExecuteNonQuery()
            End If

            'UPDATE ControlArray
            MYData15.Close()
            MyConnection15.Close()
            ' Both refreshes run after the connection closes, so they read the table with the
            ' delete and shift already applied.
            Form1.RefreshQuickButtons() : RefreshEditor()



        End If
    End Sub

    ''' <summary>
    ''' Same delete sequence as PictureBox26 but for the name in LblCom7; a change to the delete
    ''' logic must be made in both handlers.
    ''' </summary>
    Private Sub PictureBox30_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox30.Click
        PictureBox30.Top = PictureBox30.Top + 1
        Dim ButtonName1 As String
        'code so it looks like it has been clicked
        Pause(0.04)
        PictureBox30.Top = PictureBox30.Top - 1


        Dim ButtonOrder1 As Integer

        Dim Response As String = "Are you sure you would like to DELETE the selected Button?"

        If msgboxYN(Response, "Yes", "No", False) = "vbYes" Then

            ButtonName1 = LblCom7.Text

            'find ButtonOrder1
            OpenQuickButtons()

            Dim MyConnection15 As SQLite.SQLiteConnection
            Dim MYData15 As SQLite.SQLiteDataReader
            Dim MyCommand15 As SQLite.SQLiteCommand

            MyConnection15 = New SQLite.SQLiteConnection(SQLConnectionString)
            MyCommand15 = New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE ButtonName=@ButtonName", MyConnection15)
            MyCommand15.Parameters.AddWithValue("@ButtonName", Trim(ButtonName1))
            MyConnection15.Open()
            MYData15 = MyCommand15.ExecuteReader()

            Do While MYData15.Read()
                ButtonOrder1 = CInt(MYData15("ButtonOrder"))
                Exit Do
            Loop

            'DELETE Button from quickbuttons
            MyCommand15 = New SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE ButtonOrder = @ButtonOrder", MyConnection15)
            MyCommand15.Parameters.AddWithValue("@ButtonOrder", ButtonOrder1)
            Dim Rows As Integer = MyCommand15.ExecuteNonQuery()

            'update rest of database to move items down
            If Rows > 0 Then
                MyCommand15 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = ButtonOrder-1 WHERE ButtonOrder > @ButtonOrder", MyConnection15)
                MyCommand15.Parameters.AddWithValue("@ButtonOrder", ButtonOrder1)
                MyCommand15.ExecuteNonQuery()
            End If

            'UPDATE ControlArray
            MYData15.Close()
            MyConnection15.Close()
            Form1.RefreshQuickButtons() : RefreshEditor()

        End If

    End Sub

    ''' <summary>
    ''' Stores the chosen file's path, not the image data, in ButtonPicture for every row whose
    ''' ButtonName equals the trimmed name; the ByRef argument is only read.
    ''' </summary>
    Private Sub ChangePicture(ByRef ButtonName1 As String)
        Dim Picture1 As String
        Dim Response As String = "Would you like to select a new Picture for this Button?"
        If msgboxYN(Response, "Yes", "No", False) = "vbYes" Then

            With OpenFileDialog1

                ' Each filter entry holds one extension, so the dialog shows one image type at a
                ' time, starting with the first entry (JPG).
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|ICO files (*.ico)|*.ico|TIF files (*.tif)|*.tif|PIF files (*.pif)|*.pif|PNG files (*.png)|*.png|JPEG files (*.jpeg)|*.jpeg"


                ' A cancelled dialog leaves the button's picture as it is.
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Picture1 = .FileName
                Else
                    Exit Sub
                End If
            End With


            'save new picture
            OpenQuickButtons()

            Dim MyConnectionBtn16 As SQLite.SQLiteConnection
            Dim MyCommandBtn16 As SQLite.SQLiteCommand


            MyConnectionBtn16 = New SQLite.SQLiteConnection(SQLConnectionString)
            MyCommandBtn16 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonPicture = @ButtonPicture WHERE ButtonName = @ButtonName", MyConnectionBtn16)
            MyCommandBtn16.Parameters.AddWithValue("@ButtonPicture", Trim(Picture1))
            MyCommandBtn16.Parameters.AddWithValue("@ButtonName", Trim(ButtonName1))
            MyConnectionBtn16.Open()
            ' The UPDATE runs through ExecuteReader and its result is not read, so a name with no
            ' matching row changes nothing and raises no message.
            MyCommandBtn16.ExecuteReader()
            MyConnectionBtn16.Close()

            Form1.RefreshQuickButtons() : RefreshEditor()


        End If
    End Sub
End Class
