' Collects a sale total split across three tenders, each with a picture-box toggle and an amount
' box, and keeps a running sum in Text4 against the target amount read from Label6. Every amount
' edit after load runs TChange, which shows how far short or over the sum is, and locks the inputs
' and reveals Button19 once the two match and are not zero. Button19 then records each selected
' tender into the shared payment and MultiPayAmnts strings and calls chargeit unless CnclChck is
' set. Closing by Button17 or Button19 returns to Form1.
Option Strict Off
Option Explicit On
Friend Class Form50
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' ImgChk1 visible marks tender 1 as selected; the two images swap visibility so exactly one
    ''' shows, and the box is enabled and reset.
    ''' </summary>
    Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click

        ImgChk1.Visible = True
        ImgUnChk1.Visible = False
        Text1.Enabled = True
        Text1.Text = "0.00"

    End Sub
	
    ''' <summary>
    ''' Deselecting resets the amount before disabling the box, so the TextChanged recalculation
    ''' drops this tender from the sum.
    ''' </summary>
    Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click

        ImgUnChk1.Visible = True
        ImgChk1.Visible = False
        Text1.Text = "0.00"
        Text1.Enabled = False

    End Sub
	
    Private Sub ImgUnChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk2.Click

        ImgChk2.Visible = True
        ImgUnChk2.Visible = False
        Text2.Enabled = True
        Text2.Text = "0.00"

    End Sub
	
    Private Sub ImgChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk2.Click

        ImgUnChk2.Visible = True
        ImgChk2.Visible = False
        Text2.Text = "0.00"
        Text2.Enabled = False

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
	
    ''' <summary>
    ''' Shifting the button down one pixel and back around a short pause gives a pressed look; the
    ''' form then closes without charging or touching the payment strings.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()

    End Sub
	
    ''' <summary>
    ''' Relabels tenders 1 and 3 so that their labels may equal Label2, which makes Button19 record
    ''' those amounts as CC instead of cash or check; the button hides so this happens once per
    ''' load.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        Label1.Text = "Charge Amount"
        Label3.Text = "Charge Amount"
        Button18.Visible = False

    End Sub
	
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Dim ans As String
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        ' Dropping TopMost lets the message boxes and input prompt below appear above this form.
        TopMost = False
        Form50Text1 = FormatNumber(Text1.Text, Decimals1)
        Form50Text2 = FormatNumber(Text2.Text, Decimals1)
        Form50Text3 = FormatNumber(Text3.Text, Decimals1)
        ' Entries are added in the order tender 1, tender 3, tender 2 and joined by semicolons;
        ' with Decimals1 = 2, cash 5 and card 5 give "Cash=5.00;CC=5.00".
        MultiPayAmnts = ""
        If ImgChk1.Visible = True Then
            ' A label differing from Label2 means a cash tender: the drawer opens unless it is
            ' "none" and the amount is shown for collection.
            If Trim(Label1.Text) <> Trim(Label2.Text) Then
                payment = payment & "Cash "
                If drawer <> "none" Then
                    KickDrawer()
                End If
                MsgBox("Please collect: " & FormatNumber(Text1.Text, Decimals1), MsgBoxStyle.Information, "Tender")
                If Trim(MultiPayAmnts) = "" Then
                    MultiPayAmnts = "Cash=" & FormatNumber(Text1.Text, Decimals1)
                Else
                    MultiPayAmnts = MultiPayAmnts & ";" & "Cash=" & FormatNumber(Text1.Text, Decimals1)
                End If
            Else
                charge1 = True
                If Trim(MultiPayAmnts) = "" Then
                    MultiPayAmnts = "CC=" & FormatNumber(Text1.Text, Decimals1)
                Else
                    MultiPayAmnts = MultiPayAmnts & ";" & "CC=" & FormatNumber(Text1.Text, Decimals1)
                End If
            End If
        End If
        If ImgChk3.Visible = True Then
            ' A check tender prompts for the check number, which is appended to payment after the
            ' "Chk#: " prefix.
            If Trim(Label3.Text) <> Trim(Label2.Text) Then
                MsgBox("Please collect a check with the amount of: " & FormatNumber(Text3.Text, Decimals1), MsgBoxStyle.Information, "Tender")
                ans = inputbox1("Please input the check number used in this purchase: ", "")
                payment = payment & "Chk#: " & ans & " "
                If Trim(MultiPayAmnts) = "" Then
                    MultiPayAmnts = "Chk=" & FormatNumber(Text3.Text, Decimals1)
                Else
                    MultiPayAmnts = MultiPayAmnts & ";" & "Chk=" & FormatNumber(Text3.Text, Decimals1)
                End If
            Else
                charge3 = True
                If Trim(MultiPayAmnts) = "" Then
                    MultiPayAmnts = "CC=" & FormatNumber(Text3.Text, Decimals1)
                Else
                    MultiPayAmnts = MultiPayAmnts & ";" & "CC=" & FormatNumber(Text3.Text, Decimals1)
                End If
            End If
        End If
        ' When CnclChck is set, chargeit is skipped and the flag cleared, but entries for tenders
        ' 1 and 3 already written to payment and MultiPayAmnts stay in place.
        If CnclChck Then
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
        Else
            If ImgChk2.Visible = True Then
                charge2 = True
                If Trim(MultiPayAmnts) = "" Then
                    MultiPayAmnts = "CC=" & FormatNumber(Text2.Text, Decimals1)
                Else
                    MultiPayAmnts = MultiPayAmnts & ";" & "CC=" & FormatNumber(Text2.Text, Decimals1)
                End If
            End If
            chargeit()
        End If
        Me.Close()
        Form1.Show()
        Form1.Activate()

    End Sub

    ''' <summary>
    ''' Resets the three charge flags so values from an earlier sale do not carry over, and switches
    ''' the zero text to three places when Decimals1 is 3.
    ''' </summary>
    Public Sub Form50_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CenterForm(Me)
        charge1 = False
        charge2 = False
        charge3 = False

        If Decimals1 = 3 Then
            Text1.Text = "0.000"
            Text2.Text = "0.000"
            Text3.Text = "0.000"
            Text4.Text = "0.000"
        End If
        FormFullyLoaded = True
    End Sub
	
    ''' <summary>
    ''' Setting boxes in Load raises TextChanged; this flag, False until Load finishes, keeps
    ''' TChange from running on the half-built form.
    ''' </summary>
    Dim FormFullyLoaded As Boolean = False
	
    ''' <summary>
    ''' Recomputes the tender sum and compares it with the Label6 amount; a balanced, non-zero sum
    ''' ends editing.
    ''' </summary>
    Public Sub TChange()
        Dim T1 As Single
        Dim T2 As Single
        Dim T3 As Single
        Dim CT As Single
        Dim DT As Single
        ' Replacing non-numeric text with 0 raises TextChanged again, so a nested TChange runs on
        ' the cleaned value before this one continues.
        If Not IsNumeric(Trim(Text1.Text)) Then
            Text1.Text = 0
        End If
        If Not IsNumeric(Trim(Text2.Text)) Then
            Text2.Text = 0
        End If
        If Not IsNumeric(Trim(Text3.Text)) Then
            Text3.Text = 0
        End If
        T1 = CType(Trim(Text1.Text), Single)
        T2 = CType(Trim(Text2.Text), Single)
        T3 = CType(Trim(Text3.Text), Single)
        Text4.Text = FormatNumber(T1 + T2 + T3, Decimals1)
        ' CT is read back from the formatted Text4, so the comparison uses the rounded sum and not
        ' the raw Single total.
        CT = CType(Trim(Text4.Text), Single)
        DT = CType(Trim(Label6.Text), Single)
        ' Example: Label6 "10.00", amounts 4, 3 and 0 give Text4 "7.00" and "3.00 Short!";
        ' changing the third amount to 3 makes DT - CT zero and takes the Else branch.
        If DT - CT > 0 Then
            Label8.Text = FormatNumber(DT - CT, Decimals1) & " Short!"
        ElseIf DT - CT < 0 Then
            Label8.Text = FormatNumber(CT - DT, Decimals1) & " OVER !"
        Else
            ' A zero sum that matches a zero target leaves the form editable and Button19 hidden.
            If CT <> 0 Then
                Label7.Text = ""
                Label8.Text = ""
                Button19.Visible = True
                Button18.Visible = False
                Text1.Enabled = False
                Text2.Enabled = False
                Text3.Enabled = False
                ImgChk1.Enabled = False
                ImgUnChk1.Enabled = False
                ImgChk2.Enabled = False
                ImgUnChk2.Enabled = False
                ImgChk3.Enabled = False
                ImgUnChk3.Enabled = False
            End If
        End If
    End Sub
	
    ''' <summary>
    ''' All three amount boxes share this guard and call TChange, so any edit updates the sum and
    ''' status.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged

        If FormFullyLoaded = False Then Exit Sub
        TChange()

    End Sub
	
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged

        If FormFullyLoaded = False Then Exit Sub
        TChange()

    End Sub
	
    Public Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged

        If FormFullyLoaded = False Then Exit Sub
        TChange()

    End Sub
End Class
