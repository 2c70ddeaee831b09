Imports System.Data.SQLite
''' <summary>
''' Data recovery/rollback. Lists the restore points the exit backup (Form1.CmdExit_Click) writes
''' into the Setup backup1 folder as PM_Backup_yyyyMMdd_HHmmss.db3, newest first, and hands the
''' chosen one to Form1.RestoreData together with the Setup databasepath.
''' </summary>
Friend Class DataRestorePoints
    Inherits System.Windows.Forms.Form

    Dim BackupFolder As String
    Dim DatabaseFile As String

    Private Sub DataRestorePoints_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OpenSetup()
        Dim conn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        Dim reader As SQLiteDataReader = cmd.ExecuteReader()
        ' Only the first Setup row counts, as in CmdExit_Click.
        While reader.Read()
            BackupFolder = reader("backup1").ToString
            DatabaseFile = reader("databasepath").ToString
            Exit While
        End While
        reader.Close()
        conn.Close()

        ' Same folder rule as the backup: a trailing backslash is added, so "none" becomes "none\".
        If Microsoft.VisualBasic.Right(BackupFolder, 1) <> "\" Then
            BackupFolder = BackupFolder & "\"
        End If

        List1.Items.Clear()
        If BackupFolder <> "none\" And System.IO.Directory.Exists(BackupFolder) Then
            Dim filename() As String = System.IO.Directory.GetFiles(BackupFolder, "*.db3")
            Dim RestorePoints As New List(Of String)
            For Each f As String In filename
                ' The backup names are 29 characters long, so the last 29 characters of the path
                ' are the name, the same test the backup uses when it prunes old files.
                If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(f, 29), 10) = "PM_Backup_" Then
                    RestorePoints.Add(Microsoft.VisualBasic.Right(f, 29))
                End If
            Next
            ' The time stamp sorts as text in date order; the newest comes first.
            RestorePoints.Sort()
            RestorePoints.Reverse()
            For Each r As String In RestorePoints
                List1.Items.Add(r)
            Next
            If List1.Items.Count = 0 Then
                MsgBox("There are no restore points in your assigned backup destination path yet!", MsgBoxStyle.Information, "Information")
            End If
        Else
            MsgBox("Your assigned backup destination path is invalid!" & vbNewLine & "No restore points can be listed!", MsgBoxStyle.Critical, "Backup Error")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        If List1.SelectedIndex < 0 Then
            MsgBox("Please select a restore point from the list first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Dim RestoreFile As String = BackupFolder & List1.Text
        Dim prompt1 As String = "The software will now back up the current data, replace it with the restore point " & List1.Text &
            " and close. Simply start it up again afterwards. Any unfinished sale is voided first." & vbNewLine & "Do you want to proceed?"
        If MsgBox(prompt1, MsgBoxStyle.OkCancel, "Are you sure?") = MsgBoxResult.Ok Then
            ' RestoreData closes every form but Form1, this one included, before copying the file.
            Form1.RestoreData(RestoreFile, DatabaseFile)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub
End Class
