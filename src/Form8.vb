' Edits the receipt settings. Load fills Combo1 with the installed font families and then shows
' the first row of Setup2 and of Setup. Save checks the entries, writes both tables and then
' copies the values into the shared receipt variables. Before each read or write, OpenSetup2 or
' OpenSetup is called, and the connection and query are then built from SQLConnectionString and
' SqlCommandString, so that call must come first.
Imports System.Data.SQLite

''' <summary>
''' Receipt setup (menu item ri, beside Gi general info): the receipt settings Form1 reads when it
''' starts and no other screen edits. Font, font size and the logo, barcode and customer lines are
''' in Setup2; the logo file and the horizontal margin are in the local Setup of PM.db3.
''' </summary>
Partial Class Form8

    ''' <summary>
    ''' The button drops one pixel, waits through Pause and moves back, giving a pressed look,
    ''' before the form closes and Form1 comes back to the front.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    Private Sub Form8_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        Combo1.BeginUpdate()
        ' The list is filled before the stored settings are read, so the saved font name is set
        ' after every family is already offered.
        For Each family As FontFamily In FontFamily.Families
            Combo1.Items.Add(family.Name)
        Next
        Combo1.EndUpdate()

        ' Only the first row of each table is read.
        Call OpenSetup2()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        If reader.Read() Then
            Combo1.Text = reader("ReceiptFontName").ToString
            Text1.Text = reader("ReceiptFontSize").ToString
            CheckBox1.Checked = CBool(reader("ReceiptLogo"))
            CheckBox2.Checked = CBool(reader("ReceiptBarcode"))
            CheckBox3.Checked = CBool(reader("ReceiptCustomerName"))
            CheckBox4.Checked = CBool(reader("ReceiptCustomerAddress"))
            CheckBox5.Checked = CBool(reader("ReceiptCustomerPhone"))
        End If
        reader.Close()
        connection.Close()

        ' The same variables are reused for the Setup table; OpenSetup is called first so that the
        ' second connection and query point at that table.
        Call OpenSetup()
        connection = New SQLiteConnection(SQLConnectionString)
        command = New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        reader = command.ExecuteReader()
        If reader.Read() Then
            ' A logo left blank was saved as "none", so this box then shows "none" and
            ' Button17_Click saves that text again unchanged.
            Text2.Text = reader("logo").ToString
            Text3.Text = reader("horizontalreceiptmargin").ToString
        End If
        reader.Close()
        connection.Close()
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        OpenFileDialog1.Filter = "Pictures (*.bmp;*.jpg;*.gif;*.png)|*.bmp;*.jpg;*.gif;*.png|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then Text2.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Saves the settings. The UPDATEs have no WHERE clause, so every row gets the values, as in the
    ''' other setup screens. The values Form1 already loaded are set as well, so they apply at once.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        ' The checks run in order (font, font size, margin). The first failure focuses its box and
        ' leaves the handler before any table is written.
        If Trim(Combo1.Text) = "" Then
            MsgBox("Please choose the receipt font", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Combo1.Focus()
            Exit Sub
        End If
        ' IsNumeric also accepts decimals. CSng keeps "9.5" as 9.5 for the font size, but the
        ' margin is later rounded by CInt, where "7.5" becomes 8 and "6.5" becomes 6.
        For Each box As TextBox In New TextBox() {Text1, Text3}
            If Not IsNumeric(box.Text) Then
                MsgBox("Please enter a number here", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                box.Focus()
                Exit Sub
            End If
        Next
        Dim logoFile As String = Trim(Text2.Text)
        If logoFile = "" Then logoFile = "none"

        ' The two UPDATEs use separate connections and no transaction, so a failure in the second
        ' one leaves Setup2 already changed.
        Call OpenSetup2()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        Dim command As New SQLiteCommand("UPDATE Setup2 SET ReceiptFontName = @ReceiptFontName, ReceiptFontSize = @ReceiptFontSize, ReceiptLogo = @ReceiptLogo, ReceiptBarcode = @ReceiptBarcode, ReceiptCustomerName = @ReceiptCustomerName, ReceiptCustomerAddress = @ReceiptCustomerAddress, ReceiptCustomerPhone = @ReceiptCustomerPhone", connection)
        command.Parameters.AddWithValue("@ReceiptFontName", Trim(Combo1.Text))
        command.Parameters.AddWithValue("@ReceiptFontSize", CSng(Text1.Text))
        command.Parameters.AddWithValue("@ReceiptLogo", CheckBox1.Checked)
        command.Parameters.AddWithValue("@ReceiptBarcode", CheckBox2.Checked)
        command.Parameters.AddWithValue("@ReceiptCustomerName", CheckBox3.Checked)
        command.Parameters.AddWithValue("@ReceiptCustomerAddress", CheckBox4.Checked)
        command.Parameters.AddWithValue("@ReceiptCustomerPhone", CheckBox5.Checked)
        command.ExecuteNonQuery()
        connection.Close()

        Call OpenSetup()
        connection = New SQLiteConnection(SQLConnectionString)
        connection.Open()
        command = New SQLiteCommand("UPDATE Setup SET logo = @logo, horizontalreceiptmargin = @horizontalreceiptmargin", connection)
        command.Parameters.AddWithValue("@logo", logoFile)
        ' CInt rounds half to even here, and CShort does the same for Hpm below, so the stored
        ' margin and the one in memory agree.
        command.Parameters.AddWithValue("@horizontalreceiptmargin", CInt(Text3.Text))
        command.ExecuteNonQuery()
        connection.Close()

        ' These shared values are set only after both UPDATEs have run, so Form1 sees the new
        ' settings only once both tables have been written.
        ReceiptFontName = Trim(Combo1.Text)
        ReceiptFontSize = CSng(Text1.Text)
        ReceiptLogo = CheckBox1.Checked
        BarcodeReceipt = CheckBox2.Checked
        CustomerName = CheckBox3.Checked
        CustomerAddress = CheckBox4.Checked
        CustomerPhone = CheckBox5.Checked
        logo = logoFile
        Hpm = CShort(Text3.Text)

        MsgBox("Receipt settings saved successfully!", MsgBoxStyle.Information, "Information")
    End Sub

End Class
