' A split-tender dialog that divides a sale among up to three amounts (Text1, Text2 and Text3),
' checks their sum against the total shown in Label6, and then hands the result to chargeit. The
' image pairs ImgChk/ImgUnChk act as checkboxes that make the first and third rows editable. Each
' edit runs TChange, which reports how far the sum is short or over. Only an exact balance shows
' Button19, which writes the tender details into the shared payment, MultiPayAmnts and charge1-3
' state before charging.
Option Strict Off
Option Explicit On

Public Class McPartialApp
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Checking row 1 resets its amount, and that change fires TextChanged, so the totals are
	''' worked out again.
	''' </summary>
	Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
		ImgChk1.Visible = True
		ImgUnChk1.Visible = False
		Text1.Enabled = True
		Text1.Text = "0.00"
		
	End Sub
	
	''' <summary>
	''' The amount is zeroed before the box is disabled, so an unchecked row adds nothing to the
	''' sum.
	''' </summary>
	Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
		
		ImgUnChk1.Visible = True
		ImgChk1.Visible = False
		Text1.Text = "0.00"
		Text1.Enabled = False
		
	End Sub
	
	
	Private Sub ImgUnChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk3.Click
		ImgChk3.Visible = True
		ImgUnChk3.Visible = False
		Text3.Enabled = True
		Text3.Text = "0.00"
		
	End Sub
	
	Private Sub ImgChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk3.Click
		
		ImgUnChk3.Visible = True
		ImgChk3.Visible = False
		Text3.Text = "0.00"
		Text3.Enabled = False
	End Sub
	

Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
    
    
    ' Moving the button down for 0.04 seconds and back gives a pressed look; the other buttons do
    ' the same.
    Button17.Top = Button17.Top + 1
    Pause(0.04)
    Button17.Top = Button17.Top - 1

    Me.Close()
    Form1.Show()
    Form1.Activate()


End Sub

Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
    
    
    Button18.Top = Button18.Top + 1
    Pause(0.04)
    Button18.Top = Button18.Top - 1

    ' After this, both row labels read "Charge Amount", so in Button19 they go to the card branch
    ' only if Label2 has that same text.
    Label1.Text = "Charge Amount"
    Label3.Text = "Charge Amount"
    Button18.Visible = False

