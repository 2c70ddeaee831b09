' Fills the customer form in two ways. On load it fills the carrier list, and when ForceCust is
' set it also loads one customer row into the fields. Two image pairs act as a radio choice
' between a person entry and a business entry, and each choice rearranges the name fields. As the
' first name is typed, it is completed from the Customer table. The shared AutoComplete flag is
' turned off around any code that writes Text1, so that write does not start a lookup, and
' KeyPress turns it off for editing keys.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form5
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read by Text1_TextChanged: the switch to business mode on the text "BUSINESS" happens only
    ''' while this is False.
    ''' </summary>
    Dim Text1Focus As Boolean
    Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label

    Private Sub Form5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The domains below are suffixes that the carrier combo offers for the cell number's text
        ' address, and they are listed alphabetically.
        CenterForm(Me)
        ComboBox1.Items.Add("@itelemigcelular.com.br")
        ComboBox1.Items.Add("@message.alltel.com")
        ComboBox1.Items.Add("@message.pioneerenidcellular.com")
        ComboBox1.Items.Add("@messaging.cellone-sf.com")
        ComboBox1.Items.Add("@messaging.centurytel.net")
        ComboBox1.Items.Add("@messaging.sprintpcs.com")
        ComboBox1.Items.Add("@mobile.att.net")
        ComboBox1.Items.Add("@mobile.cell1se.com")
        ComboBox1.Items.Add("@mobile.celloneusa.com")
        ComboBox1.Items.Add("@mobile.dobson.net")
        ComboBox1.Items.Add("@mobile.mycingular.com")
        ComboBox1.Items.Add("@mobile.mycingular.net")
        ComboBox1.Items.Add("@mobile.surewest.com")
        ComboBox1.Items.Add("@msg.acsalaska.com")
        ComboBox1.Items.Add("@msg.clearnet.com")
        ComboBox1.Items.Add("@msg.mactel.com")
        ComboBox1.Items.Add("@msg.myvzw.com")
        ComboBox1.Items.Add("@msg.telus.com")
        ComboBox1.Items.Add("@mycellular.com")
        ComboBox1.Items.Add("@mycingular.com")
        ComboBox1.Items.Add("@mycingular.net")
        ComboBox1.Items.Add("@mycingular.textmsg.com")
        ComboBox1.Items.Add("@o2.net.br")
        ComboBox1.Items.Add("@ondefor.com")
        ComboBox1.Items.Add("@pcs.rogers.com")
        ComboBox1.Items.Add("@personal-net.com.ar")
        ComboBox1.Items.Add("@personal.net.py")
        ComboBox1.Items.Add("@portafree.com")
        ComboBox1.Items.Add("@qwest.com")
        ComboBox1.Items.Add("@qwestmp.com")
        ComboBox1.Items.Add("@sbcemail.com")
        ComboBox1.Items.Add("@sms.bluecell.com")
        ComboBox1.Items.Add("@sms.cwjamaica.com")
        ComboBox1.Items.Add("@sms.edgewireless.com")
        ComboBox1.Items.Add("@sms.hickorytech.com")
        ComboBox1.Items.Add("@sms.net.nz")
        ComboBox1.Items.Add("@sms.pscel.com")
        ComboBox1.Items.Add("@smsc.vzpacifica.net")
        ComboBox1.Items.Add("@speedmemo.com")
        ComboBox1.Items.Add("@suncom1.com")
        ComboBox1.Items.Add("@sungram.com")
        ComboBox1.Items.Add("@telesurf.com.py")
        ComboBox1.Items.Add("@teletexto.rcp.net.pe")
        ComboBox1.Items.Add("@text.houstoncellular.net")
        ComboBox1.Items.Add("@text.telus.com")
        ComboBox1.Items.Add("@timnet.com")
        ComboBox1.Items.Add("@timnet.com.br")
        ComboBox1.Items.Add("@tms.suncom.com")
        ComboBox1.Items.Add("@tmomail.net")
        ComboBox1.Items.Add("@tsttmobile.co.tt")
        ComboBox1.Items.Add("@txt.att.net")
        ComboBox1.Items.Add("@txt.bellmobility.ca")
        ComboBox1.Items.Add("@typetalk.ruralcellular.com")
        ComboBox1.Items.Add("@unistar.unifon.com.ar")
        ComboBox1.Items.Add("@uscc.textmsg.com")
        ComboBox1.Items.Add("@voicestream.net")
        ComboBox1.Items.Add("@vtext.com")
        ComboBox1.Items.Add("@wireless.bellsouth.com")

        ' Set before the form is shown to open a given customer. It is cleared at the end, so
        ' later loads start blank.
        If ForceCust Then
            Dim x As Short 'counter
            Dim CustomerFound As Boolean
            ' Writing Text1 below would otherwise fire TextChanged and replace the loaded first
            ' name with a lookup result.
            Autocomplete = False
            x = 1
            ' Called before the connection is built from SQLconnectionstring and TableString.
            OpenCustomer()
            Using SQLcnn As New SQLiteConnection(SQLconnectionstring)
            Dim cmd As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE customerid = @customerid", SQLcnn)
            cmd.Parameters.AddWithValue("@customerid", ForceCustNum)
            SQLcnn.Open()
            Using reader As SQLiteDataReader = cmd.ExecuteReader()
            Combo1.BeginUpdate()
            CustomerFound = False
            Do While reader.Read()
                ' The middle initial is the one field compared case-insensitively with "NONE". The
                ' other fields match only lowercase "none" and otherwise keep whatever text the
                ' control already had.
                If Not Trim(UCase(reader("mi"))) = "NONE" Then
                    Text12.Text = Trim(reader("mi"))
                Else
                    Text12.Text = ""
                End If
                Text4.Text = reader("customerid")
                Text1.Text = reader("FName")
                Text2.Text = reader("Lname")
                ' A False value leaves the check images as they are. Only True switches to the
                ' checked image.
                If reader("specialssent") Then
                    ImgChk1.Visible = True
                    ImgUnChk1.Visible = False
                End If
                If Not Trim(reader("Address")) = "none" Then
                    Text9.Text = reader("Address")
                End If
                If Not Trim(reader("city")) = "none" Then
                    Text8.Text = reader("city")
                End If
                If Not Trim(reader("State")) = "none" Then
                    Text13.Text = reader("State")
                End If
                If Not Trim(reader("Zip")) = "none" Then
                    Text14.Text = reader("Zip")
                End If
                If Not Trim(reader("Country")) = "none" Then
                    Text15.Text = reader("Country")
                End If
                If Not Trim(reader("home")) = "none" Then
                    Text3.Text = reader("home")
                End If
                If Not Trim(reader("Cell")) = "none" Then
                    Text5.Text = reader("Cell")
                End If
                If Not Trim(reader("work")) = "none" Then
                    Text7.Text = reader("work")
                End If
                If Not Trim(reader("Carrier")) = "none" Then
                    ComboBox1.Text = reader("Carrier")
                End If
                If Not Trim(reader("birthdate")) = "none" Then
                    Text16.Text = reader("birthdate")
                End If
                If Not Trim(reader("Picture")) = "none" Then
                    Text17.Text = reader("Picture")
                End If
                If Not Trim(reader("Comments")) = "none" Then
                    Text6.Text = reader("Comments")
                End If
                If Not Trim(reader("comment2")) = "none" Then
                    Text10.Text = reader("comment2")
                End If
                If Not Trim(reader("comment3")) = "none" Then
                    Text11.Text = reader("comment3")
                End If
                Combo1.Items.Clear()
                If Not Trim(reader("Email")) = "none" Then
                    Dim Len1 As Short
                    For Len1 = 1 To Len(Trim(reader("Email")))
                        If Mid(Trim(reader("Email")), Len1, 1) = ";" Then
                            Combo1.Items.Add(Mid(Trim(reader("Email")), x, Len1 - x))
                            x = Len1 + 1
                        End If
                    Next Len1
                    ' Shows the first parsed address as the combo's current text.
                    If Combo1.Items.Count > 0 Then Combo1.Text = GetItemString(Combo1, 0)
                End If
                CustomerFound = True
            Loop
            Combo1.EndUpdate()
            reader.Close()
            SQLcnn.Close()
            End Using
            End Using
            ' A found customer hides Button19 and shows Button18 and Button17, which puts the form
            ' in the state for an existing record.
            If CustomerFound = True Then
                Button19.Visible = False
                Button18.Visible = True
                Button17.Visible = True
            End If
            ' Autocomplete comes back only if the user setting allows it.
            If AutoCompleteSetting Then AutoComplete = True
            ForceCust = False
            ForceCustNum = "0"
        End If
    End Sub

    ''' <summary>
    ''' Selects person mode. Clicking either the selected or the unselected first image does the
    ''' same thing, as ImgUnOpt1_Click shows. Text1 is cleared so the "BUSINESS" marker does not
    ''' carry over as a first name.
    ''' </summary>
    Private Sub ImgOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        Text1.Visible = True
        Label1.Visible = True
        Text1.Text = ""
        Text12.Visible = True
        Label14.Visible = True
        Text16.Visible = True
        Label18.Visible = True
        ' Twips are converted at screen DPI. At 96 DPI, 1440 twips is one inch, or 96 pixels, so
        ' 4560 becomes 304 px and 6000 becomes 400 px.
        Label2.Left = VB6.TwipsToPixelsX(4560)
        Text2.Left = VB6.TwipsToPixelsX(6000)
        Text2.Width = VB6.TwipsToPixelsX(2295)
        Label2.Text = "Last Name:"
    End Sub


    ''' <summary>
    ''' Selects business mode. The first name, middle initial and birthdate are hidden, and the
    ''' last-name box is moved left, widened and relabeled as the business name.
    ''' </summary>
    Private Sub ImgOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgOpt2.Click

        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        Text1.Visible = False
        Label1.Visible = False
        Text12.Visible = False
        Label14.Visible = False
        Text16.Visible = False
        Label18.Visible = False
        Label2.Left = 0
        Text2.Left = VB6.TwipsToPixelsX(1440)
        Text2.Width = VB6.TwipsToPixelsX(4000)
        ' The first name is stored as the literal "BUSINESS". Text1_TextChanged and the lookup
        ' query both recognise that value.
        If Not Trim(Text1.Text) = "BUSINESS" Then
            Text1.Text = "BUSINESS"
        End If
        Label2.Text = "Business"
    End Sub

    ''' <summary>
    ''' Identical to ImgOpt1_Click, so either image of the first pair selects person mode.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        Text1.Visible = True
        Label1.Visible = True
        Text1.Text = ""
        Text12.Visible = True
        Label14.Visible = True
        Text16.Visible = True
        Label18.Visible = True
        Label2.Left = VB6.TwipsToPixelsX(4560)
        Text2.Left = VB6.TwipsToPixelsX(6000)
        Text2.Width = VB6.TwipsToPixelsX(2295)
        Label2.Text = "Last Name:"
    End Sub
    ''' <summary>
    ''' Identical to ImgOpt2_Click. Text1_TextChanged calls it directly to enter business mode.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click

        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        Text1.Visible = False
        Label1.Visible = False
        Text12.Visible = False
        Label14.Visible = False
        Text16.Visible = False
        Label18.Visible = False
        Label2.Left = 0
        Text2.Left = VB6.TwipsToPixelsX(1440)
        Text2.Width = VB6.TwipsToPixelsX(4000)
        If Not Trim(Text1.Text) = "BUSINESS" Then
            Text1.Text = "BUSINESS"
        End If
        Label2.Text = "Business"
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' The flag is turned off at once because this handler writes Text1. That write re-enters
        ' the handler, and the inner call then goes to the ElseIf branch instead of querying
        ' again.
        If AutoComplete Then
            Dim SQLcnn As SQLiteConnection
            Dim cmd As SQLiteCommand
            Dim Len1 As Short
            Dim Len2 As Short
            Dim Disp As Short
            AutoComplete = False
            If Not Trim(Text1.Text) = "" Then
                SQLconnectionstring = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                SQLcnn = New SQLiteConnection(SQLconnectionstring)
                ' A prefix match that leaves out business and placeholder rows. Ordering by FName
                ' makes the first row the alphabetically first completion.
                cmd = New SQLiteCommand("SELECT * FROM Customer WHERE FName LIKE @Text1 and FName <> @BUSINESS and FName <> @none ORDER BY FName", SQLcnn)
                cmd.Parameters.AddWithValue("@Text1", Text1.Text + "%")
                cmd.Parameters.AddWithValue("@BUSINESS", "BUSINESS")
                cmd.Parameters.AddWithValue("@none", "none")
                SQLcnn.Open()
                Dim reader As SQLiteDataReader = cmd.ExecuteReader()
                Dim PeopleTable As New DataTable(TableString)
                PeopleTable.Load(reader)
                ' The results are held in BindingSource1. Only the current row after MoveFirst is
                ' used here.
                Me.BindingSource1.DataSource = PeopleTable
                Dim pRowView As DataRowView
                pRowView = BindingSource1.Current
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    pRowView = BindingSource1.Current
                    ' Appends the untyped tail of the match and selects it, so the next keystroke
                    ' overwrites it. For typed "Jo" and the match "John", Len1 = 4, Len2 = 2 and
                    ' Disp = 2, so "hn" is appended, starting at 2 with length 2.
                    Len1 = Len(pRowView.Row("FName"))
                    Len2 = Len(Text1.Text)
                    Disp = Len1 - Len2
                    Text1.Text = Text1.Text + Microsoft.VisualBasic.Right(CStr(pRowView.Row("FName")), Disp)
                    Text1.SelectionStart = Len2
                    Text1.SelectionLength = Disp
                End If
                reader.Close()
                SQLcnn.Close()
            End If
        ElseIf (Not Text1Focus) And (Trim(UCase(Text1.Text)) = "BUSINESS") Then
            ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
        End If
        ' Re-enables lookup after each change whenever the user setting is on. This undoes the
        ' flag that KeyPress cleared once that change has been handled.
        If AutoCompleteSetting Then AutoComplete = True
    End Sub
    ''' <summary>
    ''' Backspace (8), Delete (127) and Escape (27) in a non-empty box turn autocomplete off for the
    ''' next change. Otherwise, deleting the selected suggestion would make it fill straight back
    ''' in.
    ''' </summary>
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not Trim(Text1.Text) = "" Then
            If (KeyAscii = 127) Or (KeyAscii = 8) Or (KeyAscii = 27) Then
                AutoComplete = False
            End If
        End If
        ' Writes the code back in the VB6 manner, where a KeyAscii of 0 means the key is swallowed
        ' through Handled.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
