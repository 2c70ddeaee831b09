' Runs the main form's startup: it shows a splash form, sizes and places controls for the screen,
' then reads settings from SQLite databases into the shared variables the rest of the form uses.
' Three setup sources are read in turn. Each read first calls OpenSetup, OpenSetup2 or
' OpenSetupNT, then opens SQLConnectionString with SqlCommandString, so each read depends on the
' call just before it having set those strings. Version numbers read from two of those sources
' then gate a fixed, ascending chain of upgrade calls, followed by RepairDatabase, a
' version-mismatch check, serial and demo checks, and device setup for the pole display, scale and
' modem. Label7 serves as a progress line that gains a dot after each stage.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports ADODB
Imports PM.modPOSTraderCOMPO
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Management
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps below run in a required order. Later reads reuse the shared connection strings and
    ''' the BindingSource1 data that earlier steps leave behind, so moving a block can make it read
    ''' the wrong database or table.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim splashForm As Form42

        splashForm = Form42
        splashForm.Show()
        splashForm.Activate()

        ' With KeyPreview on, the form receives key events before the focused control does, so
        ' form-level key handling works whichever control has focus.
        KeyPreview = True

        ' Label7 stays visible while loading and is hidden again just before this method ends.
        Label7.Visible = True

        ' Ver is written into every row of the setup table below, and near the end it is compared
        ' with each ver value in the table that OpenSetupNT selects. Changing it here changes
        ' both.
        Ver = "2.3571"
        Dim CN As SQLiteConnection
        Dim dr As SQLiteDataReader
        Dim SettingsTable As DataTable

        Dim drv As DataRowView
        Dim cmd, cmdrv As SQLiteCommand

        ' While the cash drawer string is split, b5 is the index of the c1 element being filled
        ' and a5 is the character position.
        Dim b5 As Short
        Dim a5 As Short

        Dim stCurrenc() As String
        Dim datacenter As String

        ' Upgrade flags are Boolean and start False. Each one is set only when its version test
        ' below passes, so a step is never run unless its threshold is met.
        Dim Upgrade1, Upgrade1Local, Upgrade2, Upgrade2Local, Upgrade3, Upgrade3Local, Upgrade4, Upgrade4Local, Upgrade6, Upgrade6Local, Upgrade7, Upgrade7Local, Upgrade8, Upgrade8Local, Upgrade9, Upgrade9Local, Upgrade10, Upgrade10Local, Upgrade11, Upgrade11Local, Upgrade12, Upgrade12Local, Upgrade13, Upgrade13Local, Upgrade14, Upgrade14Local, Upgrade15, Upgrade15Local, Upgrade16, Upgrade16Local As Boolean

        ' Loading blocks here until Pause returns, and only then is the splash form closed.
        Dim i5 As Single = 3
        Pause(i5)
        splashForm.Close()

        'PREPARE FORM

        MainMenu1.ForeColor = Color.Black
        MainMenu1.BackColor = Color.Gray

        ' The form's size is fixed in twips and converted to pixels at the current DPI, so the
        ' layout numbers below stay in twips.
        Height = TwipsToPixelsY(11075)
        Width = TwipsToPixelsX(15360)

        Image1.Top = 2
        Image2.Top = 2
        Image3.Top = 2
        Image4.Top = 2
        Image5.Top = 2
        Image6.Top = 2

        If WindowState <> FormWindowState.Maximized Then
            ' When the form is not maximized, the six images get fixed twip positions. Images 1
            ' and 4, 2 and 5, and 3 and 6 share a column.
            Image1.Left = TwipsToPixelsX(13971 + 448)
            Image2.Left = TwipsToPixelsX(14271 + 448)
            Image3.Left = TwipsToPixelsX(14571 + 448)
            Image4.Left = TwipsToPixelsX(13971 + 448)
            Image5.Left = TwipsToPixelsX(14271 + 448)
            Image6.Left = TwipsToPixelsX(14571 + 448)
        Else
            ' When maximized, each image moves by the form width minus its base plus 448 and 938.
            ' For example, with a 20000-twip-wide form and Image1 at 14419 twips: 13971+448+938 =
            ' 15357, 20000-15357 = 4643, and the new left is 14419+4643 = 19062 twips.
            Image1.Left = TwipsToPixelsX(PixelsToTwipsX(Image1.Left) + (PixelsToTwipsX(Width) - (13971 + 448 + 938)))
            Image2.Left = TwipsToPixelsX(PixelsToTwipsX(Image2.Left) + (PixelsToTwipsX(Width) - (14271 + 448 + 938)))
            Image3.Left = TwipsToPixelsX(PixelsToTwipsX(Image3.Left) + (PixelsToTwipsX(Width) - (14571 + 448 + 938)))
            Image4.Left = TwipsToPixelsX(PixelsToTwipsX(Image4.Left) + (PixelsToTwipsX(Width) - (13971 + 448 + 938)))
            Image5.Left = TwipsToPixelsX(PixelsToTwipsX(Image5.Left) + (PixelsToTwipsX(Width) - (14271 + 448 + 938)))
            Image6.Left = TwipsToPixelsX(PixelsToTwipsX(Image6.Left) + (PixelsToTwipsX(Width) - (14571 + 448 + 938)))
        End If

        ' Twips divided by 15 equals pixels at 96 DPI. Because the test uses Or, one dimension
        ' above the limit is enough to center the form: 1280x720 is centered, while 1024x768 is
        ' placed at the top-left corner.
        If PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) / 15 > 1024 Or PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) / 15 > 768 Then
            CenterForm(Me)
        Else
            Top = 0
            Left = 0

            ' Only one warning is shown. 800x500 gets the combined message, 800x600 the horizontal
            ' one, and 1024x600 none at all, since 600 is not below 600.
            If PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) / 15 < 1024 And PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) / 15 < 600 Then
                MsgBox("The software has detected that you are using a resolution lower than 1024 x 600" + vbCrLf + "You will not be able to see the entire screen of the software at your resolution settings." + vbCrLf + "Please increase your resolution settings to 1024 x 600 or higher.", MsgBoxStyle.Exclamation, "Attention!")
            ElseIf PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) / 15 < 1024 Then
                MsgBox("The software has detected that you are using a horizontal resolution lower than 1024 pixels" + vbCrLf + "You will not be able to see the entire screen of the software at your resolution settings." + vbCrLf + "Please increase your resolution settings to at least 1024 x 600 or higher.", MsgBoxStyle.Exclamation, "Attention!")
            ElseIf PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) / 15 < 600 Then
                MsgBox("The software has detected that you are using a vertical resolution lower than 600 pixels" + vbCrLf + "You will not be able to see the entire screen of the software at your resolution settings." + vbCrLf + "Please increase your resolution settings to at least 1024 x 600 or higher.", MsgBoxStyle.Exclamation, "Attention!")
            End If

        End If

        Dim g As Graphics = CreateGraphics()

        Try
            ' DpiX above 96 means the display is scaled above 100%, for example 120 at 125%. At
            ' that setting only a warning is shown and nothing is resized.
            If CInt(g.DpiX) > 96 Then
                MsgBox("Our software has detected that you are using magnified display settings. While this magnified display setting, which enlarges text on your screen, may help you see better, comparing to the normal or standard display setting, it is not well supported in our software and it will cause odd placement of text and letter run-off in certain buttons." + vbCrLf + vbCrLf + "In order to see our software as it was intended and designed by our developers, without any graphical anomalies, please change your display settings back to ""Normal"" or 100% viewing size and avoid the magnified or 125% or 150% viewing sizes." + vbCrLf + vbCrLf + "TIP: In order to achieve an enlarged or magnified viewing image and be compliant with our software's capabilities, simply scale down your resolution to 1024x768 or something in between what you have now and 1024x768.", MsgBoxStyle.Exclamation, "Attention!")
            End If
        Finally
            ' The Finally block releases the Graphics object even if MsgBox throws.
            If Not g Is Nothing Then
                DirectCast(g, IDisposable).Dispose()
            End If
        End Try

        ' SmallScreen is set only for heights of exactly 720 or 600 pixels. Any other height, 768
        ' included, leaves it at whatever value it already held.
        If PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) / 15 = 720 Then
            SmallScreen = 720
        ElseIf PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) / 15 = 600 Then
            SmallScreen = 600
        End If

        ' The grid shrinks by the same number of pixels that the controls under it move up, so
        ' those controls stay just below the grid. The 600 case also moves the ClkImgCom controls,
        ' which the 720 case leaves in place.
        If SmallScreen = 720 Then

            DataGridView1.Height -= 48

            Button9.Top -= 48
            Button8.Top -= 48
            Button1.Top -= 48
            Button2.Top -= 48
            Image8.Top -= 48
            Button11.Top -= 48

            Button10.Top -= 48
            ImgChk3.Top -= 48
            Button12.Top -= 48
            ImgOpt1.Top -= 48
            ImgOpt2.Top -= 48
            ImgOpt3.Top -= 48
            ImgOpt4.Top -= 48
            ImgUnChk3.Top -= 48
            ImgUnOpt1.Top -= 48
            ImgUnOpt2.Top -= 48
            ImgUnOpt3.Top -= 48
            ImgUnOpt4.Top -= 48
            Label2.Top -= 48
            Label3.Top -= 48
            Label4.Top -= 48
            Label5.Top -= 48
            Label6.Top -= 48
            Label9.Top -= 48
            Label10.Top -= 48
            Label11.Top -= 48
            Label12.Top -= 48
            Label13.Top -= 48
            Label14.Top -= 48
            Label15.Top -= 48
            Label16.Top -= 48
            Label17.Top -= 48
            Label18.Top -= 48
            Label19.Top -= 48
            Label20.Top -= 48
            Label23.Top -= 48
            Text1.Top -= 48
            Text2.Top -= 48
            Text3.Top -= 48
            Text4.Top -= 48
            Text5.Top -= 48
            Text7.Top -= 48
            Text8.Top -= 48

        ElseIf SmallScreen = 600 Then

            ' Here 168 pixels are taken off, against 48 for a 720-pixel screen.
            DataGridView1.Height -= 168

            Button9.Top -= 168
            ClkImgCom5.Top -= 168
            ClkImgCom6.Top -= 168
            ClkImgCom7.Top -= 168
            ClkImgCom8.Top -= 168
            Button8.Top -= 168
            ClkImgCom10.Top -= 168
            ClkImgCom11.Top -= 168
            ClkImgCom12.Top -= 168
            Button1.Top -= 168
            Button2.Top -= 168
            Image8.Top -= 168
            Button11.Top -= 168

            Button10.Top -= 168
            ImgChk3.Top -= 168
            Button12.Top -= 168
            ImgOpt1.Top -= 168
            ImgOpt2.Top -= 168
            ImgOpt3.Top -= 168
            ImgOpt4.Top -= 168
            ImgUnChk3.Top -= 168
            ImgUnOpt1.Top -= 168
            ImgUnOpt2.Top -= 168
            ImgUnOpt3.Top -= 168
            ImgUnOpt4.Top -= 168
            Label2.Top -= 168
            Label3.Top -= 168
            Label4.Top -= 168
            Label5.Top -= 168
            Label6.Top -= 168
            Label9.Top -= 168
            Label10.Top -= 168
            Label11.Top -= 168
            Label12.Top -= 168
            Label13.Top -= 168
            Label14.Top -= 168
            Label15.Top -= 168
            Label16.Top -= 168
            Label17.Top -= 168
            Label18.Top -= 168
            Label19.Top -= 168
            Label20.Top -= 168
            Label23.Top -= 168
            Text1.Top -= 168
            Text2.Top -= 168
            Text3.Top -= 168
            Text4.Top -= 168
            Text5.Top -= 168
            Text7.Top -= 168
            Text8.Top -= 168
        End If

        ' First progress dot, added once the layout is done.
        Label7.Text = Label7.Text + "."

        ' This test sees AutoCompleteSetting as it was before the setup row is read. Both values
        ' are overwritten from that row further down.
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If

        ' b5 must start at 0 because the cash drawer parsing below begins filling c1 at index 0.
        b5 = 0
        a5 = 0
        creprint = False
        dscnt = 0
        Button8.Text = "Discount"
        Button8.BackgroundImage = PictureBox3.Image
        ' The form is shown and activated here, so it is visible while the database work below
        ' runs.
        Show()
        Activate()
        gift = False

        payment = "Cash"
        Text7.Text = "1"
        itemno = 0

        ' The setup database in the startup folder is prepared before OpenSetup, because
        ' OpenSetup's connection string is opened right after.
        CreateDatabase(Application.StartupPath & "\PM.db3")
        OpenSetup()

        ' CN and cmd are built from the connection string and query that OpenSetup has just set.
        CN = New SQLiteConnection(SQLConnectionString)
        cmd = New SQLiteCommand(SqlCommandString, CN)

        Try
            CN.Open()
        Catch ex As Exception
            If Err.Number = 5 Then

                ' On error number 5 the connection string is assumed to end in a 25-character
                ' password clause, the same length as the one appended below. It is cut off, the
                ' file is opened without a password, the password is set, and the connection is
                ' reopened with the clause restored. Any other error is rethrown.
                SQLConnectionString = Strings.Left(SQLConnectionString, Len(SQLConnectionString) - 25)

                CN = New SQLiteConnection(SQLConnectionString)
                cmd = New SQLiteCommand(SqlCommandString, CN)

                CN.Open()

                CN.ChangePassword("YOUR_DB_PASSWORD")

                CN.Close()

                SQLConnectionString = SQLConnectionString + "Password=YOUR_DB_PASSWORD"

                CN = New SQLiteConnection(SQLConnectionString)
                cmd = New SQLiteCommand(SqlCommandString, CN)

                CN.Open()

            Else
                Throw
            End If
        End Try

        dr = cmd.ExecuteReader()

        ' The reader is loaded into a DataTable behind BindingSource1, and only the first row is
        ' used as the settings row drv.
        SettingsTable = New DataTable(TableString)
        SettingsTable.Load(dr)
        BindingSource1.DataSource = SettingsTable

        BindingSource1.MoveFirst()
        drv = BindingSource1.Current

        ' The UPDATE has no WHERE clause, so every row of Setup gets the current Ver.
        cmdrv = New SQLiteCommand("UPDATE Setup SET  Ver = @Ver", CN)

        cmdrv.Parameters.AddWithValue("@Ver", Ver)
        cmdrv.ExecuteNonQuery()

        ' The port is stored trimmed and upper-cased. Any casing of "none" counts as no pole
        ' display, because every later test lower-cases the value before comparing.
        If LCase(Trim(drv.Row.Item("PolePORT"))) <> "none" Then
            PolePORT = UCase(Trim(drv.Row.Item("PolePORT")))
            PoleChars = drv.Row.Item("PoleChars")
        Else
            PolePORT = "none"
        End If

        If LCase(Trim(drv.Row.Item("ScalePORT"))) <> "none" Then
            ScalePORT = UCase(Trim(drv.Row.Item("ScalePORT")))
        Else
            ScalePORT = "none"
        End If

        ' Both flags take the stored value, so the test above only counts until this point.
        AutoCompleteSetting = drv.Row.Item("AutoComplete")
        AutoComplete = drv.Row.Item("AutoComplete")

        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("tahoma", 8)
        DataGridView1.Font = New System.Drawing.Font("tahoma", 11, FontStyle.Bold)

        drawer = drv.Row.Item("drawer")
        register = drv.Row.Item("register")
        location1 = drv.Row.Item("location")
        logo = drv.Row.Item("logo")

        Label7.Text = Label7.Text + "."

        ' A stored path is accepted only if it ends in ".db3" and the file exists. For example,
        ' "D:\Data\PM.db3" on disk is used as is, while "D:\Data\PM.db" falls back to PM.db3 in
        ' the startup folder.
        If Strings.Right(Trim(drv.Row.Item("databasepath")), 4) = ".db3" And FExists(drv.Row.Item("databasepath")) = True Then
            dbpath = drv.Row.Item("databasepath")
        Else

            dbpath = Application.StartupPath + "\PM.db3"

            ' A stored "none" has the fallback path written back silently. Any other unusable path
            ' is shown in DbPathError through DBPathString, and dbpath is written back only if the
            ' dialog leaves ChangeDBpath True.
            If drv.Row.Item("databasepath") = "none" Then

                Dim sqlitecmd As New SQLiteCommand("UPDATE Setup SET  databasepath = @dbpath", CN)

                sqlitecmd.Parameters.AddWithValue("@dbpath", dbpath)

                sqlitecmd.ExecuteNonQuery()

            Else

                DBPathString = drv.Row.Item("databasepath")

                DbPathError.ShowDialog()

                If ChangeDBpath = True Then
                    Dim sqlitecmd As New SQLiteCommand("UPDATE Setup SET  databasepath = @dbpath", CN)

                    sqlitecmd.Parameters.AddWithValue("@dbpath", dbpath)

                    sqlitecmd.ExecuteNonQuery()
                End If

            End If

        End If

        ' CreateDatabase is called on whichever path was chosen, before any code uses dbpath.
        CreateDatabase(dbpath)

        Hpm = drv.Row.Item("horizontalreceiptmargin")

        ' The first three characters of the cash drawer string choose the format kept in Output1.
        ' Nothing is parsed when the drawer is "none" or the string is "none".
        If drv.Row.Item("drawer") <> "none" Then

            If drv.Row.Item("cashdrawerstring") = "none" Then

                'Do nothing
            ElseIf Strings.Left(drv.Row.Item("cashdrawerstring"), 3) = "dec" Then

                Output1 = "dec"

                c1(0) = ""
                c1(1) = ""
                c1(2) = ""
                c1(3) = ""
                c1(4) = ""

                ' Reading starts at character 4, after the prefix. Each ";" moves to the next c1
                ' element, so "dec1;2;3" gives c1(0)="1", c1(1)="2" and c1(2)="3". The c1 elements
                ' are cleared first so that the concatenation starts empty.
                For a5 = 4 To Len(drv.Row.Item("cashdrawerstring"))

                    If Mid(drv.Row.Item("cashdrawerstring"), a5, 1) = ";" Then
                        b5 = b5 + 1

                    Else
                        c1(b5) = c1(b5) & Mid(drv.Row.Item("cashdrawerstring"), a5, 1)

                    End If

                Next

            ElseIf Strings.Left(drv.Row.Item("cashdrawerstring"), 3) = "hex" Then

                Output1 = "hex"

                c1(0) = ""
                c1(1) = ""
                c1(2) = ""
                c1(3) = ""
                c1(4) = ""

                For a5 = 4 To Len(drv.Row.Item("cashdrawerstring"))

                    If Mid(drv.Row.Item("cashdrawerstring"), a5, 1) = ";" Then
                        b5 = b5 + 1

                    Else
                        c1(b5) = c1(b5) & Mid(drv.Row.Item("cashdrawerstring"), a5, 1)

                    End If

                Next

            ElseIf Strings.Left(drv.Row.Item("cashdrawerstring"), 3) = "con" Then

                Output1 = "con"
                ' For "con", c1(0) holds everything after the first three characters of the
                ' trimmed string, so "conABC" gives "ABC". The other c1 elements are left
                ' unchanged.
                c1(0) = Strings.Right(Trim(drv.Row.Item("cashdrawerstring")), Len(Trim(drv.Row.Item("cashdrawerstring"))) - 3)
            End If
        End If

        ' The modem columns are read only when the setup's dbver is 2.335 or later. Otherwise
        ' ModemPort and the AT commands keep their earlier values.
        If CDbl(drv.Row.Item("dbver")) >= 2.335 Then
            If LCase(drv.Row.Item("ModemPort")) <> "none" Then
                ModemPort = drv.Row.Item("ModemPort")
                ModemATCommand1 = drv.Row.Item("ModemATCommand1")
                ModemATCommand2 = drv.Row.Item("ModemATCommand2")
            End If
        End If

        printeroffData = drv.Row.Item("printeroff")
        PrinterData = drv.Row.Item("Printer")

        ' When printeroff is stored True, printeroff is set and printing is left unchanged.
        ' Otherwise printing follows the Printer flag.
        If printeroffData = True Then
            printeroff = True
        ElseIf PrinterData = True Then
            printing = True
        Else
            printing = False
        End If

        ' A non-numeric ReceiptPrinter value turns printing off, whatever the flags above say.
        If IsNumeric(drv.Row.Item("ReceiptPrinter")) Then
            ReceiptPrinterData = drv.Row.Item("ReceiptPrinter")
        Else
            printeroff = True
        End If

        ' The reader and connection are closed before OpenSetup2 replaces the shared connection
        ' and command strings.
        dr.Close()

        CN.Close()


        OpenSetup2()

        CN = New SQLiteConnection(SQLConnectionString)
        cmd = New SQLiteCommand(SqlCommandString, CN)

        CN.Open()
        dr = cmd.ExecuteReader()

        ' The Setup2 settings again come from the first row only, through the same BindingSource1.
        SettingsTable = New DataTable("Setup2")
        SettingsTable.Load(dr)
        BindingSource1.DataSource = SettingsTable

        BindingSource1.MoveFirst()
        drv = BindingSource1.Current

        PostTaxInsertion = drv.Row.Item("PostTaxInsertion")

        ReceiptFontName = drv.Row.Item("ReceiptFontName")
        ReceiptFontSize = drv.Row.Item("ReceiptFontSize")

        ' Each receipt option is copied into its own Boolean, and anything other than True gives
        ' False.
        If drv.Row.Item("ReceiptLogo") = True Then
            ReceiptLogo = True
        Else
            ReceiptLogo = False
        End If

        If drv.Row.Item("ReceiptBarcode") = True Then
            BarcodeReceipt = True
        Else
            BarcodeReceipt = False
        End If

        If drv.Row.Item("ReceiptCustomerName") = True Then
            CustomerName = True
        Else
            CustomerName = False
        End If

        If drv.Row.Item("ReceiptCustomerAddress") = True Then
            CustomerAddress = True
        Else
            CustomerAddress = False
        End If

        If drv.Row.Item("ReceiptCustomerPhone") = True Then
            CustomerPhone = True
        Else
            CustomerPhone = False
        End If

        dr.Close()

        CN.Close()

        Dim ksql As String

        ' CN still holds the connection string in effect after OpenSetup2, so the sales grid is
        ' read from the same database as Setup2.
        ksql = "SELECT * FROM " + SalesGridTable

        cmd = New SQLiteCommand(ksql, CN)
        CN.Open()
        dr = cmd.ExecuteReader()

        SettingsTable = New DataTable(SalesGridTable)
        SettingsTable.Load(dr)
        BindingSource1.DataSource = SettingsTable

        ' When the table is empty, itemno stays at the 0 set earlier. Otherwise it takes the
        ' itemno of the last row.
        If BindingSource1.Count > 0 Then

            BindingSource1.MoveLast()
            drv = BindingSource1.Current

            itemno = drv.Row.Item("itemno")

        End If

        dr.Close()

        CN.Close()

        OpenSetupNT()

        ' When HostedDB is True, this block is skipped, and datacenter, the tax and currency
        ' settings, and the company details are not read here.
        If HostedDB = True Then

        Else

            Dim CN4 As SQLiteConnection
            Dim dr4 As SQLiteDataReader

            CN4 = New SQLiteConnection(SQLConnectionString)
            Try
                CN4.Open()
            Catch ex As Exception
                ' This is the same password recovery as for the first setup connection. Afterwards
                ' cmd4 is built on the reopened CN4.
                If Err.Number = 5 Then

                    SQLConnectionString = Strings.Left(SQLConnectionString, Len(SQLConnectionString) - 25)

                    CN4 = New SQLiteConnection(SQLConnectionString)
                    cmd = New SQLiteCommand(SqlCommandString, CN4)

                    CN4.Open()

                    CN4.ChangePassword("YOUR_DB_PASSWORD")

                    CN4.Close()

                    SQLConnectionString = SQLConnectionString + "Password=YOUR_DB_PASSWORD"

                    CN4 = New SQLiteConnection(SQLConnectionString)

                    CN4.Open()

                Else
                    Throw
                End If


            End Try

            Dim cmd4 As SQLiteCommand = New SQLiteCommand(SqlCommandString, CN4)
            dr4 = cmd4.ExecuteReader()

            ' Each row overwrites the same variables, so the last row's values are the ones kept.
            While dr4.Read()

                ' datacenter holds this table's dbver as text and is compared against each upgrade
                ' threshold below.
                datacenter = dr4("dbver").ToString()

                If CBool(dr4("TaxCodependent")) = True Then
                    TaxCodependent = True
                Else
                    TaxCodependent = False
                End If

                CCProcessing = dr4("CCProcessing")

                Decimals1 = dr4("decimals")

                ' With 3 decimals, the total fields start at "0.000". Any other value leaves their
                ' existing text.
                If Decimals1 = 3 Then
                    Text2.Text = "0.000"
                    Text3.Text = "0.000"
                    Text4.Text = "0.000"
                    Text5.Text = "0.000"
                    Text8.Text = "0.000"
                End If

                bDayNote = dr4("bDayNote")
                bDayNoteDays = dr4("bDayNoteDays")

                ' Curency must hold at least three parts separated by "-". The third part,
                ' trimmed, becomes the sign, so "A - B - C" gives sign "C".
                stCurrenc = dr4("Curency").split("-")

                sign = Trim(stCurrenc(2))

                currency1 = dr4("Curency")

                ' With no second tax, its label and value controls are hidden, and only the first
                ' tax's name is shown.
                If dr4("tax2") = "none" Then
                    Label3.Text = dr4("tax1")
                    Text8.Visible = False
                    Label15.Visible = False
                    Label12.Visible = False
                Else
                    Label3.Text = dr4("tax1")
                    Label15.Text = dr4("tax2")
                    Text8.Visible = True
                    Label15.Visible = True
                    Label12.Visible = True
                End If

                label1.Text = dr4("CompanyName")

                tax1Data = dr4("tax1")
                tax2Data = dr4("tax2")

                taxname1 = tax1Data
                taxname2 = tax2Data


                endmsgData = dr4("endmsg")
                endmsg2Data = dr4("endmsg2")
                endmsg3Data = dr4("endmsg3")

                endmsg = endmsgData
                endmsg2 = endmsg2Data
                endmsg3 = endmsg3Data

                CompanyName1 = dr4("CompanyName")
                CompanyAddress = dr4("companyaddress")
                CompanyPhone = dr4("companyphone")

                CompanyLocation = dr4("location")

            End While

            dr4.Close()
            CN4.Close()

        End If

        ' The first installed name in this list becomes the barcode font. If none is installed,
        ' BarcodeFont1 keeps its earlier value.
        If IsFontInstalled("IDAutomationHC39M") = True Then
            BarcodeFont1 = "IDAutomationHC39M"
        ElseIf IsFontInstalled("IDAutomationHC39M Free Version") = True Then
            BarcodeFont1 = "IDAutomationHC39M Free Version"
        ElseIf IsFontInstalled("IDAutomationHC39M Regular") = True Then
            BarcodeFont1 = "IDAutomationHC39M Regular"
        ElseIf IsFontInstalled("IDAHC39M Code 39 Barcode Regular") = True Then
            BarcodeFont1 = "IDAHC39M Code 39 Barcode Regular"
        ElseIf IsFontInstalled("IDAHC39M Code 39 Barcode") = True Then
            BarcodeFont1 = "IDAHC39M Code 39 Barcode"
        End If

        Label7.Text = Label7.Text + "."

        ' DBUpgrade runs before the version numbers for the upgrade chain are read.
        DBUpgrade()


        ' OpenSetup is called again so that the setup table's dbver can be read after DBUpgrade.
        OpenSetup()

        CN = New SQLiteConnection(SQLConnectionString)
        CN.Open()

        Dim cmds As SQLiteCommand = New SQLiteCommand(SqlCommandString, CN)
        Dim drs As SQLiteDataReader = cmds.ExecuteReader()
        Dim dbver As String


        ' If the table has several rows, the last row's dbver is kept.
        While drs.Read()

            dbver = drs("dbver").ToString()

        End While

        drs.Close()
        CN.Close()

        'Maintenance Code Here

        If CDbl(datacenter) < 2.333 Then
            Upgrade1 = True
        End If

        ' Strings.Left with Len-7 removes the 7 characters of "\PM.db3", so "C:\App\PM.db3" gives
        ' "C:\App". A local step runs only when that folder differs from the startup path,
        ' ignoring case and spaces.
        If CDbl(dbver) < 2.333 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade1Local = True
        End If

        ' For each threshold, the shared step runs before its local step, and the thresholds are
        ' taken in ascending order.
        If Upgrade1 = True Then
            ExecuteUpgradeDB2333()
        End If

        If Upgrade1Local = True Then
            ExecuteUpgradeDB2333Local()
        End If

        If CDbl(datacenter) < 2.335 Then
            Upgrade2 = True
        End If

        If CDbl(dbver) < 2.335 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade2Local = True
        End If

        If Upgrade2 = True Then
            ExecuteUpgradeDB2335()
        End If

        If Upgrade2Local = True Then
            ExecuteUpgradeDB2335Local()
        End If

        If CDbl(datacenter) < 2.336 Then
            Upgrade3 = True
        End If

        If CDbl(dbver) < 2.336 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade3Local = True
        End If

        If Upgrade3 = True Then
            ExecuteUpgradeDB2336()
        End If

        If Upgrade3Local = True Then
            ExecuteUpgradeDB2336Local()
        End If

        If CDbl(datacenter) < 2.337 Then
            Upgrade4 = True
        End If

        If CDbl(dbver) < 2.337 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade4Local = True
        End If

        If Upgrade4 = True Then
            ExecuteUpgradeDB2337()
        End If

        If Upgrade4Local = True Then
            ExecuteUpgradeDB2337Local()
        End If

        If CDbl(datacenter) < 2.338 Then
            Upgrade6 = True
        End If

        If CDbl(dbver) < 2.338 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade6Local = True
        End If

        If Upgrade6 = True Then
            ExecuteUpgradeDB2338()
        End If

        If Upgrade6Local = True Then
            ExecuteUpgradeDB2338Local()

        End If

        If CDbl(datacenter) < 2.341 Then
            Upgrade7 = True
        End If

        If CDbl(dbver) < 2.341 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade7Local = True
        End If

        If Upgrade7 = True Then
            ExecuteUpgradeDB2341()
        End If

        If Upgrade7Local = True Then
            ExecuteUpgradeDB2341Local()
        End If

        If CDbl(datacenter) < 2.342 Then
            Upgrade8 = True
        End If

        If CDbl(dbver) < 2.342 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade8Local = True
        End If

        If Upgrade8 = True Then
            ExecuteUpgradeDB2342()
        End If

        If Upgrade8Local = True Then
            ExecuteUpgradeDB2342Local()
        End If

        If CDbl(datacenter) < 2.344 Then
            Upgrade9 = True
        End If

        If CDbl(dbver) < 2.344 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade9Local = True
        End If

        If Upgrade9 = True Then
            ExecuteUpgradeDB2344()
        End If

        If Upgrade9Local = True Then
            ExecuteUpgradeDB2344Local()
        End If

        If CDbl(datacenter) < 2.347 Then
            Upgrade10 = True
        End If

        If CDbl(dbver) < 2.347 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade10Local = True
        End If

        If Upgrade10 = True Then
            ExecuteUpgradeDB2347()
        End If

        If Upgrade10Local = True Then
            ExecuteUpgradeDB2347Local()
        End If

        If CDbl(datacenter) < 2.3481 Then
            Upgrade11 = True
        End If

        If CDbl(dbver) < 2.3481 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade11Local = True
        End If

        If Upgrade11 = True Then
            ExecuteUpgradeDB23481()
        End If

        If Upgrade11Local = True Then
            ExecuteUpgradeDB23481Local()
        End If

        If CDbl(datacenter) < 2.3483 Then
            Upgrade12 = True
        End If

        If CDbl(dbver) < 2.3483 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade12Local = True
        End If

        If Upgrade12 = True Then
            ExecuteUpgradeDB23483()
        End If

        If Upgrade12Local = True Then
            ExecuteUpgradeDB23483Local()
        End If

        If CDbl(datacenter) < 2.349 Then
            Upgrade13 = True
        End If

        If CDbl(dbver) < 2.349 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade13Local = True
        End If

        If Upgrade13 = True Then
            ExecuteUpgradeDB2349()
        End If

        If Upgrade13Local = True Then
            ExecuteUpgradeDB2349Local()
        End If

        If CDbl(datacenter) < 2.352 Then
            Upgrade14 = True
        End If

        If CDbl(dbver) < 2.352 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade14Local = True
        End If

        ' At this threshold, 2.352, ExecuteUpgradeDB235 is called. It is the pairing written here,
        ' not the method name, that decides which method runs at which threshold.
        If Upgrade14 = True Then
            ExecuteUpgradeDB235()
        End If

        If Upgrade14Local = True Then
            ExecuteUpgradeDB235Local()
        End If

        If CDbl(datacenter) < 2.356 Then
            Upgrade15 = True
        End If

        If CDbl(dbver) < 2.356 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade15Local = True
        End If

        If Upgrade15 = True Then
            ExecuteUpgradeDB2352()
        End If

        If Upgrade15Local = True Then
            ExecuteUpgradeDB2352Local()
        End If

        If CDbl(datacenter) < 2.357 Then
            Upgrade16 = True
        End If

        If CDbl(dbver) < 2.357 And Trim(UCase(Application.StartupPath)) <> Trim(UCase(Strings.Left(dbpath, Len(dbpath) - 7))) Then
            Upgrade16Local = True
        End If

        If Upgrade16 = True Then
            ExecuteUpgradeDB2353()
        End If

        If Upgrade16Local = True Then
            ExecuteUpgradeDB2353Local()
        End If

        Label7.Text = Label7.Text + "."

        ' RepairDatabase runs only after every applicable upgrade step has finished.
        RepairDatabase()

        Label7.Text = Label7.Text + "."

        ' OpenSetupNT is called again because the shared strings were changed by the OpenSetup
        ' call above.
        OpenSetupNT()

        If HostedDB = True Then

        Else

            Dim CN3 As SQLiteConnection
            Dim cmd10 As SQLiteCommand
            Dim dr3 As SQLiteDataReader

            CN3 = New SQLiteConnection(SQLConnectionString)
            CN3.Open()


            cmd10 = New SQLiteCommand(SqlCommandString, CN3)

            dr3 = cmd10.ExecuteReader()


            While dr3.Read()

                ' A message is shown for each row whose ver differs from this program's Ver, so
                ' several mismatched rows give several messages.
                If Ver <> dr3("ver").ToString() Then
                    MsgBox("Some of our software's database files, at your location, are upgraded to a newer version and some are of an older version. This mismatch can cause problems in the future. If you are using multiple instances of our software, on multiple networked PCs at your location,it is strongly recommended that you upgrade all of the software instances to the same version number.", MsgBoxStyle.Critical, "Potential Problem Detected")

                End If

            End While

            dr3.Close()

            CN3.Close()

        End If

        ' When CheckSerial fails, Form11 opens modally with one pair of buttons hidden and the
        ' other shown, and loading waits until it closes.
        If CheckSerial() = False Then
            Form11.Button8.Visible = False
            Form11.Button3.Visible = False
            Form11.Button1.Visible = True
            Form11.Button2.Visible = True
            Form11.ShowDialog()
        End If

        ' In demo mode, the rows of the table set by OpenInvoice are counted.
        If DEMO = True Then

            Dim channge As Long

            OpenInvoice()

            Dim cn5 As New SQLiteConnection(SQLConnectionString)
            Dim cmd6 As SQLiteCommand = New SQLiteCommand("SELECT COUNT(*) FROM " + TableString, cn5)

            cn5.Open()
            channge = cmd6.ExecuteScalar

            ' At 100 rows or more, all forms are closed and End stops the program, so nothing
            ' below runs.
            If channge > 99 Then
                MsgBox("Your DEMO/TRIAL period has expired!" + vbCrLf + "Do not worry, your data is safe and sound!" + vbCrLf + "To Purchase the software please go to MiroVel.com" + vbCrLf + "And for being so persistent and for running the DEMO to the very end, here is a 10% OFF Coupon for you - the coupon code to enter at checkout is as follows: 'OhNoMyDemoExpired'", MsgBoxStyle.Critical, "Oh NO!")
                CloseAllForms()
                Me.Dispose()
                End
            End If


            cn5.Close()

        End If

        ' DoMaintenance is set before the click handler is called directly, so Button1_Click sees
        ' it as True.
        DoMaintenance = True
        Button1_Click(Button1, New System.EventArgs())

        ' Every total label shows the currency sign taken from the Curency setting.
        Label10.Text = sign
        Label12.Text = sign
        Label11.Text = sign
        Label13.Text = sign
        Label14.Text = sign

        ' The logo is loaded only when a path is set and the file exists. Otherwise Image8 is
        ' hidden.
        If logo <> "none" And FExists(logo) = True Then
            Image8.Visible = True
            Image8.Image = Image.FromFile(logo)
        Else
            Image8.Visible = False
        End If

        RefreshPrices()
        ' Lines left on the ticket by an unclean stop keep their numbers; the next line follows them.
        k = DataGridView1.RowCount
        RefreshSubMenuButtons()

        ' The pole display is set to its mode, cleared and centered, in that order, before any
        ' text is sent to it.
        If LCase(Trim(PolePORT)) <> "none" Then
            Pole_Set_Epson_Mode()
            Pole_Clear_1()
            Pole_Clear_2()
            Pole_Center_1()
            Pole_Center_2()
        End If

        If LCase(Trim(ScalePORT)) <> "none" Then
            Scale_Set_NCI_ECR_Mode()
        End If

        ' The comparison with Nothing uses VB string rules, so an empty port name is also skipped.
        ' "select a port" counts as unset too.
        If LCase(Trim(ModemPort)) <> "none" And LCase(Trim(ModemPort)) <> "select a port" And ModemPort <> Nothing Then

            ' CallerID is shown, activated, then minimized, so it stays open in the background.
            With CallerID
                .Show()
                .Activate()
                .WindowState = FormWindowState.Minimized
            End With

        End If


        ' Loading is done at this point, so the progress line is hidden.
        Label7.Visible = False

        ' With no printers installed, printing is turned off whatever the settings say.
        If Printers.Count = 0 Then
            printeroff = True
        End If

    End Sub

    ''' <summary>
    ''' itemno of the last row of the sales grid table, read by Form1_Load.
    ''' </summary>
    Private itemno As Integer

    ''' <summary>
    ''' The sales grid table Form1_Load reads, the same table OpenSalesGrid opens.
    ''' </summary>
    Private SalesGridTable As String = "SalesGrid"

    ''' <summary>
    ''' Runs before the numbered upgrade steps in Form1_Load. Each known step, from 2.333 on, is
    ''' run there against dbver and the shared dbver, so there is no further step to run here.
    ''' </summary>
    Private Sub DBUpgrade()
    End Sub
End Class