End Sub

Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
    Dim Answer As String
    Dim Quest11 As String
    Dim Quest12 As String
    ' This snapshot lets a cancel put payment back as it was before this press.
    Dim PayStart As String = payment
    
    Button19.Top = Button19.Top + 1
    Pause(0.04)
    Button19.Top = Button19.Top - 1

    ' The list is rebuilt on each press as semicolon-separated Name=amount pairs, for example
    ' "Cash=10.00;CC=5.00".
    MultiPayAmnts = ""

    If ImgChk1.Visible = True Then
        If Trim(Label1.Text) <> Trim(Label2.Text) Then
            payment = payment & "Cash "
            MsgBox("Please collect: " & FormatNumber(Text1.Text, Decimals1), MsgBoxStyle.Information, "Tender")
            If Trim(MultiPayAmnts) = "" Then MultiPayAmnts = "Cash=" & FormatNumber(Text1.Text, Decimals1) Else MultiPayAmnts = MultiPayAmnts & ";Cash=" & FormatNumber(Text1.Text, Decimals1)
        Else
            charge1 = True

            If Trim(MultiPayAmnts) = "" Then MultiPayAmnts = "CC=" & FormatNumber(Text1.Text, Decimals1) Else MultiPayAmnts = MultiPayAmnts & ";CC=" & FormatNumber(Text1.Text, Decimals1)
        End If
    End If

    If ImgChk3.Visible = True Then
        If Trim(Label3.Text) <> Trim(Label2.Text) Then
            MsgBox("Please collect a check with the amount of: " & FormatNumber(Text3.Text, Decimals1), MsgBoxStyle.Information, "Tender")
            Quest11 = "Please input the check number used in this purchase: "
            Quest12 = ""
            ' The check number is added to payment. The amount itself goes into MultiPayAmnts.
            Answer = inputbox1(Quest11, Quest12)
            payment = payment & "Chk#: " & Answer & " "
            If Trim(MultiPayAmnts) = "" Then MultiPayAmnts = "Chk=" & FormatNumber(Text3.Text, Decimals1) Else MultiPayAmnts = MultiPayAmnts & ";Chk=" & FormatNumber(Text3.Text, Decimals1)
        Else
            charge3 = True
            If Trim(MultiPayAmnts) = "" Then MultiPayAmnts = "CC=" & FormatNumber(Text3.Text, Decimals1) Else MultiPayAmnts = MultiPayAmnts & ";CC=" & FormatNumber(Text3.Text, Decimals1)
        End If
    End If


    ' When CnclChck is set here, payment and the row 1 and row 3 charge flags are rolled back and
    ' chargeit is never called. The flag is also cleared for the next attempt.
    If CnclChck = True Then
        MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
        CnclChck = False
        payment = PayStart
        charge1 = False
        charge3 = False
        Exit Sub
    End If

    ' Row 2 has no cash or check option, so when it is checked its amount is always recorded as a
    ' card charge.
    If ImgChk2.Visible = True Then
        charge2 = True


        If Trim(MultiPayAmnts) = "" Then MultiPayAmnts = "CC=" & FormatNumber(Text2.Text, Decimals1) Else MultiPayAmnts = MultiPayAmnts & ";CC=" & FormatNumber(Text2.Text, Decimals1)
    End If

    chargeit()

End Sub

Private Sub McPartialApp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	Call CenterForm(Me)

    charge1 = False
    charge2 = False
    charge3 = False

    ' With three decimals, the boxes start in the matching format.
    If Decimals1 = 3 Then
        Text1.Text = "0.000"
        Text3.Text = "0.000"
        Text4.Text = "0.000"
    End If

End Sub

    ''' <summary>
    ''' Text that is empty or cannot be parsed counts as 0. For example, with Label6 at 50, amounts
    ''' of 20 and 25 show "5.00 Short!", and 20 and 35 show "5.00 OVER !".
    ''' </summary>
    Private Sub TChange()
        Dim txt1 As Single
        Dim txt2 As Single
        Dim txt3 As Single
        Dim txt6 As Single
        Dim txt4 As Single

        Single.TryParse(Trim(Text1.Text), txt1)
        Single.TryParse(Trim(Text2.Text), txt2)
        Single.TryParse(Trim(Text3.Text), txt3)

        Text4.Text = FormatNumber(txt1 + txt2 + txt3, Decimals1)

        ' The formatted total is read back and converted from text, which Option Strict Off
        ' permits.
        txt4 = Trim(Text4.Text)
        txt6 = Trim(Label6.Text)

        If (txt6 - txt4) > 0 Then
            Label8.Text = FormatNumber(txt6 - txt4, Decimals1) & " Short!"
        ElseIf (txt6 - txt4) < 0 Then
            Label8.Text = FormatNumber(txt4 - txt6, Decimals1) & " OVER !"
        Else
            ' An exact balance locks every input and shows Button19. Nothing in this form unlocks
            ' them again.
            Label7.Text = ""
            Label8.Text = ""
            Button19.Visible = True
            Button18.Visible = False
            Text1.Enabled = False
            Text2.Enabled = False
            Text3.Enabled = False
            ImgChk1.Enabled = False
            ImgUnChk1.Enabled = False
            ImgChk3.Enabled = False
            ImgUnChk3.Enabled = False
        End If
    End Sub
	''' <summary>
	''' Every edit to any amount box recomputes the balance.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		Call TChange
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		Call TChange
	End Sub
	
	Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
		Call TChange
	End Sub
End Class
