Imports System.Data.SQLite

''' <summary>
''' Edits the rules a coupon must meet when it is rung up, kept in CouponClass, CouponItem,
''' CouponDate, CouponDay and CouponTime. Ringing up (Form1.GetCouponRestrictions) looks these rows
''' up by the coupon's name in their cpncode column, so the name is what is stored there. Dates are
''' kept as "from - to" and times as "h:mm AM - h:mm PM", the forms Form1.CheckCouponRestrictions
''' splits on the dash; days are kept as the short day name it compares with.
''' </summary>
Partial Class CouponRules

    ''' <summary>
    ''' Returns to the main menu form.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The button drops one pixel, waits briefly and moves back, giving a pressed look before
        ' the form closes.
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
        ' The main menu is shown and brought to the front after this window closes.
        Form1.Show()
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' The day boxes, Sunday first, in the order of the culture's day names.
    ''' </summary>
    Private Function DayBoxes() As CheckBox()
        ' Load, Combo2_SelectedIndexChanged and Button17_Click index this array with the same i as
        ' the culture's DayNames and AbbreviatedDayNames, so changing the box order would label,
        ' check and save the wrong days.
        Return New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7}
    End Function

    Private Sub CouponRules_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        Dim boxes() As CheckBox = DayBoxes()
        For i As Integer = 0 To 6
            ' The labels follow the current culture, so the boxes read in the user's language.
            boxes(i).Text = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames(i)
        Next

        ' Combo2 lists the coupons, Combo1 the Markup classes that go to List4, and Combo3 the
        ' inventory item IDs that go to List5; ClearRules then starts the form with no coupon's
        ' rules shown.
        FillCombo(Combo2, "SELECT cpnname FROM Coupons ORDER BY cpnname")
        FillCombo(Combo1, "SELECT Class FROM Markup ORDER BY Class")
        FillCombo(Combo3, "SELECT ItemID FROM Inventory ORDER BY ItemID")
        ClearRules()
    End Sub

    Private Sub FillCombo(ByVal combo As ComboBox, ByVal query As String)
        Dim connection As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        Dim command As New SQLiteCommand(query, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' Only the first column is read, and the combo is not emptied first, so this is called
        ' once per combo at load; BeginUpdate holds off repainting while the rows are added.
        combo.BeginUpdate()
        While reader.Read()
            combo.Items.Add(reader(0).ToString)
        End While
        combo.EndUpdate()
        reader.Close()
        connection.Close()
    End Sub

    Private Sub ClearRules()
        ' Only the rule lists and day boxes are reset; the three combos keep their items.
        List2.Items.Clear()
        List3.Items.Clear()
        List4.Items.Clear()
        List5.Items.Clear()
        For Each box As CheckBox In DayBoxes()
            box.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Loads the rules of the chosen coupon.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        ClearRules()
        ' The name is trimmed here, and LoadList compares it upper-cased, so " spring10" finds
        ' rows stored as "SPRING10".
        Dim name As String = Trim(Combo2.Text)
        LoadList(List4, "CouponClass", "Class", name)
        LoadList(List5, "CouponItem", "Item", name)
        LoadList(List2, "CouponDate", "CpnDate", name)
        LoadList(List3, "CouponTime", "cpntime", name)

        ' A hidden ListBox lets LoadList be reused for the days, which become check boxes rather
        ' than a visible list.
        Dim days As New ListBox
        LoadList(days, "CouponDay", "CpnDay", name)
        Dim shortNames() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames
        Dim boxes() As CheckBox = DayBoxes()
        For Each day As Object In days.Items
            For i As Integer = 0 To 6
                ' Only the first three letters are compared, ignoring case, so a stored "Tue",
                ' "TUESDAY" or "tue" all check the Tuesday box at index 2.
                If UCase(Microsoft.VisualBasic.Left(Trim(day.ToString), 3)) = UCase(Microsoft.VisualBasic.Left(shortNames(i), 3)) Then boxes(i).Checked = True
            Next
        Next
    End Sub

    Private Sub LoadList(ByVal list As ListBox, ByVal table As String, ByVal column As String, ByVal name As String)
        Dim connection As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        ' Table and column are fixed names passed from this class; only the coupon name is bound
        ' as a parameter, and both sides are upper-cased for the match.
        Dim command As New SQLiteCommand("SELECT " & column & " FROM " & table & " WHERE upper(cpncode) = @cpncode", connection)
        command.Parameters.AddWithValue("@cpncode", UCase(name))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While reader.Read()
            list.Items.Add(reader(0).ToString)
        End While
        reader.Close()
        connection.Close()
    End Sub

    ''' <summary>
    ''' Adds the text to the list unless it is blank or already listed (ignoring case).
    ''' </summary>
    Private Sub AddOnce(ByVal list As ListBox, ByVal value As String)
        ' Trimming first makes " Snacks " and "SNACKS" count as the same entry.
        value = Trim(value)
        If value = "" Then Exit Sub
        For Each entry As Object In list.Items
            If UCase(entry.ToString) = UCase(value) Then Exit Sub
        Next
        list.Items.Add(value)
    End Sub

    ''' <summary>
    ''' With a row selected, removes it; with none selected, empties the list.
    ''' </summary>
    Private Sub RemoveSelected(ByVal list As ListBox)
        ' A SelectedIndex of -1 means nothing is selected, so the remove buttons then clear the
        ' whole list.
        If list.SelectedIndex < 0 Then
            list.Items.Clear()
        Else
            list.Items.RemoveAt(list.SelectedIndex)
        End If
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        AddOnce(List4, Combo1.Text)
    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        RemoveSelected(List4)
    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        AddOnce(List5, Combo3.Text)
    End Sub

    Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        RemoveSelected(List5)
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Only the date parts are compared, so a range of a single day is allowed.
        If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then
            MsgBox("Please make sure ""from date"" is earlier date than ""to date""", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' The two culture short dates are joined by " - ", and AddOnce drops a range already
        ' listed.
        AddOnce(List2, DateTimePicker1.Value.ToShortDateString & " - " & DateTimePicker2.Value.ToShortDateString)
    End Sub

    Private Sub Command9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
        RemoveSelected(List2)
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' TimeOfDay ignores the pickers' dates; equal times are allowed and give a range of one
        ' minute's start.
        If DateTimePicker3.Value.TimeOfDay > DateTimePicker4.Value.TimeOfDay Then
            MsgBox("Please make sure ""from time"" is earlier than ""to time""", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' "h:mm tt" drops the leading zero of the hour, so 9:00 to 17:30 is stored as "9:00 AM -
        ' 5:30 PM".
        AddOnce(List3, Format(DateTimePicker3.Value, "h:mm tt") & " - " & Format(DateTimePicker4.Value, "h:mm tt"))
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        RemoveSelected(List3)
    End Sub

    ''' <summary>
    ''' Replaces all the rules of the chosen coupon with the ones shown.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        Dim name As String = Trim(Combo2.Text)
        If name = "" Then
            MsgBox("Please choose a coupon!", MsgBoxStyle.Critical, "Error")
            Combo2.Focus()
            Exit Sub
        End If

        Dim days As New ListBox
        ' The checked days are saved as abbreviated names of the current culture, Sunday first,
        ' which the three-letter comparison on load reads back.
        Dim shortNames() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames
        Dim boxes() As CheckBox = DayBoxes()
        For i As Integer = 0 To 6
            If boxes(i).Checked Then days.Items.Add(shortNames(i))
        Next

        ' One open connection is shared by all five saves, which are each done in turn.
        Dim connection As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")
        connection.Open()
        SaveList(connection, List4, "CouponClass", "Class", name)
        SaveList(connection, List5, "CouponItem", "Item", name)
        SaveList(connection, List2, "CouponDate", "CpnDate", name)
        SaveList(connection, List3, "CouponTime", "cpntime", name)
        SaveList(connection, days, "CouponDay", "CpnDay", name)
        connection.Close()
        MsgBox("Coupon rules saved successfully!", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub SaveList(ByVal connection As SQLiteConnection, ByVal list As ListBox, ByVal table As String, ByVal column As String, ByVal name As String)
        ' The delete matches any casing of the name, so rows saved earlier as "spring10" are
        ' removed when "Spring10" is saved; an empty list thus clears that rule table for the
        ' coupon.
        Dim command As New SQLiteCommand("DELETE FROM " & table & " WHERE upper(cpncode) = @cpncode", connection)
        command.Parameters.AddWithValue("@cpncode", UCase(name))
        command.ExecuteNonQuery()
        For Each entry As Object In list.Items
            ' The inserts store the trimmed name as typed, one row per list entry, each through
            ' its own command and parameters.
            command = New SQLiteCommand("INSERT INTO " & table & " (cpncode, " & column & ") VALUES (@cpncode, @value)", connection)
            command.Parameters.AddWithValue("@cpncode", name)
            command.Parameters.AddWithValue("@value", entry.ToString)
            command.ExecuteNonQuery()
        Next
    End Sub

End Class
