Imports System.Data.SQLite
Partial Class Form39

    ''' <summary>
    ''' Logs in the employee whose EmpPass is the typed password. LogIn keeps the password, which
    ''' is what every permission check of Form1 compares with EmpPass and Setup.managerpass;
    ''' salesperson keeps the EmpNumber that invoices store and the reports join on. The manager
    ''' password of the shared Setup row is accepted as well, since those checks grant it
    ''' everything. Any other password is refused and the dialog stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim found As Boolean = False

        OpenEmployee()
        Dim cn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @EmpPass", cn)
        cmd.Parameters.AddWithValue("@EmpPass", Text1.Text)
        cn.Open()
        Dim reader As SQLiteDataReader = cmd.ExecuteReader()
        ' With several employees on one password, the first row read is the one logged in.
        If reader.Read() Then
            found = True
            LogIn = Text1.Text
            EmpFN = reader("EmpFN").ToString
            EmpLN = reader("EmpLN").ToString
            salesperson = reader("EmpNumber").ToString
        End If
        reader.Close()
        cn.Close()

        If found = False Then
            OpenSetupNT()
            cn = New SQLiteConnection(SQLConnectionString)
            cmd = New SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE managerpass = @managerpass", cn)
            cmd.Parameters.AddWithValue("@managerpass", Text1.Text)
            cn.Open()
            If CType(cmd.ExecuteScalar(), Integer) > 0 Then
                found = True
                LogIn = Text1.Text
                EmpFN = "Manager"
                EmpLN = ""
                salesperson = "none"
            End If
            cn.Close()
        End If

        Text1.Text = ""
        If found = True Then
            Me.Close()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
            Text1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancel and Escape close the dialog and leave the current login as it was.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Text1.Text = ""
        Me.Close()
    End Sub

End Class
