' Handles keys and cash-drawer access on the main sale form, shows and hides its sub-menu and
' quick-command buttons, and drives a serial weight scale and a serial pole display. The scale and
' the pole follow one pattern. A *_Set_*_Mode method fills in the SerialPort2 or SerialPort1
' settings, and each later read or write opens the port, exchanges data and closes it again within
' one call. Text7 receives weights from Scale_Read_Weight and, on Enter, hands off to Text1's key
' handling. In the methods that have an error handler, a serial failure sets the chosen port on
' Form51 to "none", calls its Button18_Click_1 and ends the program.
Imports System
Imports System.Data
Imports System.Data.SqlClient


Imports System.Math
Imports System.Convert


Imports Microsoft.VisualBasic
Imports System.Net.Mail.SmtpClient
Imports System.Net.Mail

Imports System.IO.Ports

Imports System.Data.Odbc

Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter in the weight box acts as if it were pressed in Text1, but only when Text1 holds
    ''' something and Text7 reads as a number; otherwise the key passes through unchanged.
    ''' </summary>
    Private Sub Text7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress
        ' Converting the key to a code and back leaves it unchanged, so KeyAscii can be compared
        ' with Keys values below.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)

        If Trim(Text1.Text) <> "" And IsNumeric(Text7.Text) = True Then

            If KeyAscii = Keys.Enter And Trim(Text1.Text) <> "" Then

                ' Keys.Return has the same code as Keys.Enter (13), so Text1_KeyPress sees an
                ' ordinary Enter key and runs its own handling for it.
                Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Return)))

                Text1.Focus()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the cash drawer after a password check. LogIn passes if it matches an Employee row
    ''' whose pass9 flag is True, or if it equals managerpass in the first row of the setup query;
    ''' either match is enough.
    ''' </summary>
    Public Sub tor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tor.Click

        OpenEmployee()
        ' Cleared before both checks so that only a match found during this click can grant
        ' access.
        result = False

        ' Each query opens its own connection from SQLConnectionString and closes it once the rows
        ' are loaded into a DataTable.
        Dim connection As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim reader As SQLite.SQLiteDataReader
        Dim myTable As DataTable
        Dim v As DataRowView
        ' LogIn is passed as a parameter, not spliced into the SQL, and @pass is bound to True, so
        ' only employees with pass9 set can match.
        Dim command As New SQLite.SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass9 = @pass", connection)
        command.Parameters.AddWithValue("@LogIn", LogIn)
        command.Parameters.AddWithValue("@pass", True)

        connection.Open()

        reader = command.ExecuteReader()
        myTable = New DataTable(TableString)
        myTable.Load(reader)
        ' BindingSource1 is rebound to each query's table, and after this method it stays bound to
        ' the setup table loaded below.
        BindingSource1.DataSource = myTable
        v = BindingSource1.Current
        ' One matching row or several give the same result.
        If BindingSource1.Count > 0 Then result = True

        reader.Close()
        connection.Close()

        ' The second query's text comes from SqlCommandString and its table name from TableString,
        ' read after OpenSetupNT runs, so this call must stay ahead of them.
        OpenSetupNT()

        connection = New SQLite.SQLiteConnection(SQLConnectionString)
        command = New SQLite.SQLiteCommand(SqlCommandString, connection)

        connection.Open()

        reader = command.ExecuteReader()
        myTable = New DataTable(TableString)
        myTable.Load(reader)
        BindingSource1.DataSource = myTable
        v = BindingSource1.Current
        ' Only the current row, the first after binding, is compared; if managerpass holds 1234,
        ' typing 1234 grants access even when no employee row matched.
        If v.Row("managerpass") = LogIn Then result = True

        reader.Close()
        connection.Close()

        If result = True Then

            ' A drawer setting of "none" skips the kick, but the check still counts as passed and
            ' no message appears.
            If drawer <> "none" Then KickDrawer()

        Else

            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")

        End If

    End Sub

    ''' <summary>
    ''' The Show, Hide and Click helpers for Buttons 17 to 24 share three looks. Shown means visible
    ''' with white text on PictureBox1's image; hidden keeps that look but makes the button
    ''' invisible and sets Text to "none"; selected uses WhiteSmoke text on PictureBox2's image.
    ''' Show keeps the existing Text and puts focus back on Text1.
    ''' </summary>
    Private Sub ShowSubMenuButton24()

        Button24.Visible = True
        Button24.ForeColor = Color.White
        Button24.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton18()

        Button18.Visible = True
        Button18.ForeColor = Color.White
        Button18.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton17()

        Button17.Visible = True
        Button17.ForeColor = Color.White
        Button17.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton20()

        Button20.Visible = True
        Button20.ForeColor = Color.White
        Button20.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton19()

        Button19.Visible = True
        Button19.ForeColor = Color.White
        Button19.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton21()

        Button21.Visible = True
        Button21.ForeColor = Color.White
        Button21.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton22()

        Button22.Visible = True
        Button22.ForeColor = Color.White
        Button22.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    Private Sub ShowSubMenuButton23()

        Button23.Visible = True
        Button23.ForeColor = Color.White
        Button23.BackgroundImage = PictureBox1.Image
        Text1.Focus()

    End Sub

    ''' <summary>
    ''' Restores the shown look before hiding and writes "none" into Text; Show does not touch Text,
    ''' so a button shown after this displays "none" unless its caption is set again.
    ''' </summary>
    Private Sub HideSubMenuButton24()

        Button24.ForeColor = Color.White
        Button24.BackgroundImage = PictureBox1.Image
        Button24.Visible = False
        Button24.Text = "none"

    End Sub

    Private Sub HideSubMenuButton18()

        Button18.ForeColor = Color.White
        Button18.BackgroundImage = PictureBox1.Image
        Button18.Visible = False
        Button18.Text = "none"

    End Sub

    Private Sub HideSubMenuButton17()

        Button17.ForeColor = Color.White
        Button17.BackgroundImage = PictureBox1.Image
        Button17.Visible = False
        Button17.Text = "none"

    End Sub

    Private Sub HideSubMenuButton20()

        Button20.ForeColor = Color.White
        Button20.BackgroundImage = PictureBox1.Image
        Button20.Visible = False
        Button20.Text = "none"

    End Sub

    Private Sub HideSubMenuButton19()

        Button19.ForeColor = Color.White
        Button19.BackgroundImage = PictureBox1.Image
        Button19.Visible = False
        Button19.Text = "none"

    End Sub

    Private Sub HideSubMenuButton21()

        Button21.ForeColor = Color.White
        Button21.BackgroundImage = PictureBox1.Image
        Button21.Visible = False
        Button21.Text = "none"

    End Sub

    Private Sub HideSubMenuButton22()

        Button22.ForeColor = Color.White
        Button22.BackgroundImage = PictureBox1.Image
        Button22.Visible = False
        Button22.Text = "none"

    End Sub

    Private Sub HideSubMenuButton23()

        Button23.ForeColor = Color.White
        Button23.BackgroundImage = PictureBox1.Image
        Button23.Visible = False
        Button23.Text = "none"

    End Sub

    ''' <summary>
    ''' Marks this button selected and records its caption in MainSubMenu; the other sub-menu
    ''' buttons are not reset here, so any earlier selected look stays until Show or Hide is called
    ''' on them.
    ''' </summary>
    Private Sub ClickSubMenuButton17()


        Button17.Visible = True
        Button17.ForeColor = Color.WhiteSmoke
        Button17.BackgroundImage = PictureBox2.Image

        ' MainSubMenu takes the caption text, so it reads "none" if this button was last hidden
        ' and not given a new caption.
        MainSubMenu = Button17.Text

    End Sub

    Private Sub ClickSubMenuButton24()


        Button24.Visible = True
        Button24.ForeColor = Color.WhiteSmoke
        Button24.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button24.Text

    End Sub

    Private Sub ClickSubMenuButton18()


        Button18.Visible = True
        Button18.ForeColor = Color.WhiteSmoke
        Button18.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button18.Text

    End Sub

    Private Sub ClickSubMenuButton20()


        Button20.Visible = True
        Button20.ForeColor = Color.WhiteSmoke
        Button20.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button20.Text

    End Sub

    Private Sub ClickSubMenuButton19()


        Button19.Visible = True
        Button19.ForeColor = Color.WhiteSmoke
        Button19.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button19.Text

    End Sub

    Private Sub ClickSubMenuButton21()


        Button21.Visible = True
        Button21.ForeColor = Color.WhiteSmoke
        Button21.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button21.Text

    End Sub

    Private Sub ClickSubMenuButton22()


        Button22.Visible = True
        Button22.ForeColor = Color.WhiteSmoke
        Button22.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button22.Text

    End Sub

    Private Sub ClickSubMenuButton23()


        Button23.Visible = True
        Button23.ForeColor = Color.WhiteSmoke
        Button23.BackgroundImage = PictureBox2.Image

        MainSubMenu = Button23.Text

    End Sub

    ''' <summary>
    ''' Each quick button is four controls with the same number: ImgCom, ClkImgCom, LblCom and
    ''' PicCom. Showing makes three of them visible and keeps ClkImgCom hidden.
    ''' </summary>
    Private Sub ShowQuickButton5()

        ImgCom5.Visible = True
        ClkImgCom5.Visible = False
        LblCom5.Visible = True
        PicCom5.Visible = True

    End Sub

    Private Sub ShowQuickButton6()

        ImgCom6.Visible = True
        ClkImgCom6.Visible = False
        LblCom6.Visible = True
        PicCom6.Visible = True

    End Sub

    Private Sub ShowQuickButton7()

        ImgCom7.Visible = True
        ClkImgCom7.Visible = False
        LblCom7.Visible = True
        PicCom7.Visible = True

    End Sub

    Private Sub ShowQuickButton8()

        ImgCom8.Visible = True
        ClkImgCom8.Visible = False
        LblCom8.Visible = True
        PicCom8.Visible = True

    End Sub

    Private Sub ShowQuickButton10()

        ImgCom10.Visible = True
        ClkImgCom10.Visible = False
        LblCom10.Visible = True
        PicCom10.Visible = True

    End Sub

    Private Sub ShowQuickButton11()

        ImgCom11.Visible = True
        ClkImgCom11.Visible = False
        LblCom11.Visible = True
        PicCom11.Visible = True

    End Sub

    Private Sub ShowQuickButton12()

        ImgCom12.Visible = True
        ClkImgCom12.Visible = False
        LblCom12.Visible = True
        PicCom12.Visible = True

    End Sub

    ''' <summary>
    ''' Hiding turns off all four controls of the set, ClkImgCom included.
    ''' </summary>
    Private Sub HideQuickButton5()

        ImgCom5.Visible = False
        ClkImgCom5.Visible = False
        LblCom5.Visible = False
        PicCom5.Visible = False

    End Sub

    Private Sub HideQuickButton6()

        ImgCom6.Visible = False
        ClkImgCom6.Visible = False
        LblCom6.Visible = False
        PicCom6.Visible = False

    End Sub

    Private Sub HideQuickButton7()

        ImgCom7.Visible = False
        ClkImgCom7.Visible = False
        LblCom7.Visible = False
        PicCom7.Visible = False

    End Sub

    Private Sub HideQuickButton8()

        ImgCom8.Visible = False
        ClkImgCom8.Visible = False
        LblCom8.Visible = False
        PicCom8.Visible = False

    End Sub

    Private Sub HideQuickButton10()

        ImgCom10.Visible = False
        ClkImgCom10.Visible = False
        LblCom10.Visible = False
        PicCom10.Visible = False

    End Sub

    Private Sub HideQuickButton11()

        ImgCom11.Visible = False
        ClkImgCom11.Visible = False
        LblCom11.Visible = False
        PicCom11.Visible = False

    End Sub

    Private Sub HideQuickButton12()

        ImgCom12.Visible = False
        ClkImgCom12.Visible = False
        LblCom12.Visible = False
        PicCom12.Visible = False

    End Sub

    ''' <summary>
    ''' Only sets SerialPort2's settings (9600 baud, no parity, 8 data bits, 1 stop bit) for the
    ''' scale; the port is not opened here, and Scale_Read_Weight opens and closes it for each
    ''' reading.
    ''' </summary>
    Public Sub Scale_Set_NCI_ECR_Mode()
        On Error GoTo Errorhendler
        With SerialPort2

            .PortName = ScalePORT
            .BaudRate = 9600
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One

        End With

        Exit Sub

