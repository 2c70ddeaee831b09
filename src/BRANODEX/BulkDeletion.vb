' Gives the user one form for bulk deletion of invoices, inventory items and customers from an
' SQLite database, and each section offers an "all" mode or a narrower mode. Pairs of images act
' as radio buttons, and each delete button reads which image of its pair is visible to choose its
' mode. Each delete path calls an Open routine before building its SQL, because the SQL text reads
' the shared TableString at that moment. Cross rows that point to deleted items or customers are
' moved to placeholder IDs, while cross rows of deleted invoices are removed along with them. The
' class drop-down is filled on load and completes the entry as the user types.
Option Strict Off
Option Explicit On

Imports PM
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class BulkDeletion
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selects the invoice "all" option. ImgOpt1 being visible is the only state Button2 reads for
    ''' this choice. The range boxes are cleared and disabled so that stale numbers cannot look
    ''' active.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        Text6.Text = ""
        Text1.Text = ""
        Text6.Enabled = False
        Text1.Enabled = False
    End Sub
    ''' <summary>
    ''' Selects the invoice range option and enables the From and To boxes. Their contents are
    ''' checked only when Button2 is clicked.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt2.Click
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        Text6.Enabled = True
        Text1.Enabled = True
    End Sub
    ''' <summary>
    ''' Selects the inventory "all" option. The combo is reset to the placeholder text, and
    ''' Button1's class branch rejects that text if the user switches back without choosing a class.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        Combo1.Text = "Select a class"
        Combo1.Enabled = False
    End Sub
    ''' <summary>
    ''' Selects the delete-by-class option. Button1 reads ImgOpt3's visibility, so this branch is
    ''' taken once ImgOpt3 is hidden.
    ''' </summary>
    Private Sub ImgUnOpt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt4.Click
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = True
        ImgUnOpt4.Visible = False
        Combo1.Enabled = True
    End Sub
    ''' <summary>
    ''' Selects the customer "all" option for Button18, and clears and disables the CustomerID range
    ''' boxes.
    ''' </summary>
    Private Sub ImgUnOpt5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt5.Click
        ImgOpt5.Visible = True
        ImgUnOpt5.Visible = False
        ImgOpt6.Visible = False
        ImgUnOpt6.Visible = True
        Text2.Text = ""
        Text3.Text = ""
        Text2.Enabled = False
        Text3.Enabled = False
    End Sub
    ''' <summary>
    ''' Selects the customer range option. Button18 validates the two boxes only when it is clicked.
    ''' </summary>
    Private Sub ImgUnOpt6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnOpt6.Click
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True
        ImgOpt6.Visible = True
        ImgUnOpt6.Visible = False
        Text2.Enabled = True
        Text3.Enabled = True
    End Sub

    ''' <summary>
    ''' Shifts the button down one pixel, waits briefly and moves it back, so the click looks like a
    ''' press. Form1 is shown again after this form closes.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Call Pause(0.04!)
        Button17.Top = Button17.Top - 1

        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub
    ''' <summary>
    ''' Backspace (8), Delete (127) and Escape (27) turn off AutoComplete while the box has text.
    ''' Otherwise the next TextChanged would fill the text back in as the user deletes it.
    ''' </summary>
    Private Sub Combo1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Trim(Combo1.Text) <> "" Then
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                AutoComplete = False
            Else
            End If
        End If
        ' KeyAscii is never changed here, so the key passes through unchanged, and Handled is set
        ' only if the typed character itself has code 0.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Completes the typed text to the first combo item that starts with it, ignoring case. For
    ''' example, with item "Shoes" and typed "sh", Left gives "Sh", which matches in upper case.
    ''' EndPosition is 5, StartPosition is 2 and Length is 3, so the text becomes "shoes" with "oes"
    ''' selected, and the next keystroke overwrites the suggestion.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.TextChanged
        Dim ComboCount As Short = Combo1.Items.Count
        Dim StartPosition As Short
        Dim EndPosition As Short
        Dim Length As Short
        Dim Position As Short
        If Trim(Combo1.Text) <> "" Then
            If AutoComplete Then
                ' Cleared before Combo1.Text is set, because that assignment raises TextChanged
                ' again. With the flag off, the nested call skips the search and does not complete
                ' the text twice.
                AutoComplete = False
                For Position = 0 To ComboCount - 1
                    If UCase(Combo1.Text) = UCase(Strings.Left(GetItemString(Combo1, Position), Len(Trim(Combo1.Text)))) Then
                        EndPosition = Len(GetItemString(Combo1, Position))
                        StartPosition = Len(Combo1.Text)
                        Length = EndPosition - StartPosition
                        Combo1.Text = Combo1.Text & Strings.Right(GetItemString(Combo1, Position), Length)
                        Combo1.SelectionStart = StartPosition
                        Combo1.SelectionLength = Length
                        ' Setting the loop variable past the last index ends the For loop after
                        ' the first match, so earlier items take priority over later ones.
                        Position = ComboCount
                    End If
                Next Position
            End If
        End If
        ' Re-arms completion for the next keystroke only when the shared setting allows it. After
        ' a Backspace, Delete or Escape, this is what turns completion back on.
        If AutoCompleteSetting = True Then AutoComplete = True
    End Sub
    ''' <summary>
    ''' OpenMarkup runs first, and then the query in SqlCommandString supplies the rows whose
    ''' "Class" column fills the drop-down. BeginUpdate and EndUpdate stop the list from redrawing
    ''' after each item is added.
    ''' </summary>
    Private Sub BulkDeletion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call OpenMarkup()
        Dim sqlDataReader As SQLiteDataReader
        Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
        Dim sqlCommand1 As New SQLiteCommand(SqlCommandString, sqlConnection1)
        sqlConnection1.Open()
        sqlDataReader = sqlCommand1.ExecuteReader()
        Combo1.BeginUpdate()
        Do While sqlDataReader.Read()
            Combo1.Items.Add(sqlDataReader("Class"))
        Loop
        Combo1.EndUpdate()
        sqlDataReader.Close()
        sqlConnection1.Close()
    End Sub
    ''' <summary>
    ''' Deletes invoices in one of two ways: every row, or an inclusive InvoiceID range. In both
    ''' cases the matching Cross rows are deleted too.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Call Pause(0.04!)
        Button2.Top = Button2.Top - 1

        Dim MsgBoxAnswer As String
        MsgBoxAnswer = msgboxYN("Are you sure you want to delete this data ?", "Yes", "No", False)
        ' msgboxYN returns a string, and only "vbYes" goes ahead. Any other answer leaves the data
        ' and the cursor unchanged.
        If MsgBoxAnswer = "vbYes" Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            If ImgOpt1.Visible = True Then
                Call OpenInvoice()
                Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
                ' TableString is read after OpenInvoice has run, so the table it names at that
                ' point is the one emptied. Cross is named directly and does not depend on
                ' TableString.
                Dim sqlCommand1 As New SQLiteCommand("DELETE FROM " + TableString, sqlConnection1)
                Dim cmdToExecute1 As New SQLiteCommand("DELETE FROM Cross", sqlConnection1)
                sqlConnection1.Open()
                sqlCommand1.ExecuteNonQuery()
                cmdToExecute1.ExecuteNonQuery()
                sqlConnection1.Close()
                MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
            Else
                ' Both boxes must be numeric after trimming, and From must not exceed To. Equal
                ' values are allowed and delete a single invoice; for example, 100 to 100 removes
                ' only invoice 100.
                If IsNumeric((Trim(Text6.Text))) = True And IsNumeric((Trim(Text1.Text))) = True Then
                    If CSng(Text6.Text) <= CSng(Text1.Text) Then
                        Call OpenInvoice()
                        Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
                        ' BETWEEN includes both ends, so 100 to 120 removes invoices 100 through
                        ' 120 from both the invoice table and Cross.
                        Dim sqlCommand1 As New SQLiteCommand("DELETE FROM " + TableString + " WHERE InvoiceID BETWEEN @InvoiceID1 and @InvoiceID2", sqlConnection1)
                        sqlCommand1.Parameters.AddWithValue("@InvoiceID1", CSng(Text6.Text))
                        sqlCommand1.Parameters.AddWithValue("@InvoiceID2", CSng(Text1.Text))
                        Dim cmdToExecute1 As New SQLiteCommand("DELETE FROM Cross WHERE InvoiceID BETWEEN @InvoiceID1 and @InvoiceID2", sqlConnection1)
                        cmdToExecute1.Parameters.AddWithValue("@InvoiceID1", CSng(Text6.Text))
                        cmdToExecute1.Parameters.AddWithValue("@InvoiceID2", CSng(Text1.Text))
                        sqlConnection1.Open()
                        sqlCommand1.ExecuteNonQuery()
                        cmdToExecute1.ExecuteNonQuery()
                        sqlConnection1.Close()
                        MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
                    Else
                        MsgBox("Please make sure ""From Invoice#"" is smaller or equal to ""To Invoice#""", MsgBoxStyle.Critical, "Error")
                        Text6.Text = ""
                        Text1.Text = ""
                        Text6.Focus()
                    End If
                Else
                    MsgBox("Please input proper Invoice numbers in the appropriate text boxes", MsgBoxStyle.Critical, "Error")
                    Text6.Text = ""
                    Text1.Text = ""
                    Text6.Focus()
                End If
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Deletes inventory either in full or for one class. Before any item row is removed, Cross
    ''' rows that refer to it are moved to the "DELETED ITEM" placeholder, so sales lines keep a
    ''' valid item reference.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1.Top = Button1.Top + 1
        Call Pause(0.04!)
        Button1.Top = Button1.Top - 1
        Dim MsgBoxAnswer As String
        MsgBoxAnswer = msgboxYN("Are you sure you want to delete this data ?", "Yes", "No", False)
        If MsgBoxAnswer = "vbYes" Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            If ImgOpt3.Visible = True Then
                Call OpenInventory()
                Dim DeletedItemCount As Integer
                Dim sqlDataReader As SQLiteDataReader
                Dim CrossItemID As String
                Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
                ' Counts the placeholder row without regard to case. It is inserted only when the
                ' count is zero, so repeated runs do not create duplicate placeholders.
                Dim sqlCommand1 As New SQLiteCommand("SELECT COUNT(*) FROM " + TableString + " WHERE upper(itemid) = @itemid", sqlConnection1)
                sqlCommand1.Parameters.AddWithValue("@itemid", UCase("DELETED ITEM"))
                Dim cmdToExecute1 As New SQLiteCommand("SELECT * FROM " + TableString, sqlConnection1)
                sqlConnection1.Open()
                DeletedItemCount = sqlCommand1.ExecuteScalar
                If DeletedItemCount = 0 Then
                    Dim sqlCommand3 As New SQLiteCommand("INSERT INTO " + TableString + " (itemid, itemdescription) VALUES (@itemid, @itemdescription)", sqlConnection1)
                    sqlCommand3.Parameters.AddWithValue("@itemid", "DELETED ITEM")
                    sqlCommand3.Parameters.AddWithValue("@itemdescription", "DELETED ITEM")
                    sqlCommand3.ExecuteNonQuery()
                End If
                sqlDataReader = cmdToExecute1.ExecuteReader
                ' Each inventory row's itemid is reassigned in Cross, except the placeholder's own
                ' row, which is already the target.
                Do While (sqlDataReader.Read)
                    CrossItemID = sqlDataReader("itemid")
                    If CrossItemID <> "DELETED ITEM" Then
                        cmdToExecute1 = New SQLiteCommand("UPDATE [cross] SET itemid = @itemid WHERE itemid = @itemid2", sqlConnection1)
                        cmdToExecute1.Parameters.AddWithValue("@itemid", "DELETED ITEM")
                        ' Cross rows keep the item ID as the inventory row holds it, so they
                        ' are matched on it unchanged.
                        cmdToExecute1.Parameters.AddWithValue("@itemid2", CrossItemID)
                        cmdToExecute1.ExecuteNonQuery()
                    End If
                Loop
                ' Removes every item except the placeholder and six other reserved IDs. Both sides
                ' of each comparison are upper case, so "Deposit" stored in mixed case is also
                ' kept.
                Dim sqlCommand2 As New SQLiteCommand("DELETE FROM " + TableString + " WHERE upper(itemid) <> @itemid1 and upper(itemid) <> @itemid2 and upper(itemid) <> @itemid3 and upper(itemid) <> @itemid4 and upper(itemid) <> @itemid5 and upper(itemid) <> @itemid6 and upper(itemid) <> @itemid7", sqlConnection1)
                sqlCommand2.Parameters.AddWithValue("@itemid1", "DELETED ITEM")
                sqlCommand2.Parameters.AddWithValue("@itemid2", "DEPOSIT")
                sqlCommand2.Parameters.AddWithValue("@itemid3", "LAYAWAY PICKED UP")
                sqlCommand2.Parameters.AddWithValue("@itemid4", UCase("*LAYAWAY Deposit*"))
                sqlCommand2.Parameters.AddWithValue("@itemid5", "LAYAWAY")
                sqlCommand2.Parameters.AddWithValue("@itemid6", "+ APPLY DEPOSIT CREDIT")
                sqlCommand2.Parameters.AddWithValue("@itemid7", "PARTIAL APPROVAL")
                sqlCommand2.ExecuteNonQuery()
                ' OpenSerialNumbers changes what TableString names, so the DELETE built next
                ' empties that table instead of inventory.
                Call OpenSerialNumbers()
                sqlCommand2 = New SQLiteCommand("DELETE FROM " + TableString, sqlConnection1)
                sqlCommand2.ExecuteNonQuery()
                sqlDataReader.Close()
                sqlConnection1.Close()
                MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
            Else
                ' Rejects an empty combo and the placeholder text that ImgUnOpt3_Click puts in it.
                If Trim(Combo1.Text) <> "" And Trim(Combo1.Text) <> "Select a class" Then
                    Call OpenInventory()
                    Dim DeletedItemCount As Integer
                    Dim sqlDataReader As SQLiteDataReader
                    Dim CrossItemID As String
                    Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
                    Dim sqlCommand1 As New SQLiteCommand("SELECT COUNT(*) FROM " + TableString + " WHERE upper(itemid) = @itemid", sqlConnection1)
                    sqlCommand1.Parameters.AddWithValue("@itemid", UCase("DELETED ITEM"))
                    Dim cmdToExecute1 As New SQLiteCommand("SELECT * FROM " + TableString + " WHERE upper(Class) = @Class", sqlConnection1)
                    cmdToExecute1.Parameters.AddWithValue("@Class", UCase(Trim(Combo1.Text)))
                    sqlConnection1.Open()
                    ' Runs before any inventory row of the class is deleted, because the subquery
                    ' finds serial numbers by joining on inventory rows. If it ran after the item
                    ' delete, the join would match nothing.
                    Dim sqlCommand4 As New SQLiteCommand("DELETE FROM SerialNumbers WHERE Serial IN (SELECT serialnumbers.serial as Serial FROM serialnumbers,inventory WHERE serialnumbers.itemID = inventory.itemID and inventory.class=@class)", sqlConnection1)
                    sqlCommand4.Parameters.AddWithValue("@class", UCase(Trim(Combo1.Text)))
                    sqlCommand4.ExecuteNonQuery()
                    DeletedItemCount = sqlCommand1.ExecuteScalar
                    If DeletedItemCount = 0 Then
                        Dim sqlCommand3 As New SQLiteCommand("INSERT INTO " + TableString + " (itemid, itemdescription) VALUES (@itemid, @itemdescription)", sqlConnection1)
                        sqlCommand3.Parameters.AddWithValue("@itemid", "DELETED ITEM")
                        sqlCommand3.Parameters.AddWithValue("@itemdescription", "DELETED ITEM")
                        sqlCommand3.ExecuteNonQuery()
                    End If
                    ' Only items in the chosen class have their Cross rows moved to the
                    ' placeholder. Cross rows of other classes are left as they are.
                    sqlDataReader = cmdToExecute1.ExecuteReader
                    Do While (sqlDataReader.Read)
                        CrossItemID = sqlDataReader("itemid")
                        If CrossItemID <> "DELETED ITEM" Then
                            cmdToExecute1 = New SQLiteCommand("UPDATE [cross] SET itemid = @itemid WHERE itemid = @itemid2", sqlConnection1)
                            cmdToExecute1.Parameters.AddWithValue("@itemid", "DELETED ITEM")
                            cmdToExecute1.Parameters.AddWithValue("@itemid2", CrossItemID)
                            cmdToExecute1.ExecuteNonQuery()
                        End If
                    Loop
                    ' The same seven reserved IDs survive, limited to rows in the chosen class.
                    ' Items of other classes are not touched.
                    sqlCommand4 = New SQLiteCommand("DELETE FROM " + TableString + " WHERE upper(Class) = @Class and upper(itemid) <> @itemid1 and upper(itemid) <> @itemid2 and upper(itemid) <> @itemid3 and upper(itemid) <> @itemid4 and upper(itemid) <> @itemid5 and upper(itemid) <> @itemid6 and upper(itemid) <> @itemid7", sqlConnection1)
                    sqlCommand4.Parameters.AddWithValue("@Class", UCase(Trim(Combo1.Text)))
                    sqlCommand4.Parameters.AddWithValue("@itemid1", "DELETED ITEM")
                    sqlCommand4.Parameters.AddWithValue("@itemid2", "DEPOSIT")
                    sqlCommand4.Parameters.AddWithValue("@itemid3", "LAYAWAY PICKED UP")
                    sqlCommand4.Parameters.AddWithValue("@itemid4", UCase("*LAYAWAY Deposit*"))
                    sqlCommand4.Parameters.AddWithValue("@itemid5", "LAYAWAY")
                    sqlCommand4.Parameters.AddWithValue("@itemid6", "+ APPLY DEPOSIT CREDIT")
                    sqlCommand4.Parameters.AddWithValue("@itemid7", "PARTIAL APPROVAL")
                    sqlCommand4.ExecuteNonQuery()
                    sqlDataReader.Close()
                    sqlConnection1.Close()
                    MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
                Else
                    MsgBox("Please input or select a Class, in the drop-down menu.", MsgBoxStyle.Critical, "Error")
                End If
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Deletes customers, either all except ID 0 or an inclusive range, and then points the Cross
    ''' rows of the removed customers to customer "0".
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Call Pause(0.04!)
        Button18.Top = Button18.Top - 1
        Dim MsgBoxAnswer As String
        MsgBoxAnswer = msgboxYN("Are you sure you want to delete this data ?", "Yes", "No", False)
        If MsgBoxAnswer = "vbYes" Then
            If ImgOpt5.Visible = True Then
                Call OpenCustomer()
                Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
                ' This DELETE text is fixed now, while TableString still holds the customer table.
                ' OpenCross changes it next, and the UPDATE below reads the new value. Keep the
                ' commands in this order. Customer 0 stays, as in range mode: the sales below point to it.
                Dim sqlCommand1 As New SQLiteCommand("DELETE FROM " + TableString + " WHERE CustomerID <> @customerid", sqlConnection1)
                sqlCommand1.Parameters.AddWithValue("@customerid", 0)
                Call OpenCross()
                ' This UPDATE has no WHERE clause, so in "all" mode every Cross row is reassigned
                ' to customer "0", matching the only customer that is kept.
                Dim cmdToExecute1 As New SQLiteCommand("UPDATE " + TableString + " SET customerid = @customerid", sqlConnection1)
                cmdToExecute1.Parameters.AddWithValue("@customerid", "0")
                sqlConnection1.Open()
                sqlCommand1.ExecuteNonQuery()
                cmdToExecute1.ExecuteNonQuery()
                sqlConnection1.Close()
                MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
            Else
                ' Both boxes must be numeric after trimming. Empty or non-numeric entries clear
                ' both boxes and return focus to From.
                If IsNumeric((Trim(Text2.Text))) = True And IsNumeric((Trim(Text3.Text))) = True Then
                    ' A From of zero is raised to 1 before the range check, so customer ID 0 is
                    ' never deleted. Cross rows are set to customer "0" below, so that ID stays
                    ' reserved. For example, 0 to 5 becomes 1 to 5, and 0 to 0 fails the check.
                    If CDbl((Text2.Text)) = 0 Then Text2.Text = 1
                    If CSng(Text2.Text) <= CSng(Text3.Text) Then
                        Call OpenCustomer()
                        Dim sqlConnection1 As New SQLiteConnection(SQLConnectionString)
                        ' The customer DELETE is built before OpenCross and the Cross UPDATE after
                        ' it, as in "all" mode, so each command names its own table.
                        Dim sqlCommand1 As New SQLiteCommand("DELETE FROM " + TableString + " WHERE CustomerID BETWEEN @CustomerID1 and @CustomerID2", sqlConnection1)
                        sqlCommand1.Parameters.AddWithValue("@CustomerID1", CSng(Text2.Text))
                        sqlCommand1.Parameters.AddWithValue("@CustomerID2", CSng(Text3.Text))
                        Call OpenCross()
                        ' Uses the same inclusive range as the DELETE. For example, with 1 to 5, a
                        ' Cross row for customer 3 becomes customer "0", and rows for customer 6
                        ' are not changed.
                        Dim cmdToExecute1 As New SQLiteCommand("UPDATE " + TableString + " SET customerid = @customerid WHERE CustomerID BETWEEN @CustomerID1 and @CustomerID2", sqlConnection1)
                        cmdToExecute1.Parameters.AddWithValue("@customerid", "0")
                        cmdToExecute1.Parameters.AddWithValue("@CustomerID1", CSng(Text2.Text))
                        cmdToExecute1.Parameters.AddWithValue("@CustomerID2", CSng(Text3.Text))
                        sqlConnection1.Open()
                        sqlCommand1.ExecuteNonQuery()
                        cmdToExecute1.ExecuteNonQuery()
                        sqlConnection1.Close()
                        MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
                    Else
                        MsgBox("Please make sure ""From CustomerID"" is smaller or equal to ""To CustomerID""", MsgBoxStyle.Critical, "Error")
                        Text2.Text = ""
                        Text3.Text = ""
                        Text2.Focus()
                    End If
                Else
                    MsgBox("Please input proper CustomerID numbers in the appropriate text boxes", MsgBoxStyle.Critical, "Error")
                    Text2.Text = ""
                    Text3.Text = ""
                    Text2.Focus()
                End If
            End If
        End If
    End Sub
End Class
