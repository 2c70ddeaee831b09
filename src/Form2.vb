Imports System.Data.SQLite

''' <summary>
''' Adds an item to the Inventory table, or edits it when its code is already there. The sales
''' screen opens it with the unknown code already in Text1. The class's tax, tax 2 and warranty
''' rates are kept in the Markup table, which ringing up reads by class.
''' </summary>
Partial Class Form2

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

    Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Centers the form on the screen before the lists are filled.
        CenterForm(Me)

        ' Classes come from Markup, supplier IDs from Supplier. A new class or supplier can still be
        ' typed in.
        Call OpenMarkup()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        ' The query text is SqlCommandString as it stands after OpenMarkup. It is read again after
        ' OpenSupplier for the supplier list.
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' BeginUpdate and EndUpdate hold off redrawing until every class is added.
        Combo1.BeginUpdate()
        While reader.Read()
            Combo1.Items.Add(reader("Class").ToString)
        End While
        Combo1.EndUpdate()
        reader.Close()
        connection.Close()

        Call OpenSupplier()
        connection = New SQLiteConnection(SQLConnectionString)
        command = New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        reader = command.ExecuteReader()
        Combo2.BeginUpdate()
        While reader.Read()
            Combo2.Items.Add(reader("supplierid").ToString)
        End While
        Combo2.EndUpdate()
        reader.Close()
        connection.Close()

        ' The caller may already have put a code in Text1 before Show.
        Dim code As String = Text1.Text
        ' ClearFields would wipe the code the caller passed in, so the code is saved first and put
        ' back afterwards.
        ClearFields()
        Text1.Text = code
        ' An item passed in by the caller is loaded at once when its code already exists.
        If Trim(Text1.Text) <> "" Then LoadItem()
    End Sub

    ''' <summary>
    ''' Empties every box and sets the defaults of a new Inventory row.
    ''' </summary>
    Private Sub ClearFields()
        Text1.Text = ""
        Text2.Text = ""
        Combo1.Text = ""
        ' Numeric boxes start at "0" so they pass the numeric check in Button17_Click. Text boxes
        ' start at "none", the value stored for a blank entry.
        Text3.Text = "0"
        Text4.Text = "0"
        Text5.Text = "0"
        Text6.Text = "0"
        Combo2.Text = ""
        Text7.Text = "0"
        Text8.Text = "0"
        Text9.Text = "none"
        Text10.Text = "0"
        Text11.Text = "0"
        Text12.Text = "0"
        Text13.Text = "none"
        Text14.Text = "none"
        ' A new item starts with dtq checked and every other flag cleared.
        CheckBox1.Checked = True
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = False
    End Sub

    ''' <summary>
    ''' Fills the boxes from the Inventory row whose ItemID is the code in Text1, if there is one.
    ''' </summary>
    Private Sub LoadItem()
        Call OpenInventory()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT * FROM Inventory WHERE ItemID = @ItemID", connection)
        ' The code is trimmed and upper-cased the same way Button17_Click stores it. For example,
        ' typing "ab12 " finds the row saved as "AB12".
        command.Parameters.AddWithValue("@ItemID", Trim(UCase(Text1.Text)))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' When no row matches, the boxes keep their values, so a new code keeps the defaults from
        ' ClearFields.
        If reader.Read() Then
            Text2.Text = reader("ItemDescription").ToString
            Combo1.Text = reader("Class").ToString
            Text3.Text = reader("SupplyPrice").ToString
            Text4.Text = reader("markup").ToString
            Text5.Text = reader("Stock").ToString
            Text6.Text = reader("EstimatedShipping").ToString
            Combo2.Text = reader("SupplierID").ToString
            Text7.Text = reader("comm").ToString
            Text8.Text = reader("lsan").ToString
            Text9.Text = reader("ItemPicture").ToString
            Text13.Text = reader("basedon").ToString
            Text14.Text = reader("Expires").ToString
            CheckBox1.Checked = CBool(reader("dtq"))
            CheckBox2.Checked = CBool(reader("Lsa"))
            CheckBox3.Checked = CBool(reader("OnOrder"))
            CheckBox4.Checked = CBool(reader("Weighed"))
            CheckBox5.Checked = CBool(reader("TrackSerial"))
            CheckBox6.Checked = CBool(reader("memberpackage"))
        End If
        reader.Close()
        connection.Close()
        ' The class rates are refreshed even when no item was found, using whatever class Combo1
        ' holds.
        LoadClass()
    End Sub

    ''' <summary>
    ''' Shows the Markup rates of the class in Combo1, when the class has a row there.
    ''' </summary>
    Private Sub LoadClass()
        Call OpenMarkup()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT * FROM Markup WHERE Class = @Class", connection)
        ' The class is matched upper-cased, as it is saved.
        command.Parameters.AddWithValue("@Class", Trim(UCase(Combo1.Text)))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' When the class has no Markup row, the three rate boxes keep their previous values.
        If reader.Read() Then
            Text10.Text = reader("tax").ToString
            Text11.Text = reader("tax2").ToString
            Text12.Text = reader("Warranty").ToString
        End If
        reader.Close()
        connection.Close()
    End Sub

    Private Sub Text1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.Leave
        ' Leaving the code box looks the item up, so typing an existing code fills the form before
        ' saving.
        If Trim(Text1.Text) <> "" Then LoadItem()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Picking a class from the list shows that class's tax, tax 2 and warranty rates.
        LoadClass()
    End Sub

    ''' <summary>
    ''' Saves the item: the row is updated when the code exists and inserted otherwise. Codes and
    ''' classes are stored trimmed and upper-cased, the way ringing up looks them up.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1

        ' Required fields are checked in order, and the first one missing gets the focus.
        If Trim(Text1.Text) = "" Then
            MsgBox("Please enter the item ID or barcode", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text1.Focus()
            Exit Sub
        ElseIf Trim(Text2.Text) = "" Then
            MsgBox("Please enter the description of the item", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text2.Focus()
            Exit Sub
        ElseIf Trim(Combo1.Text) = "" Then
            MsgBox("Please enter the class of the item", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Combo1.Focus()
            Exit Sub
        End If
        ' These are the boxes bound with CDbl below. Checking them first means the conversions do
        ' not fail. Text9, Text13 and Text14 are stored as text and are not checked.
        For Each box As TextBox In New TextBox() {Text3, Text4, Text5, Text6, Text7, Text8, Text10, Text11, Text12}
            If Not IsNumeric(box.Text) Then
                MsgBox("Please enter a number here", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                box.Focus()
                Exit Sub
            End If
        Next

        Dim itemID As String = Trim(UCase(Text1.Text))
        Dim itemClass As String = Trim(UCase(Combo1.Text))
        Dim supplier As String = Trim(Combo2.Text)
        ' Blank optional text is stored as "none", the same default ClearFields shows.
        If supplier = "" Then supplier = "none"
        Dim picture As String = Trim(Text9.Text)
        If picture = "" Then picture = "none"
        Dim basedOn As String = Trim(Text13.Text)
        If basedOn = "" Then basedOn = "none"
        Dim expires As String = Trim(Text14.Text)
        If expires = "" Then expires = "none"

        Call OpenInventory()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        Dim count As New SQLiteCommand("SELECT COUNT(*) FROM Inventory WHERE ItemID = @ItemID", connection)
        count.Parameters.AddWithValue("@ItemID", itemID)
        Dim command As SQLiteCommand
        ' The count decides between UPDATE and INSERT, so saving an existing code edits it instead
        ' of adding a second row.
        If CType(count.ExecuteScalar(), Integer) > 0 Then
            command = New SQLiteCommand("UPDATE Inventory SET ItemDescription = @ItemDescription, Class = @Class, SupplyPrice = @SupplyPrice, markup = @markup, Stock = @Stock, EstimatedShipping = @EstimatedShipping, SupplierID = @SupplierID, comm = @comm, lsan = @lsan, ItemPicture = @ItemPicture, dtq = @dtq, Lsa = @Lsa, OnOrder = @OnOrder, Weighed = @Weighed, TrackSerial = @TrackSerial, memberpackage = @memberpackage, basedon = @basedon, Expires = @Expires WHERE ItemID = @ItemID", connection)
        Else
            command = New SQLiteCommand("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, markup, Stock, EstimatedShipping, SupplierID, comm, lsan, ItemPicture, dtq, Lsa, OnOrder, Weighed, TrackSerial, memberpackage, basedon, Expires, DateSupplied) VALUES (@ItemID, @ItemDescription, @Class, @SupplyPrice, @markup, @Stock, @EstimatedShipping, @SupplierID, @comm, @lsan, @ItemPicture, @dtq, @Lsa, @OnOrder, @Weighed, @TrackSerial, @memberpackage, @basedon, @Expires, @DateSupplied)", connection)
            ' DateSupplied is set only when the item is new, so editing an item keeps its first
            ' date.
            command.Parameters.AddWithValue("@DateSupplied", Today)
        End If
        ' The parameters are named, so they can be added in any order and after the DateSupplied
        ' one.
        command.Parameters.AddWithValue("@ItemID", itemID)
        command.Parameters.AddWithValue("@ItemDescription", Trim(Text2.Text))
        command.Parameters.AddWithValue("@Class", itemClass)
        command.Parameters.AddWithValue("@SupplyPrice", CDbl(Text3.Text))
        command.Parameters.AddWithValue("@markup", CDbl(Text4.Text))
        command.Parameters.AddWithValue("@Stock", CDbl(Text5.Text))
        command.Parameters.AddWithValue("@EstimatedShipping", CDbl(Text6.Text))
        command.Parameters.AddWithValue("@SupplierID", supplier)
        command.Parameters.AddWithValue("@comm", CDbl(Text7.Text))
        command.Parameters.AddWithValue("@lsan", CDbl(Text8.Text))
        command.Parameters.AddWithValue("@ItemPicture", picture)
        command.Parameters.AddWithValue("@dtq", CheckBox1.Checked)
        command.Parameters.AddWithValue("@Lsa", CheckBox2.Checked)
        command.Parameters.AddWithValue("@OnOrder", CheckBox3.Checked)
        command.Parameters.AddWithValue("@Weighed", CheckBox4.Checked)
        command.Parameters.AddWithValue("@TrackSerial", CheckBox5.Checked)
        command.Parameters.AddWithValue("@memberpackage", CheckBox6.Checked)
        command.Parameters.AddWithValue("@basedon", basedOn)
        command.Parameters.AddWithValue("@Expires", expires)
        command.ExecuteNonQuery()
        connection.Close()

        ' The class's rates go into Markup, updated when the class exists and inserted otherwise.
        Call OpenMarkup()
        connection = New SQLiteConnection(SQLConnectionString)
        connection.Open()
        count = New SQLiteCommand("SELECT COUNT(*) FROM Markup WHERE Class = @Class", connection)
        count.Parameters.AddWithValue("@Class", itemClass)
        If CType(count.ExecuteScalar(), Integer) > 0 Then
            command = New SQLiteCommand("UPDATE Markup SET tax = @tax, tax2 = @tax2, Warranty = @Warranty WHERE Class = @Class", connection)
        Else
            command = New SQLiteCommand("INSERT INTO Markup (Class, tax, tax2, Warranty) VALUES (@Class, @tax, @tax2, @Warranty)", connection)
            ' A class typed in for the first time is added to the list, so the next item can pick
            ' it.
            Combo1.Items.Add(itemClass)
        End If
        command.Parameters.AddWithValue("@Class", itemClass)
        command.Parameters.AddWithValue("@tax", CDbl(Text10.Text))
        command.Parameters.AddWithValue("@tax2", CDbl(Text11.Text))
        command.Parameters.AddWithValue("@Warranty", CDbl(Text12.Text))
        command.ExecuteNonQuery()
        connection.Close()

        MsgBox("Item " & itemID & " saved successfully!", MsgBoxStyle.Information, "Information")
        ' Clears the form for the next item once both tables are written.
        ClearFields()
        Text1.Focus()
    End Sub

    ''' <summary>
    ''' Discards the entries without saving and restores the defaults for a new item.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top += 1
        Pause(0.04)
        Button18.Top -= 1
        ClearFields()
        Text1.Focus()
    End Sub

End Class
