' Settings form for attached hardware: a scale port, a pole port and its character count, receipt,
' report and barcode printers, a cash drawer printer with five numeric codes, a print mode and a
' barcode length. On load it fills the drop-downs from the machine's serial ports and installed
' printers, then copies the first row of the setup table into the controls. Image pairs
' ImgOpt/ImgUnOpt act as option buttons, and their Visible flags are the selection that saving
' reads back. Saving writes each setting with UPDATE statements, updates the in-memory port
' globals, then restarts the application.
Imports System.Data.SQLite
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Friend Class Form51
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Options 1, 2 and 7 form one group: each handler shows the selected image of its own option
    ''' and the unselected images of the other two, so exactly one ImgOpt in the group is visible
    ''' afterwards.
    ''' </summary>
    Private Sub ImgUnOpt7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt7.Click
        ImgOpt7.Visible = True
        ImgUnOpt7.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
    End Sub
	''' <summary>
	''' Option 22 means no cash drawer. It disables the drawer printer list and the five code boxes
	''' and zeroes the codes, so a later save has numeric values even though the drawer is then
	''' stored as "none".
	''' </summary>
	Private Sub ImgUnOpt22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt22.Click
        ImgOpt22.Visible = True
        ImgUnOpt22.Visible = False
        ImgOpt23.Visible = False
        ImgUnOpt23.Visible = True

        Label19.Enabled = False
        Label23.Enabled = False
        Text20.Enabled = False
        Text21.Enabled = False
        Text22.Enabled = False
        Text23.Enabled = False
        Text24.Enabled = False
        Combo6.Enabled = False
        Text20.Text = "0"
        Text21.Text = "0"
        Text22.Text = "0"
        Text23.Text = "0"
        Text24.Text = "0"

    End Sub
    ''' <summary>
    ''' Option 23 turns the drawer fields back on but keeps whatever codes they hold, so values
    ''' loaded or typed earlier survive a switch back from option 22.
    ''' </summary>
    Private Sub ImgUnOpt23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt23.Click
        ImgOpt23.Visible = True
        ImgUnOpt23.Visible = False
        ImgOpt22.Visible = False
        ImgUnOpt22.Visible = True

        Label19.Enabled = True
        Label23.Enabled = True
        Text20.Enabled = True
        Text21.Enabled = True
        Text22.Enabled = True
        Text23.Enabled = True
        Text24.Enabled = True
        Combo6.Enabled = True
    End Sub
    Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt7.Visible = False
        ImgUnOpt7.Visible = True
    End Sub
	Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt7.Visible = False
        ImgUnOpt7.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the lists before reading settings, because assigning Combo.Text to a saved value only
    ''' shows the saved port or printer once the lists exist.
    ''' </summary>
    Private Sub Form51_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)

        Dim i As Short, c As Short, r As Short, x As Short
        c = 0
        x = 0
        Dim p As Short = -1
        r = 0

        Combo1.BeginUpdate()
        Combo2.BeginUpdate()
        Combo3.BeginUpdate()
        Combo4.BeginUpdate()
        Combo5.BeginUpdate()
        Combo6.BeginUpdate()

        ' Only Combo1 to Combo5 get a leading "none" entry; Combo6, the drawer printer, lists
        ' installed printers only.
        Combo1.Items.Add("none")
        Combo2.Items.Add("none")
        Combo3.Items.Add("none")
        Combo4.Items.Add("none")
        Combo5.Items.Add("none")

        Dim s As String
        ' Both the scale list (Combo1) and the pole list (Combo2) offer the same serial port
        ' names.
        Dim allPorts() As String = System.IO.Ports.SerialPort.GetPortNames
        For Each s In allPorts
            Combo1.Items.Add(s)
            Combo2.Items.Add(s)
        Next s

        For Each sPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            Combo3.Items.Add(sPrinter)
            Combo4.Items.Add(sPrinter)
            Combo5.Items.Add(sPrinter)
            Combo6.Items.Add(sPrinter)
            r = r + 1
        Next sPrinter

        Combo1.EndUpdate()
        Combo2.EndUpdate()
        Combo3.EndUpdate()
        Combo4.EndUpdate()
        Combo5.EndUpdate()
        Combo6.EndUpdate()

        'Get the settings from the SQL
        OpenSetup()

        ' The connection, the command and the table name come from SQLConnectionString,
        ' SqlCommandString and TableString, after OpenSetup has run.
        Dim SQLconn As New SQLiteConnection(SQLConnectionString)
        Dim SQLcomm As New SQLiteCommand(SqlCommandString, SQLconn)
        Dim SQLreader As SQLiteDataReader = Nothing
        ' Open SQL connection
        SQLconn.Open()
        Try

        ' Execute the SQL Command
        SQLreader = SQLcomm.ExecuteReader()
        Dim Table1 As New DataTable(TableString)
        ' Load the SQL Data into the first table object
        Table1.Load(SQLreader)

        BindingSource1.DataSource = Table1
        ' Only the current row of the binding source, the first row loaded, is used for every
        ' setting below.
        Dim drv As DataRowView = CType(BindingSource1.Current, DataRowView)

        ' Saved ports are compared case-insensitively to "none"; Text13 is filled only when a pole
        ' port is saved, so otherwise it keeps its designer value.
        If Trim(LCase(drv.Row("PolePORT"))) <> "none" Then
            Combo2.Text = drv.Row("PolePORT")
            Text13.Text = CStr(drv.Row("PoleChars"))
        End If

        If Trim(LCase(drv.Row("ScalePORT"))) <> "none" Then
            Combo1.Text = drv.Row("ScalePORT")
        End If

        ' printeroff takes priority and selects option 7; otherwise the Printer flag chooses
        ' option 2 when true and option 1 when false. The save handler writes these same two
        ' columns from the same three options.
        If drv.Row("printeroff") Then
            ImgUnOpt7_Click(ImgUnOpt7, New System.EventArgs())
        Else
            If drv.Row("Printer") Then
                ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
            Else
                ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
            End If
        End If

        ' A Drawer value of "none" selects option 22; any other value is taken as the drawer
        ' printer's name and shown in Combo6.
        If drv.Row("drawer") = "none" Then
            Text20.Text = "0"
            Text21.Text = "0"
            Text22.Text = "0"
            Text23.Text = "0"
            Text24.Text = "0"
            ImgUnOpt22_Click(ImgUnOpt22, New System.EventArgs())

            Label19.Enabled = False
            Label23.Enabled = False
            Text20.Enabled = False
            Text21.Enabled = False
            Text22.Enabled = False
            Text23.Enabled = False
            Text24.Enabled = False
            Combo6.Enabled = False
        Else
            ImgUnOpt23_Click(ImgUnOpt23, New System.EventArgs())

            Label19.Enabled = True
            Label23.Enabled = True
            Text20.Enabled = True
            Text21.Enabled = True
            Text22.Enabled = True
            Text23.Enabled = True
            Text24.Enabled = True
            Combo6.Enabled = True
            Combo6.Text = drv.Row("drawer")
            If drv.Row("cashdrawerstring") = "none" Then
                Text20.Text = "0"
                Text21.Text = "0"
                Text22.Text = "0"
                Text23.Text = "0"
                Text24.Text = "0"
            Else
                ' Codes saved as "dec" plus five fields split by ";". Reading starts at character
                ' 4, skipping the prefix; each ";" moves to the next slot. For example
                ' "dec27;112;0;25;250" gives 27, 112, 0, 25 and 250 in Text20 to Text24. Text that
                ' doesn't start with "dec" leaves the boxes unchanged.
                If Strings.Left(CStr(drv.Row("cashdrawerstring")), 3) = "dec" Then
                    c1(0) = ""
                    c1(1) = ""
                    c1(2) = ""
                    c1(3) = ""
                    c1(4) = ""
                    For c = 4 To Len(drv.Row("cashdrawerstring"))
                        If Mid(CStr(drv.Row("cashdrawerstring")), c, 1) = ";" Then
                            x = x + 1
                        Else
                            c1(x) = c1(x) & Mid(CStr(drv.Row("cashdrawerstring")), c, 1)
                        End If
                    Next c
                    Text20.Text = c1(0)
                    Text21.Text = c1(1)
                    Text22.Text = c1(2)
                    Text23.Text = c1(3)
                    Text24.Text = c1(4)
                End If
            End If
        End If

        ' Printer columns hold a position in the Printers collection, not a name. A stored 2
        ' selects Printers(2).DeviceName, so the match holds only while that collection lists
        ' printers in the same order as when the value was saved.
        If drv.Row("ReceiptPrinter") <> "none" Then
            For i = 0 To Printers.Count - 1
                If i = drv.Row("ReceiptPrinter") Then
                    Combo3.Text = Printers(i).DeviceName
                    Exit For
                End If
            Next i
        End If

        If drv.Row("ReportsPrinter") <> "none" Then
            For i = 0 To Printers.Count - 1
                If i = drv.Row("ReportsPrinter") Then
                    Combo4.Text = Printers(i).DeviceName
                    Exit For
                End If
            Next i
        End If

        If drv.Row("BarcodePrinter") <> "none" Then
            For i = 0 To Printers.Count - 1
                If i = drv.Row("BarcodePrinter") Then
                    Combo5.Text = Printers(i).DeviceName
                    Exit For
                End If
            Next i
        End If

        ' A non-numeric barcode length is replaced with "12" in the loaded row only. Nothing
        ' writes it back here, so the table keeps its old value until the next save.
        If Not IsNumeric(Trim(drv.Row("barcode"))) Then
            drv.Row("barcode") = "12"
        End If
        Text1.Text = (drv.Row("barcode"))

        Finally
            ' The reader and connection are closed even if a column is missing or a conversion
            ' fails partway through loading.
            If SQLreader IsNot Nothing Then SQLreader.Close()
            SQLconn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Moving the button down one pixel and back gives a pressed look; then this form closes and
    ''' Form1 is shown and brought to the front.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' Saves every setting, then restarts. Each UPDATE has no WHERE clause, so it writes the value
    ''' into every row of the table, and each one runs on the same open connection.
    ''' </summary>
    Public Sub Button18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        OpenSetup()

        Dim SQLconn As New SQLiteConnection(SQLConnectionString)
        Dim SQLcomm As New SQLiteCommand(SqlCommandString, SQLconn)
        Dim SQLreader As SQLiteDataReader
        ' Open SQL connection
        SQLconn.Open()

        ' Execute the SQL Command
        SQLreader = SQLcomm.ExecuteReader()
        Dim Table1 As New DataTable(TableString)
        ' Load the SQL Data into the first table object
        Table1.Load(SQLreader)

        BindingSource1.DataSource = Table1
        Dim drv As DataRowView = CType(BindingSource1.Current, DataRowView)
        Dim r As Short

        ' "none" and the placeholder "Select a printer" both store "none"; any other name is
        ' looked up in Printers and its position r is stored, matching what the load handler
        ' expects. A name that matches no printer writes nothing. An exception for one printer is
        ' caught and the loop moves on to the next one.
        If Combo3.Text <> "none" And Combo3.Text <> "Select a printer" Then
            For r = 0 To Printers.Count - 1
                Try
                    If Printers(r).DeviceName = Combo3.Text Then
                        Dim SQLcomm3 As New SQLiteCommand("UPDATE " & TableString & " SET ReceiptPrinter = @ReceiptPrinter", SQLconn)
                        SQLcomm3.Parameters.AddWithValue("@ReceiptPrinter", r)
                        SQLcomm3.ExecuteNonQuery()
                        Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
        Else
            Dim SQLcomm3 As New SQLiteCommand("UPDATE " & TableString & " SET ReceiptPrinter = @ReceiptPrinter", SQLconn)
            SQLcomm3.Parameters.AddWithValue("@ReceiptPrinter", "none")
            SQLcomm3.ExecuteNonQuery()
        End If

        If Combo4.Text <> "none" And Combo4.Text <> "Select a printer" Then
            For r = 0 To Printers.Count - 1
                Try
                    If Printers(r).DeviceName = Combo4.Text Then
                        Dim SQLcomm4 As New SQLiteCommand("UPDATE " & TableString & " SET ReportsPrinter = @ReportsPrinter", SQLconn)
                        SQLcomm4.Parameters.AddWithValue("@ReportsPrinter", r)
                        SQLcomm4.ExecuteNonQuery()
                        Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
        Else
            Dim SQLcomm4 As New SQLiteCommand("UPDATE " & TableString & " SET ReportsPrinter = @ReportsPrinter", SQLconn)
            SQLcomm4.Parameters.AddWithValue("@ReportsPrinter", "none")
            SQLcomm4.ExecuteNonQuery()
        End If

        If Combo5.Text <> "none" And Combo5.Text <> "Select a printer" Then
            For r = 0 To Printers.Count - 1
                Try
                    If Printers(r).DeviceName = Combo5.Text Then
                        Dim SQLcomm5 As New SQLiteCommand("UPDATE " & TableString & " SET BarcodePrinter = @BarcodePrinter", SQLconn)
                        SQLcomm5.Parameters.AddWithValue("@BarcodePrinter", r)
                        SQLcomm5.ExecuteNonQuery()
                        Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
        Else
            Dim SQLcomm5 As New SQLiteCommand("UPDATE " & TableString & " SET BarcodePrinter = @BarcodePrinter", SQLconn)
            SQLcomm5.Parameters.AddWithValue("@BarcodePrinter", "none")
            SQLcomm5.ExecuteNonQuery()
        End If

        ' The drawer, unlike the other printers, is stored by its device name. The five codes are
        ' saved only in this branch, with any non-numeric box forced to "0" first.
        If Combo6.Text <> "none" And Combo6.Text <> "Select a printer" Then
            For r = 0 To Printers.Count - 1
                Try
                    If Printers(r).DeviceName = Combo6.Text Then
                        Dim SQLcomm6 As New SQLiteCommand("UPDATE " & TableString & " SET Drawer = @Drawer", SQLconn)
                        SQLcomm6.Parameters.AddWithValue("@Drawer", Printers(r).DeviceName)
                        SQLcomm6.ExecuteNonQuery()
                        Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
            If Not IsNumeric(Trim(Text20.Text)) Then Text20.Text = "0"
            If Not IsNumeric(Trim(Text21.Text)) Then Text21.Text = "0"
            If Not IsNumeric(Trim(Text22.Text)) Then Text22.Text = "0"
            If Not IsNumeric(Trim(Text23.Text)) Then Text23.Text = "0"
            If Not IsNumeric(Trim(Text24.Text)) Then Text24.Text = "0"
            Dim SQLcomm7 As New SQLiteCommand("UPDATE " & TableString & " SET cashdrawerstring = @cashdrawerstring", SQLconn)
            ' Builds the format the load handler parses: with codes 27, 112, 0, 25 and 250 this
            ' writes "dec27;112;0;25;250".
            SQLcomm7.Parameters.AddWithValue("@cashdrawerstring", "dec" & Trim(Text20.Text) & ";" & Trim(Text21.Text) & ";" & Trim(Text22.Text) & ";" & Trim(Text23.Text) & ";" & Trim(Text24.Text))
            SQLcomm7.ExecuteNonQuery()
        Else
            Dim SQLcomm7 As New SQLiteCommand("UPDATE " & TableString & " SET Drawer = @Drawer", SQLconn)
            SQLcomm7.Parameters.AddWithValue("@Drawer", "none")
            SQLcomm7.ExecuteNonQuery()
        End If

        ' This runs after the Combo6 block on purpose: when option 22 is selected, it overwrites
        ' any drawer name just written with "none", so the option outranks the list.
        If ImgOpt22.Visible = True Then
            Dim SQLcomm8 As New SQLiteCommand("UPDATE " & TableString & " SET Drawer = @Drawer", SQLconn)
            SQLcomm8.Parameters.AddWithValue("@Drawer", "none")
            SQLcomm8.ExecuteNonQuery()
        End If

        ' Option 7 sets only printeroff and leaves Printer as it was; options 1 and 2 clear
        ' printeroff and store Printer as false or true, matching the mapping used on load.
        If ImgOpt7.Visible = True Then
            Dim SQLcomm4 As New SQLiteCommand("UPDATE " & TableString & " SET printeroff = @printeroff", SQLconn)
            SQLcomm4.Parameters.AddWithValue("@printeroff", True)
            SQLcomm4.ExecuteNonQuery()
        Else
            If ImgOpt1.Visible = True Then
                Dim SQLcomm3 As New SQLiteCommand("UPDATE " & TableString & " SET Printer = @Printer, printeroff = @printeroff", SQLconn)
                SQLcomm3.Parameters.AddWithValue("@Printer", False)
                SQLcomm3.Parameters.AddWithValue("@printeroff", False)
                SQLcomm3.ExecuteNonQuery()
            Else
                Dim SQLcomm3 As New SQLiteCommand("UPDATE " & TableString & " SET Printer = @Printer, printeroff = @printeroff", SQLconn)
                SQLcomm3.Parameters.AddWithValue("@Printer", True)
                SQLcomm3.Parameters.AddWithValue("@printeroff", False)
                SQLcomm3.ExecuteNonQuery()
            End If
        End If

        ' A non-numeric barcode length is not saved; the user is warned and the rest of the save
        ' goes on.
        If IsNumeric(Trim(Text1.Text)) Then
            Dim SQLcomm3 As New SQLiteCommand("UPDATE " & TableString & " SET barcode = @barcode", SQLconn)
            SQLcomm3.Parameters.AddWithValue("@barcode", Trim(Text1.Text))
            SQLcomm3.ExecuteNonQuery()
        Else
            MsgBox("Barcode Length info not updated, please next time make sure you enter a numeric value.", MsgBoxStyle.Critical, "Error")
        End If

        ' Ports are stored trimmed and in upper case; a blank or "none" choice stores "none". The
        ' PolePORT and ScalePORT globals are updated alongside the table.
        If LCase(Trim(Combo2.Text)) <> "none" And Trim(Combo2.Text) <> "" Then
            Dim SQLcomm9 As New SQLiteCommand("UPDATE " & TableString & " SET PolePORT = @PolePORT", SQLconn)
            SQLcomm9.Parameters.AddWithValue("@PolePORT", UCase(Trim(Combo2.Text)))
            SQLcomm9.ExecuteNonQuery()
            PolePORT = UCase(Trim(Combo2.Text))
        Else
            Dim SQLcomm9 As New SQLiteCommand("UPDATE " & TableString & " SET PolePORT = @PolePORT", SQLconn)
            SQLcomm9.Parameters.AddWithValue("@PolePORT", "none")
            SQLcomm9.ExecuteNonQuery()
            PolePORT = "none"
        End If
        ' PoleChars is saved as typed, with no numeric check, and copied into the PoleChars
        ' global.
        Dim SQLcomm2 As New SQLiteCommand("UPDATE " & TableString & " SET PoleChars = @PoleChars", SQLconn)
        SQLcomm2.Parameters.AddWithValue("@PoleChars", Text13.Text)
        SQLcomm2.ExecuteNonQuery()
        PoleChars = Text13.Text

        If LCase(Trim(Combo1.Text)) <> "none" And Trim(Combo1.Text) <> "" Then
            Dim SQLcomm10 As New SQLiteCommand("UPDATE " & TableString & " SET ScalePORT = @ScalePORT", SQLconn)
            SQLcomm10.Parameters.AddWithValue("@ScalePORT", UCase(Trim(Combo1.Text)))
            SQLcomm10.ExecuteNonQuery()
            ScalePORT = UCase(Trim(Combo1.Text))
        Else
            Dim SQLcomm10 As New SQLiteCommand("UPDATE " & TableString & " SET ScalePORT = @ScalePORT", SQLconn)
            SQLcomm10.Parameters.AddWithValue("@ScalePORT", "none")
            SQLcomm10.ExecuteNonQuery()
            ScalePORT = "none"
        End If

        ' All updates are done by now; the reader from the initial SELECT is closed only here.
        SQLreader.Close()
        SQLconn.Close()

        MsgBox("Info updated succesfully!" & vbLf & "The software will restart now, in order for this change(s) to take effect.", vbInformation, "Information")
        ' Form1's Button5 handler runs before Application.Restart, which starts the program again
        ' so the new settings are read at startup.
        Form1.Button5_Click(Nothing, New System.EventArgs())
        Application.Restart()

    End Sub

    ''' <summary>
    ''' Resets the controls to defaults: no drawer, option 1, barcode length 13, zeroed codes, no
    ''' ports and printer placeholders. Nothing is written until the save button is pressed.
    ''' </summary>
    Private Sub Button17_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        ImgUnOpt22_Click(ImgUnOpt22, New System.EventArgs())
        Label19.Enabled = False
        Label23.Enabled = False
        Text20.Enabled = False
        Text21.Enabled = False
        Text22.Enabled = False
        Text23.Enabled = False
        Text24.Enabled = False
        Combo6.Enabled = False
        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
        ImgUnOpt22_Click(ImgUnOpt22, New System.EventArgs())
        Text1.Text = "13"
        Text20.Text = "0"
        Text21.Text = "0"
        Text22.Text = "0"
        Text23.Text = "0"
        Text24.Text = "0"
        Combo2.Text = "none"
        Combo1.Text = "none"
        Combo3.Text = "Select a printer"
        Combo4.Text = "Select a printer"
        Combo5.Text = "Select a printer"
        Combo6.Text = "Select a printer"
    End Sub

    ''' <summary>
    ''' Opens a help page in the system's default handler for web addresses.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://pos-vendor.example/pos-hardware")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://pos-vendor.example/cash-drawer-codes")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Explains that the printer lists show only printers installed in Windows.
        MsgBox("Our software is a 100% Windows software. It only works with properly installed Windows compatible devices. If your printer doesn't show up on the drop-down menu of available printers, this means Windows does not recognize/see this printer and that means the Windows drivers have not been installed for this printer. You need to install the printer in Windows with its original and recommended manufacturer's Windows drivers and then the printer will show up in the drop-down menu for printer choices in our software.", MsgBoxStyle.Information, "Printer not on the list")
    End Sub
End Class
