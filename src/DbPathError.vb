Partial Class DbPathError

    ''' <summary>
    ''' Form1_Load shows this when the database path saved in Setup (DBPathString) is not a .db3
    ''' file that exists. dbpath already holds the default, PM.db3 in the program folder, and
    ''' Form1_Load saves dbpath to Setup only when ChangeDBpath comes back True.
    ''' </summary>
    Private Sub DbPathError_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ChangeDBpath = False
        Label1.Text = "The database set in the settings could not be found:" & vbCrLf & DBPathString & vbCrLf & vbCrLf & _
            "The database in the program folder is used instead:" & vbCrLf & dbpath
    End Sub

    ''' <summary>
    ''' Picks the database file; the chosen file becomes dbpath and is saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "Database (*.db3)|*.db3"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            dbpath = OpenFileDialog1.FileName
            ChangeDBpath = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the default database and saves it as the setting.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ChangeDBpath = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the default database for this run only; the saved setting stays as it is.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ChangeDBpath = False
        Me.Close()
    End Sub

End Class