' Error number 8002 gets the port-not-available message and any other error gets the general
' message with Err.Description; both then clear the scale port choice on Form51 and end the
' program.
Errorhendler:

        If Err.Number = 8002 Then

            MsgBox("The Weight Scale Port, that you've selected is not available on your PC!" & Chr(13) & Chr(10) & "This Port will be reset to 'none' and the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem.", MsgBoxStyle.Critical, "Error")

        Else

            MsgBox("There was an error in trying to communicate with your Weight Scale!" & Chr(13) & Chr(10) & "Our Software's Settings for Weight Scale will be reset to 'none' and" & Chr(13) & Chr(10) & "the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem." & Chr(13) & Chr(10) & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error")

        End If

        ' Combo1 is set to "none" before Button18_Click_1 runs, so that handler sees the cleared
        ' scale port.
        With Form51

            .Combo1.Text = "none"
            .Button18_Click_1(Nothing, New System.EventArgs())

        End With

        End

    End Sub

    ''' <summary>
    ''' Asks the scale for a weight by writing "W" and a carriage return, waits 0.3 through Pause,
    ''' then reads the bytes that have arrived and turns each into one character of Tmp.
    ''' </summary>
    Public Sub Scale_Read_Weight()
        On Error GoTo Errorhendler
        Dim Buf As String
        Dim Tmp As String
        Dim TmpC As String

        With SerialPort2

            .Open()
            .Write("W" & Chr(13))

            Pause(0.3)

            ' Only bytes already buffered after the pause are read, so a reply that arrives later
            ' is cut short and may not pass the length check below.
            Dim BytesCount As Integer = .BytesToRead
            ' With zero bytes this declares buffer(-1), an empty array, so the loop adds nothing,
            ' Len(Buf) is 0 and Text7 is left alone.
            Dim buffer(BytesCount - 1) As Byte
            Dim ctr As Integer = .Read(buffer, 0, BytesCount)

            For Each Byto As Byte In buffer
                Tmp &= Chr(Byto)
                TmpC &= Hex(Byto).PadLeft(2, "0")
            Next

            Buf = Tmp

            ' This needs a reply of at least eight characters.
            If Len(Buf) > 7 Then

                ' Right with Len - 1 keeps everything after the first character; a ten-character
                ' reply leaves nine, and the next line takes the first seven of them.
                Buf = Microsoft.VisualBasic.Right(Buf, Len(Buf) - 1)

                ' Drops the first character, the marker, and converts the next seven. Any character
                ' in those seven that CDbl cannot read raises an error, which goes to the handler below.
                Buf = CDbl(Microsoft.VisualBasic.Left(Buf, 7))

                ' Buf is a String holding the converted number, and this comparison is numeric; a
                ' reading of 0 or below leaves Text7 as it was, while 1.25 puts "1.25" into Text7.
                If Buf > 0 Then


                    Text7.Text = Buf

                End If

            End If
            ' Close is reached only on success; an error jumps to the handler, which ends the
            ' program.
            .Close()

        End With

        Exit Sub

Errorhendler:

        If Err.Number = 8002 Then

            MsgBox("The Weight Scale Port, that you've selected is not available on your PC!" & Chr(13) & Chr(10) & "This Port will be reset to 'none' and the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem.", MsgBoxStyle.Critical, "Error")

        Else

            MsgBox("There was an error in trying to communicate with your Weight Scale!" & Chr(13) & Chr(10) & "Our Software's Settings for Weight Scale will be reset to 'none' and" & Chr(13) & Chr(10) & "the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem." & Chr(13) & Chr(10) & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error")

        End If

        With Form51

            .Combo1.Text = "none"
            .Button18_Click_1(Nothing, New System.EventArgs())

        End With

        End

    End Sub

    ''' <summary>
    ''' Sets SerialPort1 for the pole display with the same 9600-8-N-1 settings as the scale; the
    ''' write methods below reuse them and open the port only for each write.
    ''' </summary>
    Public Sub Pole_Set_Epson_Mode()
        On Error GoTo Errorhendler
        'Epson
        With SerialPort1

            .PortName = PolePORT
            .BaudRate = 9600
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One

        End With

        Exit Sub

Errorhendler:

        If Err.Number = 8002 Then

            MsgBox("The Pole Display Port, that you've selected is not available on your PC!" & Chr(13) & Chr(10) & "This Port will be reset to 'none' and the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem.", MsgBoxStyle.Critical, "Error")

        Else

            MsgBox("There was an error in trying to communicate with your Pole Display!" & Chr(13) & Chr(10) & "Our Software's Settings for Pole Display will be reset to 'none' and" & Chr(13) & Chr(10) & "the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem." & Chr(13) & Chr(10) & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error")

        End If

        ' Clears Combo2, the pole port choice, then runs Form51's Button18_Click_1 and ends, as
        ' the scale handlers do with Combo1.
        With Form51

            .Combo2.Text = "none"
            .Button18_Click_1(Nothing, New System.EventArgs())

        End With

        End

    End Sub

    ''' <summary>
    ''' Sends a single Chr(12); there is no error handler here, so a failure to open or write goes
    ''' to the caller instead of the Form51 reset.
    ''' </summary>
    Public Sub Pole_Clear_All()

        'Epson
        With SerialPort1

            ' PortName is set again before every Open; .NET refuses a name change on an open port,
            ' and each pole method closes the port before it returns.
            .PortName = PolePORT
            .Open()
            .Write(Chr(12))
            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Writes Chr(11) and Chr(24), the same prefix that Pole_Item_Price_1 and Pole_Center_1 put
    ''' before their text; it is the only pole write method here with an error handler.
    ''' </summary>
    Public Sub Pole_Clear_1()
        On Error GoTo Errorhendler

        'Epson
        With SerialPort1

            .PortName = PolePORT
            .Open()
            .Write(Chr(11) & Chr(24))
            .Close()

        End With

        Exit Sub

Errorhendler:

        If Err.Number = 8002 Then

            MsgBox("The Pole Display Port, that you've selected is not available on your PC!" & Chr(13) & Chr(10) & "This Port will be reset to 'none' and the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem.", MsgBoxStyle.Critical, "Error")

        Else

            MsgBox("There was an error in trying to communicate with your Pole Display!" & Chr(13) & Chr(10) & "Our Software's Settings for Pole Display will be reset to 'none' and" & Chr(13) & Chr(10) & "the software will exit now." & Chr(13) & Chr(10) & "You can run the software again, after this, without a problem." & Chr(13) & Chr(10) & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error")

        End If

        With Form51

            .Combo2.Text = "none"
            .Button18_Click_1(Nothing, New System.EventArgs())

        End With

        End

    End Sub

    ''' <summary>
    ''' Writes Chr(31), Chr(66), Chr(24) and Chr(13), the same prefix that Pole_Total_2 and
    ''' Pole_Center_2 put before their text; errors go to the caller.
    ''' </summary>
    Public Sub Pole_Clear_2()

        'Epson
        With SerialPort1

            .PortName = PolePORT
            .Open()
            .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13))
            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Writes DescText and PriceText as one line PoleChars wide, using trimmed lengths. A too-long
    ''' pair trims the description, a too-short pair is padded between the two, and an exact fit is
    ''' joined with one space.
    ''' </summary>
    Public Sub Pole_Item_Price_1()

        'Epson
        With SerialPort1

            .PortName = PolePORT
            .Open()

            ' With PoleChars 20 and a five-character price, a 20-character description gives 26 >
            ' 20, so Left keeps 20 - 5 - 1 = 14 characters, and 14 + 1 + 5 fills the line.
            If Len(Trim(DescText)) + Len(Trim(PriceText)) + 1 > PoleChars Then

                .Write(Chr(11) & Chr(24) & Microsoft.VisualBasic.Left(Trim(DescText), PoleChars - Len(Trim(PriceText)) - 1) & " " & PriceText)

            ElseIf Len(Trim(DescText)) + Len(Trim(PriceText)) + 1 < PoleChars Then

                Dim y1 As Short
                Dim Empty As String
                ' The count is PoleChars minus both lengths with no minus one, because this branch
                ' adds no separate space; with 20, "Milk" and "3.99" the loop adds 12 spaces,
                ' giving 4 + 12 + 4 = 20.
                For y1 = 1 To PoleChars - Len(Trim(DescText)) - Len(Trim(PriceText))
                    Empty = Empty & " "
                Next

                .Write(Chr(11) & Chr(24) & DescText & Empty & PriceText)

            Else

                .Write(Chr(11) & Chr(24) & DescText & " " & PriceText)

            End If

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Fits TotalText and TotPriceText the same way as Pole_Item_Price_1, but behind the Chr(31)
    ''' prefix.
    ''' </summary>
    Public Sub Pole_Total_2()

        'Epson
        With SerialPort1

            .PortName = PolePORT
            .Open()

            If Len(Trim(TotalText)) + Len(Trim(TotPriceText)) + 1 > PoleChars Then

                .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & Microsoft.VisualBasic.Left(Trim(TotalText), PoleChars - Len(Trim(TotPriceText)) - 1) & " " & TotPriceText)

            ElseIf Len(Trim(TotalText)) + Len(Trim(TotPriceText)) + 1 < PoleChars Then

                Dim y1 As Short
                Dim Empty As String
                ' With PoleChars 20, "TOTAL" and "12.50", the loop adds 20 - 5 - 5 = 10 spaces, so
                ' the price ends in the last column.
                For y1 = 1 To PoleChars - Len(Trim(TotalText)) - Len(Trim(TotPriceText))
                    Empty = Empty & " "
                Next

                .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & TotalText & Empty & TotPriceText)

            Else

                .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & TotalText & " " & TotPriceText)

            End If

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Writes the fixed "Welcome to:" text, centred, only when label1 has non-blank text;
    ''' Pole_Center_2 uses the same centring for label1 itself.
    ''' </summary>
    Public Sub Pole_Center_1()

        If Trim(label1.Text) <> "" Then

            'Epson
            Dim FreeText As String = "Welcome to:"

            With SerialPort1

                .PortName = PolePORT
                .Open()

                ' Text longer than PoleChars is cut to PoleChars, shorter text gets a left margin
                ' of half the spare width, and an exact fit is written as it is.
                If Len(Trim(FreeText)) > PoleChars Then

                    .Write(Chr(11) & Chr(24) & Microsoft.VisualBasic.Left(Trim(FreeText), PoleChars))

                ElseIf Len(Trim(FreeText)) < PoleChars Then

                    Dim y1 As Short
                    Dim Empty As String
                    ' The bound is converted to the Short counter, and Visual Basic rounds halves
                    ' to even: with PoleChars 20, (20 - 11) / 2 is 4.5, which becomes 4 spaces, so
                    ' the 11 characters fill columns 5 to 15.
                    For y1 = 1 To (PoleChars - Len(Trim(FreeText))) / 2
                        Empty = Empty & " "
                    Next

                    .Write(Chr(11) & Chr(24) & Empty & FreeText)

                Else

                    .Write(Chr(11) & Chr(24) & FreeText)

                End If

                .Close()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Centres label1's text behind the Chr(31) prefix, with the same three cases as Pole_Center_1.
    ''' </summary>
    Public Sub Pole_Center_2()

        If Trim(label1.Text) <> "" Then

            'Epson
            With SerialPort1

                .PortName = PolePORT
                .Open()

                If Len(Trim(label1.Text)) > PoleChars Then

                    .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & Microsoft.VisualBasic.Left(Trim(label1.Text), PoleChars))

                ElseIf Len(Trim(label1.Text)) < PoleChars Then

                    Dim y1 As Short
                    Dim Empty As String
                    ' With PoleChars 20 and an 8-character caption, (20 - 8) / 2 gives 6 spaces on
                    ' the left, leaving 6 columns spare on the right.
                    For y1 = 1 To (PoleChars - Len(Trim(label1.Text))) / 2
                        Empty = Empty & " "
                    Next

                    .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & Empty & label1.Text)

                Else

                    .Write(Chr(31) & Chr(66) & Chr(24) & Chr(13) & label1.Text)

                End If

                .Close()

            End With

        End If

    End Sub

End Class
