' Partial class of Form37 that handles two editor actions on menu buttons stored in SQLite. Eight
' picture-box click handlers rename the sub-menu button shown on Button17 to Button24. Two
' handlers move the quick button named in LblCom1 or LblCom3 one place up within MainSubMenu.
' Every handler first nudges its picture box down one pixel and back, then opens a fresh
' connection from SQLConnectionString against the table named by TableString, after calling
' OpenQuickSubMenuButtons or OpenQuickButtons. A rename checks for an existing name without regard
' to case, then rewrites both the button table and QuickButtons.SubMenu, with the shared CnclChck
' flag ending it early. A move swaps ButtonOrder with the nearest lower value in the same
' sub-menu, and both flows finish by redrawing through Form1 and RefreshEditor.
Partial Friend Class Form37
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sub-menu that scopes every query in PictureBox4_Click and PictureBox13_Click, so rows
    ''' belonging to any other sub-menu are never read or reordered by them.
    ''' </summary>
    Public MainSubMenu As String
    ''' <summary>
    ''' Its text is the quick-button name that PictureBox4_Click moves up; the text is trimmed
    ''' before the lookup, but the stored ButtonName is compared as it is.
    ''' </summary>
    Public WithEvents LblCom1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its text is the quick-button name that PictureBox13_Click moves up, matched the same way as
    ''' LblCom1.
    ''' </summary>
    Public WithEvents LblCom3 As System.Windows.Forms.Label
    ''' <summary>
    ''' PictureBox13 and PictureBox4 are the two move-up triggers, tied to LblCom3 and LblCom1
    ''' respectively.
    ''' </summary>
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' PictureBox59 down to PictureBox31 are rename triggers, each bound to one of Button24 down to
    ''' Button17 in steps of four, for example PictureBox31 to Button17 and PictureBox59 to
    ''' Button24.
    ''' </summary>
    Friend WithEvents PictureBox59 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox55 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox51 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox47 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Renames the sub-menu button whose current label is Button17's text: prompt, cancel check,
    ''' duplicate check, then two updates and a redraw.
    ''' </summary>
    Private Sub PictureBox31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox31.Click
        ' Moving Top down and back with a short Pause between gives press feedback; the box is
        ' back at its original position before the prompt opens.
        PictureBox31.Top = PictureBox31.Top + 1
        Pause(0.04)
        PictureBox31.Top = PictureBox31.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        ' The old name is captured before the prompt and later matched exactly in both updates, so
        ' it must equal the stored ButtonName character for character, case included.
        CurrFileNme = Button17.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        ' Cancellation is read from the shared CnclChck flag after inputbox1 returns, not from the
        ' returned text; it is reset to False so a stale True does not abort the next handler that
        ' checks it, and nothing is written on this path.
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        ' Each statement below joins TableString into its SQL text when the command is built,
        ' after this call, so the table queried and updated is whatever TableString holds at that
        ' point.
        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        ' The duplicate test upper-cases the stored names and compares them with the trimmed,
        ' upper-cased input, for example an existing "Tools" and typed " tools " both become
        ' "TOOLS", giving a count of 1. It has no SubMenu filter, so it checks names across the
        ' whole table.
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        ' Only a count of zero lets the rename go ahead; renaming "Tools" to "TOOLS" is therefore
        ' rejected, because the button's own row matches.
        If BtnNmeChkr < 1 Then
            ' The new name is stored trimmed but with the case as typed, while the row is found by
            ' exact equality with the old name.
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            ' QuickButtons rows whose SubMenu equals the old name are pointed at the new name, so
            ' they follow the renamed sub-menu.
            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            ' The two updates run one after the other on the same open connection without a
            ' transaction; if the second throws, the first rename stays written. The readers they
            ' return are never read.
            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            ' The redraw runs only when the updates ran; the rejection branch leaves both tables
            ' and the display as they were.
            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            ' Rejection path: the user is told the name is taken and no statement other than the
            ' count runs.
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        ' The cancel path returns before the connection is created, so only the paths that opened
        ' it reach this close.
        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button18.
    ''' </summary>
    Private Sub PictureBox35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.Click
        PictureBox35.Top = PictureBox35.Top + 1
        Pause(0.04)
        PictureBox35.Top = PictureBox35.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        ' Button18's text at click time is the old name; if it differs from the stored value, for
        ' example by case, both updates match no rows, yet the redraw still runs.
        CurrFileNme = Button18.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        ' Only the input is trimmed for the check; a stored name with trailing spaces, such as
        ' "Reports ", would not match typed "reports".
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            ' Form1's sub-menu buttons are rebuilt from the database here, after both updates have
            ' run on this connection.
            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button19.
    ''' </summary>
    Private Sub PictureBox39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox39.Click
        PictureBox39.Top = PictureBox39.Top + 1
        Pause(0.04)
        PictureBox39.Top = PictureBox39.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        CurrFileNme = Button19.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        ' Returning here skips OpenQuickSubMenuButtons as well, so a cancelled rename touches
        ' nothing beyond the button nudge.
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        ' ExecuteScalar returns the count as an object, which is converted to Integer on
        ' assignment.
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button20.
    ''' </summary>
    Private Sub PictureBox43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.Click
        PictureBox43.Top = PictureBox43.Top + 1
        Pause(0.04)
        PictureBox43.Top = PictureBox43.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        CurrFileNme = Button20.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            ' The same trimmed new name is written to both tables, so ButtonName and
            ' QuickButtons.SubMenu stay textually equal after the rename.
            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button21.
    ''' </summary>
    Private Sub PictureBox47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox47.Click
        PictureBox47.Top = PictureBox47.Top + 1
        Pause(0.04)
        PictureBox47.Top = PictureBox47.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        CurrFileNme = Button21.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        ' Typing the current name unchanged also counts as a duplicate, because the button's own
        ' row matches.
        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button22.
    ''' </summary>
    Private Sub PictureBox51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox51.Click
        PictureBox51.Top = PictureBox51.Top + 1
        Pause(0.04)
        PictureBox51.Top = PictureBox51.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        CurrFileNme = Button22.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        ' Any positive count, whether 1 or more, goes to the rejection message.
        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button23.
    ''' </summary>
    Private Sub PictureBox55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox55.Click
        PictureBox55.Top = PictureBox55.Top + 1
        Pause(0.04)
        PictureBox55.Top = PictureBox55.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        CurrFileNme = Button23.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            ' Button-table row first, then QuickButtons; neither statement depends on the other's
            ' result.
            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Same rename flow as PictureBox31_Click, taking the old name from Button24.
    ''' </summary>
    Private Sub PictureBox59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox59.Click
        PictureBox59.Top = PictureBox59.Top + 1
        Pause(0.04)
        PictureBox59.Top = PictureBox59.Top - 1


        Dim SubMenuName, SQLQuery, CurrFileNme As String
        CurrFileNme = Button24.Text
        SQLQuery = "Enter the new name of the Sub-Menu:"
        SubMenuName = inputbox1(SQLQuery, "")
        If CnclChck = True Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        OpenQuickSubMenuButtons()
        Dim newConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim myCommand11 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(ButtonName)=@ButtonName", newConnection2)
        myCommand11.Parameters.AddWithValue("@ButtonName", Trim(UCase(SubMenuName)))
        newConnection2.Open()
        Dim BtnNmeChkr As Integer = myCommand11.ExecuteScalar()

        If BtnNmeChkr < 1 Then
            Dim myCommand1 As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonName = @NewButtonName WHERE ButtonName = @OldButtonName", newConnection2)
            myCommand1.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand1.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            Dim myCommand12 As New SQLite.SQLiteCommand("UPDATE QuickButtons SET SubMenu = @NewButtonName WHERE SubMenu = @OldButtonName", newConnection2)
            myCommand12.Parameters.AddWithValue("@NewButtonName", Trim(SubMenuName))
            myCommand12.Parameters.AddWithValue("@OldButtonName", CurrFileNme)

            myCommand1.ExecuteReader()
            myCommand12.ExecuteReader()

            ' Both refresh calls run on the calling thread after the updates return, so the redraw
            ' reads the renamed rows.
            Form1.RefreshSubMenuButtons() : RefreshEditor()
        Else
            MsgBox("This sub-menu button name was already used." & vbNewLine & "A sub-menu button already exists with this name." & vbNewLine & "In order to avoid duplicate errors and problems arising from duplicates, another button with the same name cannot be created.", MsgBoxStyle.Critical, "Error")
        End If

        newConnection2.Close()
    End Sub

    ''' <summary>
    ''' Moves the quick button named by LblCom1 one place earlier in MainSubMenu by swapping its
    ''' ButtonOrder with the nearest lower ButtonOrder in that sub-menu.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        PictureBox4.Top = PictureBox4.Top + 1
        Pause(0.04)
        PictureBox4.Top = PictureBox4.Top - 1


        Dim newConnection3 As SQLite.SQLiteConnection
        Dim ButtonName As String
        ButtonName = LblCom1.Text


        Dim ButtonOrderCurrent As Integer
        Dim myReader1 As SQLite.SQLiteDataReader

        ' OpenQuickButtons runs before TableString is joined into the SQL below, so the table read
        ' and updated is whatever TableString names once it returns.
        OpenQuickButtons()

        newConnection3 = New SQLite.SQLiteConnection(SQLConnectionString)

        ' The button is found by both sub-menu and trimmed name, so a button with the same name in
        ' another sub-menu is not touched.
        Dim myCommand0 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", newConnection3)
        myCommand0.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        myCommand0.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        newConnection3.Open()
        myReader1 = myCommand0.ExecuteReader()

        ' Only the first matching row is read. If no row matches, ButtonOrderCurrent keeps the
        ' Integer default 0, and the If below skips the whole swap.
        While myReader1.Read
            ButtonOrderCurrent = myReader1.Item("ButtonOrder")
            Exit While
        End While


        'check if ButtonOrder > 1
        If ButtonOrderCurrent > 1 Then
            ' A button already at order 1, or one not found, is left as it is. ButtonOrderPrev is
            ' declared as String, and the numeric compare below converts it implicitly.
            Dim ButtonOrderPrev As String
            ' MAX over orders below the current one finds the nearest predecessor even across
            ' gaps. For example, with orders 1, 2 and 5, moving 5 picks 2, not 4.
            Dim myCommand1 As New SQLite.SQLiteCommand("SELECT MAX(ButtonOrder) FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", newConnection3)
            myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            myCommand1.Parameters.AddWithValue("@ButtonOrder", ButtonOrderCurrent)
            ' When no lower order exists, MAX yields a single NULL row, which maps to 0 and means
            ' no swap. For example, a lone button at order 4 has no predecessor. The scalar query
            ' is run a second time to fetch the value.
            If IsDBNull(myCommand1.ExecuteScalar) Then
                ButtonOrderPrev = 0
            Else
                ButtonOrderPrev = myCommand1.ExecuteScalar
            End If
            If ButtonOrderPrev <> 0 Then
                ' First of three updates: the current button's row is parked at 0. Without a
                ' temporary value, the next step would give both rows the same order and the last
                ' step could not tell them apart.
                myCommand1 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", newConnection3)
                myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                myCommand1.Parameters.AddWithValue("@TempButtonOrder", 0)
                myCommand1.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrderCurrent)
                myCommand1.ExecuteNonQuery()
                ' Second update: the predecessor takes the current order. For example, with
                ' current 5 and previous 2, the row at 2 becomes 5.
                myCommand1 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", newConnection3)
                myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                myCommand1.Parameters.AddWithValue("@NewButtonOrder", ButtonOrderCurrent)
                myCommand1.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrderPrev)
                myCommand1.ExecuteNonQuery()
                ' Third update: the parked row at 0 takes the predecessor's order, finishing the
                ' swap so that 5 becomes 2. This relies on no other row in the sub-menu already
                ' holding ButtonOrder 0, because any such row would also be set to
                ' ButtonOrderPrev. Every update matches on ButtonOrder rather than name, so rows
                ' sharing the current value move together.
                myCommand1 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", newConnection3)
                myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                myCommand1.Parameters.AddWithValue("@NewButtonOrder", ButtonOrderPrev)
                myCommand1.Parameters.AddWithValue("@TempButtonOrder", 0)
                myCommand1.ExecuteNonQuery()
            End If

        End If
        ' The reader stays open through the updates and is closed only here, just before its
        ' connection.
        myReader1.Close()
        newConnection3.Close()

        ' Form1's quick buttons and the editor are refreshed even when no swap happened.
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

    ''' <summary>
    ''' Same move-up flow as PictureBox4_Click, using LblCom3's text as the button name.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        PictureBox13.Top = PictureBox13.Top + 1
        Pause(0.04)
        PictureBox13.Top = PictureBox13.Top - 1


        Dim newConnection3 As SQLite.SQLiteConnection
        Dim ButtonName As String
        ' A label with no matching row in MainSubMenu leaves ButtonOrderCurrent at 0, so only the
        ' nudge and the refresh happen.
        ButtonName = LblCom3.Text


        Dim ButtonOrderCurrent As Integer
        Dim myReader1 As SQLite.SQLiteDataReader

        OpenQuickButtons()

        newConnection3 = New SQLite.SQLiteConnection(SQLConnectionString)

        Dim myCommand0 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonName=@ButtonName", newConnection3)
        myCommand0.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        myCommand0.Parameters.AddWithValue("@ButtonName", Trim(ButtonName))

        newConnection3.Open()
        myReader1 = myCommand0.ExecuteReader()

        While myReader1.Read
            ButtonOrderCurrent = myReader1.Item("ButtonOrder")
            Exit While
        End While


        'check if ButtonOrder > 1
        If ButtonOrderCurrent > 1 Then
            Dim ButtonOrderPrev As String
            Dim myCommand1 As New SQLite.SQLiteCommand("SELECT MAX(ButtonOrder) FROM " & TableString & " WHERE SubMenu = @SubMenu and ButtonOrder < @ButtonOrder", newConnection3)
            myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
            myCommand1.Parameters.AddWithValue("@ButtonOrder", ButtonOrderCurrent)
            ' With orders 1 and 3 in the sub-menu, moving 3 finds 1 here, and the swap leaves the
            ' moved button at 1 and the other at 3.
            If IsDBNull(myCommand1.ExecuteScalar) Then
                ButtonOrderPrev = 0
            Else
                ButtonOrderPrev = myCommand1.ExecuteScalar
            End If
            If ButtonOrderPrev <> 0 Then
                ' The same park-at-0, shift, restore sequence as in PictureBox4_Click swaps the
                ' two orders, with the same reliance on 0 being unused in this sub-menu.
                myCommand1 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @TempButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @CurrentButtonOrder", newConnection3)
                myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                myCommand1.Parameters.AddWithValue("@TempButtonOrder", 0)
                myCommand1.Parameters.AddWithValue("@CurrentButtonOrder", ButtonOrderCurrent)
                myCommand1.ExecuteNonQuery()
                myCommand1 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @PreviousButtonOrder", newConnection3)
                myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                myCommand1.Parameters.AddWithValue("@NewButtonOrder", ButtonOrderCurrent)
                myCommand1.Parameters.AddWithValue("@PreviousButtonOrder", ButtonOrderPrev)
                myCommand1.ExecuteNonQuery()
                myCommand1 = New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @NewButtonOrder WHERE SubMenu = @SubMenu and ButtonOrder = @TempButtonOrder", newConnection3)
                myCommand1.Parameters.AddWithValue("@SubMenu", MainSubMenu)
                myCommand1.Parameters.AddWithValue("@NewButtonOrder", ButtonOrderPrev)
                myCommand1.Parameters.AddWithValue("@TempButtonOrder", 0)
                myCommand1.ExecuteNonQuery()
            End If

        End If
        ' Closing the reader before the connection matches the order used in PictureBox4_Click.
        myReader1.Close()
        newConnection3.Close()

        ' The redraw runs after the connection is closed, on every path through this handler.
        Form1.RefreshQuickButtons() : RefreshEditor()
    End Sub

End Class
