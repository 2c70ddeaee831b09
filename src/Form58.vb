Imports System.Data.SQLite

''' <summary>
''' Coupon design. A coupon is one Coupons row (name, code, discount, barcode size and alignment)
''' and its printed lines in CouponLines. PrintCoupons drives this form: Button11_Click empties it,
''' then the coupon name goes into Combo2 and Combo2_SelectedValueChanged loads the lines into
''' List5 (line number), List6 (text), List7 (font), List8 (size), List9 (ARGB colour), List10
''' (style), List11 (effect) and List12 (alignment); Text12 holds the code printed as a barcode,
''' Text5 its font size and Combo1 its alignment.
''' </summary>
Partial Class Form58

    ''' <summary>
    ''' Set while one list's selection is copied to the others.
    ''' </summary>
    Private syncing As Boolean

    ''' <summary>
    ''' Returns to the main menu form.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    Private Sub Form58_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        ' Combo1 holds the barcode alignment and Combo6 the line alignment; Combo4 holds the font
        ' styles and Combo5 the effects for new lines.
        Combo1.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Combo6.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Combo4.Items.AddRange(New Object() {"Regular", "Bold", "Italic", "BoldItalic"})
        Combo5.Items.AddRange(New Object() {"None", "Underline", "Strikethru"})
        Combo3.BeginUpdate()
        ' Combo3 lists the names of the font families installed on the machine.
        For Each family As FontFamily In FontFamily.Families
            Combo3.Items.Add(family.Name)
        Next
        Combo3.EndUpdate()

        Call OpenCoupons()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        ' Runs SqlCommandString after OpenCoupons and adds each returned cpnname to the coupon
        ' dropdown.
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        Combo2.BeginUpdate()
        While reader.Read()
            Combo2.Items.Add(reader("cpnname").ToString)
        End While
        Combo2.EndUpdate()
        reader.Close()
        connection.Close()

        ' The form opens on an empty coupon.
        Button11_Click(Button11, New System.EventArgs())
    End Sub

    Private Function LineLists() As ListBox()
        ' There are nine parallel lists, one for each line attribute, with List13 holding line
        ' spacing. Index i in each list describes the same coupon line, so every add, remove and
        ' clear goes through all nine lists together.
        Return New ListBox() {List5, List6, List7, List8, List9, List10, List11, List12, List13}
    End Function

    ''' <summary>
    ''' Starts a new, empty coupon.
    ''' </summary>
    Public Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Button11.Top += 1
        Pause(0.04)
        Button11.Top -= 1
        Combo2.Text = ""
        Text12.Text = ""
        Text5.Text = "20"
        Combo1.Text = "Center"
        Text1.Text = "0"
        Text2.Text = "0"
        Text3.Text = ""
        Combo3.Text = "Arial"
        Text4.Text = "12"
        Combo4.Text = "Regular"
        Combo5.Text = "None"
        Combo6.Text = "Center"
        ' Label14's background colour is the colour swatch used for new lines.
        Label14.BackColor = Color.Black
        For Each list As ListBox In LineLists()
            list.Items.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Loads the coupon named in Combo2 and its lines, in line order.
    ''' </summary>
    Public Sub Combo2_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedValueChanged
        Dim name As String = Trim(Combo2.Text)
        ' The lists are cleared first, so lines from the previously shown coupon never stay when
        ' the new name has fewer lines or none.
        For Each list As ListBox In LineLists()
            list.Items.Clear()
        Next

        Call OpenCoupons()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT * FROM Coupons WHERE cpnname = @cpnname", connection)
        command.Parameters.AddWithValue("@cpnname", name)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' If no Coupons row matches the name, the barcode and discount fields keep their current
        ' values.
        If reader.Read() Then
            Text12.Text = reader("cpncode").ToString
            Text5.Text = reader("brcdfntsize").ToString
            Combo1.Text = reader("barcodeAlignment").ToString
            Text1.Text = reader("pricedscnt").ToString
            Text2.Text = reader("percentagedscnt").ToString
        End If
        reader.Close()
        connection.Close()

        Call OpenCouponLines()
        connection = New SQLiteConnection(SQLConnectionString)
        command = New SQLiteCommand("SELECT * FROM CouponLines WHERE cpnname = @cpnname ORDER BY [lineNo]", connection)
        command.Parameters.AddWithValue("@cpnname", name)
        connection.Open()
        reader = command.ExecuteReader()
        While reader.Read()
            ' Lines are numbered 1, 2, 3 by their position in the ORDER BY [lineNo] result, not by
            ' the stored numbers.
            List5.Items.Add(List5.Items.Count + 1)
            List6.Items.Add(reader("lntext").ToString)
            List7.Items.Add(reader("fntname").ToString)
            List8.Items.Add(reader("fntsize").ToString)
            ' The colour is kept as an ARGB integer, the same form Command1 adds and Button17
            ' saves.
            List9.Items.Add(CInt(reader("fntcolor")))
            List10.Items.Add(reader("fntstyle").ToString)
            List11.Items.Add(reader("fnteffect").ToString)
            List12.Items.Add(reader("txtalignment").ToString)
            List13.Items.Add(reader("LineSpacing").ToString)
        End While
        reader.Close()
        connection.Close()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' The dialog opens on the current swatch colour; Cancel leaves it unchanged.
        ColorDialog1.Color = Label14.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then Label14.BackColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Adds the line typed in Text3, with the chosen font, size, colour, style, effect and
    ''' alignment, at the end of the coupon.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        If Trim(Text3.Text) = "" Then
            MsgBox("Please type the text of the line", MsgBoxStyle.Critical, "Error")
            Text3.Focus()
            Exit Sub
        End If
        If Not IsNumeric(Text4.Text) Then
            MsgBox("Please enter the font size", MsgBoxStyle.Critical, "Error")
            Text4.Focus()
            Exit Sub
        End If
        List5.Items.Add(List5.Items.Count + 1)
        List6.Items.Add(Text3.Text)
        List7.Items.Add(Trim(Combo3.Text))
        List8.Items.Add(Trim(Text4.Text))
        ' ToArgb gives a signed integer; opaque black, for example, is -16777216.
        List9.Items.Add(Label14.BackColor.ToArgb())
        List10.Items.Add(Combo4.Text)
        List11.Items.Add(Combo5.Text)
        List12.Items.Add(Combo6.Text)
        ' New lines always get line spacing "0"; the form has no control to change it.
        List13.Items.Add("0")
        Text3.Text = ""
        Text3.Focus()
    End Sub

    ''' <summary>
    ''' Removes the selected line and numbers the remaining lines again.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' The selection is read from List6. Lists_SelectedIndexChanged keeps all nine lists on the
        ' same index, so any of them would give the same line.
        Dim index As Integer = List6.SelectedIndex
        If index < 0 Then Exit Sub
        For Each list As ListBox In LineLists()
            ' Removing the same index from every list keeps the lists aligned.
            list.Items.RemoveAt(index)
        Next
        For i As Integer = 0 To List5.Items.Count - 1
            List5.Items(i) = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Selecting a row in one list selects the same line in all of them.
    ''' </summary>
    Private Sub Lists_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List5.SelectedIndexChanged, List6.SelectedIndexChanged, List7.SelectedIndexChanged, List8.SelectedIndexChanged, List9.SelectedIndexChanged, List10.SelectedIndexChanged, List11.SelectedIndexChanged, List12.SelectedIndexChanged, List13.SelectedIndexChanged
        ' Setting SelectedIndex on the other lists raises this handler again for each of them. The
        ' flag makes those nested calls return at once.
        If syncing Then Exit Sub
        syncing = True
        Dim index As Integer = CType(sender, ListBox).SelectedIndex
        For Each list As ListBox In LineLists()
            ' The index is only applied to lists long enough to hold it. An index of -1 passes
            ' this test and clears the selection in every list.
            If index < list.Items.Count Then list.SelectedIndex = index
        Next
        syncing = False
    End Sub

    ''' <summary>
    ''' Saves the coupon: its Coupons row and all its CouponLines rows are replaced.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        Dim name As String = Trim(Combo2.Text)
        If name = "" Then
            MsgBox("Please enter the name of the coupon", MsgBoxStyle.Critical, "Error")
            Combo2.Focus()
            Exit Sub
        ElseIf Trim(Text12.Text) = "" Then
            MsgBox("Please enter the code of the coupon", MsgBoxStyle.Critical, "Error")
            Text12.Focus()
            Exit Sub
        End If
        ' The barcode size and both discount fields must be numeric, because the CDbl calls below
        ' depend on it.
        For Each box As TextBox In New TextBox() {Text5, Text1, Text2}
            If Not IsNumeric(box.Text) Then
                MsgBox("Please enter a number here", MsgBoxStyle.Critical, "Error")
                box.Focus()
                Exit Sub
            End If
        Next

        Call OpenCoupons()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        ' Deleting before inserting replaces any existing coupon with this name; for a new name
        ' the DELETE removes nothing.
        Dim command As New SQLiteCommand("DELETE FROM Coupons WHERE cpnname = @cpnname", connection)
        command.Parameters.AddWithValue("@cpnname", name)
        command.ExecuteNonQuery()
        command = New SQLiteCommand("INSERT INTO Coupons (cpncode, brcdfntsize, pricedscnt, percentagedscnt, barcodeAlignment, cpnname) VALUES (@cpncode, @brcdfntsize, @pricedscnt, @percentagedscnt, @barcodeAlignment, @cpnname)", connection)
        command.Parameters.AddWithValue("@cpncode", Trim(Text12.Text))
        command.Parameters.AddWithValue("@brcdfntsize", CDbl(Text5.Text))
        command.Parameters.AddWithValue("@pricedscnt", CDbl(Text1.Text))
        command.Parameters.AddWithValue("@percentagedscnt", CDbl(Text2.Text))
        command.Parameters.AddWithValue("@barcodeAlignment", Combo1.Text)
        command.Parameters.AddWithValue("@cpnname", name)
        command.ExecuteNonQuery()
        connection.Close()

        Call OpenCouponLines()
        connection = New SQLiteConnection(SQLConnectionString)
        connection.Open()
        ' All stored lines of the coupon are removed, then the lists are written back with lineNo
        ' 1, 2, 3 in list order.
        command = New SQLiteCommand("DELETE FROM CouponLines WHERE cpnname = @cpnname", connection)
        command.Parameters.AddWithValue("@cpnname", name)
        command.ExecuteNonQuery()
        For i As Integer = 0 To List6.Items.Count - 1
            command = New SQLiteCommand("INSERT INTO CouponLines (cpnname, [lineNo], lntext, fntsize, fntcolor, fntstyle, fnteffect, fntname, txtalignment, LineSpacing) VALUES (@cpnname, @lineNo, @lntext, @fntsize, @fntcolor, @fntstyle, @fnteffect, @fntname, @txtalignment, @LineSpacing)", connection)
            command.Parameters.AddWithValue("@cpnname", name)
            command.Parameters.AddWithValue("@lineNo", i + 1)
            command.Parameters.AddWithValue("@lntext", List6.Items(i).ToString)
            command.Parameters.AddWithValue("@fntsize", List8.Items(i).ToString)
            ' List9 items are the integers added by Command1 or read by
            ' Combo2_SelectedValueChanged.
            command.Parameters.AddWithValue("@fntcolor", CInt(List9.Items(i)))
            command.Parameters.AddWithValue("@fntstyle", List10.Items(i).ToString)
            command.Parameters.AddWithValue("@fnteffect", List11.Items(i).ToString)
            command.Parameters.AddWithValue("@fntname", List7.Items(i).ToString)
            command.Parameters.AddWithValue("@txtalignment", List12.Items(i).ToString)
            command.Parameters.AddWithValue("@LineSpacing", List13.Items(i).ToString)
            command.ExecuteNonQuery()
        Next
        connection.Close()

        ' A newly saved coupon name is added to the dropdown so it can be picked without reopening
        ' the form.
        If Not Combo2.Items.Contains(name) Then Combo2.Items.Add(name)
        MsgBox("Coupon saved successfully!", MsgBoxStyle.Information, "Information")
    End Sub

    ''' <summary>
    ''' Deletes the coupon named in Combo2, its lines and its rules. The rule tables keep the coupon
    ''' name in their cpncode column, which is what ringing up looks them up by.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top += 1
        Pause(0.04)
        Button21.Top -= 1
        Dim name As String = Trim(Combo2.Text)
        If name = "" Then Exit Sub
        If MsgBox("Are you sure you want to delete this coupon?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete") <> MsgBoxResult.Yes Then Exit Sub

        Call OpenCoupons()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        Dim command As New SQLiteCommand("DELETE FROM Coupons WHERE cpnname = @cpnname", connection)
        command.Parameters.AddWithValue("@cpnname", name)
        command.ExecuteNonQuery()
        command = New SQLiteCommand("DELETE FROM CouponLines WHERE cpnname = @cpnname", connection)
        command.Parameters.AddWithValue("@cpnname", name)
        command.ExecuteNonQuery()
        ' The same parameter pattern runs against each of the five rule tables, matching their
        ' cpncode column to the coupon name.
        For Each rules As String In New String() {"CouponClass", "CouponDate", "CouponDay", "CouponItem", "CouponTime"}
            command = New SQLiteCommand("DELETE FROM " & rules & " WHERE cpncode = @cpncode", connection)
            command.Parameters.AddWithValue("@cpncode", name)
            command.ExecuteNonQuery()
        Next
        connection.Close()

        Combo2.Items.Remove(name)
        ' After the delete, the form is reset to an empty coupon.
        Button11_Click(Button11, New System.EventArgs())
        MsgBox("Coupon deleted!", MsgBoxStyle.Information, "Information")
    End Sub

End Class
