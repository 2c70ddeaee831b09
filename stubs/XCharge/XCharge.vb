' Stand-in for the X-Charge payment program that the XCHARGE form starts with
' Shell(<XCharge.xcpath> & " " & switches). It reads the switches, takes the card the terminal
' would read (STANDIN_CARD, or STANDIN_GIFTCARD for gift cards; test cards otherwise), approves or
' declines, and writes the file named by /RESULTFILE: as KEY=VALUE lines. Approved transactions
' are kept in XChargeJournal.txt beside this program, so adjustments and gift voids find the
' transaction they name and gift balances follow from the issues, returns and redemptions.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

''' <summary>
''' Decides each card sale, return and pre-authorization by the Luhn check of the card number alone,
''' and each gift transaction by a balance summed from its own journal file. It contacts no payment
''' processor, unlike the real payment program it imitates. Approval codes are random six-digit
''' numbers. Transaction IDs count up from 1000001 across runs because the journal file keeps them.
''' </summary>
Module XCharge

    Private Class Entry
        Public ID As String
        Public TranType As String
        Public Card As String
        Public Amount As Decimal
        Public Approval As String
        Public Receipt As String
        Public Voided As Boolean
    End Class

    Private Switches As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Journal As New List(Of Entry)
    Private Rnd As New Random(Guid.NewGuid().GetHashCode())

    Function Main(ByVal args() As String) As Integer
        ReadSwitches(args)
        LoadJournal()
        Dim TranType As String = UCase(Switch("TRANSACTIONTYPE"))
        ' The balance is shown in this program's own window; no result file is asked for.
        If TranType = "GIFTCARDBALANCEINQUIRY" Then
            Dim Card As String = CardNumber(True)
            If Switch("USERID") = "" Or Switch("PASSWORD") = "" Then
                MessageBox.Show("Login failed: a user ID and a password are required.", "X-Charge")
            Else
                MessageBox.Show("Gift card " & Mask(Card, "X"c) & vbCrLf & "Balance: " & GiftBalance(Card).ToString("0.00", CultureInfo.CurrentCulture), "X-Charge")
            End If
            Return 0
        End If
        If Switch("RESULTFILE") = "" Then Return 1
        Dim Result As New List(Of String)
        Run(TranType, Result)
        WriteResult(Switch("RESULTFILE"), Result)
        Return 0
    End Function

    ''' <summary>
    ''' /NAME:value and /NAME switches. The form joins values unquoted, so a value holding spaces
    ''' arrives as several arguments; the ones that are not a switch are joined back to the last.
    ''' </summary>
    Private Sub ReadSwitches(ByVal args() As String)
        Dim Name As String = ""
        For Each Arg As String In args
            If Regex.IsMatch(Arg, "^/[A-Z]+(:|$)") Then
                Dim Colon As Integer = Arg.IndexOf(":"c)
                If Colon < 0 Then
                    Name = Arg.Substring(1)
                    Switches(Name) = ""
                Else
                    Name = Arg.Substring(1, Colon - 1)
                    Switches(Name) = Arg.Substring(Colon + 1)
                End If
            ElseIf Name <> "" Then
                Switches(Name) = Switches(Name) & " " & Arg
            End If
        Next
    End Sub

    Private Function Switch(ByVal Name As String) As String
        If Switches.ContainsKey(Name) Then Return Trim(Switches(Name))
        Return ""
    End Function

    Private Sub Run(ByVal TranType As String, ByVal R As List(Of String))
        Dim Amount As Decimal
        If Switch("USERID") = "" Or Switch("PASSWORD") = "" Then
            Fail(R, "ERROR", "Login failed: a user ID and a password are required")
            Exit Sub
        End If
        Select Case TranType
            Case "PURCHASE", "DEBITPURCHASE", "PREAUTH", "RETURN", "DEBITRETURN"
                If Not ParseAmount(Switch("AMOUNT"), Amount) Then
                    Fail(R, "ERROR", "Invalid amount: " & Switch("AMOUNT"))
                    Exit Sub
                End If
                Dim Card As String = CardNumber(False)
                Dim Entry As Entry = Nothing
                If LuhnValid(Card) Then
                    Entry = AddEntry(TranType, Card, Amount)
                    R.Add("RESULT=SUCCESS")
                    R.Add("DESCRIPTION=APPROVED")
                    R.Add("APPROVALCODE=" & Entry.Approval)
                    R.Add("XCTRANSACTIONID=" & Entry.ID)
                    R.Add("APPROVEDAMOUNT=" & Money(Amount))
                Else
                    R.Add("RESULT=DECLINED")
                    R.Add("DESCRIPTION=INVALID CARD NUMBER")
                End If
                R.Add("TYPE=" & TypeName(TranType))
                R.Add("ACCOUNT=" & Mask(Card, "X"c))
                R.Add("ACCOUNTTYPE=" & CardBrand(Card))
                R.Add("AMOUNT=" & Money(Amount))
                If Switches.ContainsKey("RECEIPTINRESULT") Then AddReceipt(R, TranType, Card, Amount, Entry)

            Case "ADJUSTMENT"
                If Not ParseAmount(Switch("AMOUNT"), Amount) Then
                    Fail(R, "ERROR", "Invalid amount: " & Switch("AMOUNT"))
                    Exit Sub
                End If
                Dim Entry As Entry = Find(Switch("XCTRANSACTIONID"))
                If Entry Is Nothing OrElse Entry.TranType <> "PREAUTH" Then
                    Fail(R, "DECLINED", "No pre-authorization with transaction ID " & Switch("XCTRANSACTIONID"))
                    Exit Sub
                End If
                Entry.Amount = Amount
                SaveJournal()
                R.Add("RESULT=SUCCESS")
                R.Add("DESCRIPTION=APPROVED")
                R.Add("TYPE=" & TypeName(TranType))
                R.Add("APPROVALCODE=" & Entry.Approval)
                R.Add("XCTRANSACTIONID=" & Entry.ID)
                R.Add("ACCOUNT=" & Mask(Entry.Card, "X"c))
                R.Add("ACCOUNTTYPE=" & CardBrand(Entry.Card))
                R.Add("APPROVEDAMOUNT=" & Money(Amount))

            Case "GIFTCARDREDEEM", "GIFTCARDISSUE", "GIFTCARDRETURN"
                If Not ParseAmount(Switch("AMOUNT"), Amount) Then
                    Fail(R, "ERROR", "Invalid amount: " & Switch("AMOUNT"))
                    Exit Sub
                End If
                Dim Card As String = CardNumber(True)
                Dim Balance As Decimal = GiftBalance(Card)
                ' A redemption larger than the balance takes what the card holds (a partial
                ' approval); an empty card is declined.
                If TranType = "GIFTCARDREDEEM" Then
                    If Balance <= 0 Then
                        Fail(R, "DECLINED", "INSUFFICIENT FUNDS")
                        R.Add("TYPE=" & TypeName(TranType))
                        R.Add("ACCOUNT=" & Mask(Card, "X"c))
                        R.Add("BALANCE=" & Money(Balance))
                        Exit Sub
                    End If
                    If Amount > Balance Then Amount = Balance
                End If
                Dim Entry As Entry = AddEntry(TranType, Card, Amount)
                R.Add("RESULT=SUCCESS")
                R.Add("DESCRIPTION=APPROVED")
                R.Add("TYPE=" & TypeName(TranType))
                R.Add("APPROVALCODE=" & Entry.Approval)
                R.Add("XCTRANSACTIONID=" & Entry.ID)
                R.Add("ACCOUNT=" & Mask(Card, "X"c))
                R.Add("ACCOUNTTYPE=GIFT")
                R.Add("APPROVEDAMOUNT=" & Money(Amount))
                R.Add("BALANCE=" & Money(GiftBalance(Card)))

            Case "GIFTCARDVOID"
                Dim Entry As Entry = Find(Switch("XCTRANSACTIONID"))
                If Entry Is Nothing OrElse Not (Entry.TranType = "GIFTCARDREDEEM" Or Entry.TranType = "GIFTCARDISSUE" Or Entry.TranType = "GIFTCARDRETURN") Then
                    Fail(R, "DECLINED", "No gift card transaction with transaction ID " & Switch("XCTRANSACTIONID"))
                    Exit Sub
                End If
                ' Voiding an issue or a return takes the value off the card again, which needs it
                ' still to be there.
                If Entry.TranType <> "GIFTCARDREDEEM" And GiftBalance(Entry.Card) < Entry.Amount Then
                    Fail(R, "DECLINED", "INSUFFICIENT FUNDS")
                    Exit Sub
                End If
                Entry.Voided = True
                SaveJournal()
                Dim VoidEntry As Entry = AddEntry(TranType, Entry.Card, Entry.Amount)
                R.Add("RESULT=SUCCESS")
                R.Add("DESCRIPTION=APPROVED")
                R.Add("TYPE=" & TypeName(TranType))
                R.Add("APPROVALCODE=" & VoidEntry.Approval)
                R.Add("XCTRANSACTIONID=" & VoidEntry.ID)
                R.Add("ACCOUNT=" & Mask(Entry.Card, "X"c))
                R.Add("ACCOUNTTYPE=GIFT")
                R.Add("APPROVEDAMOUNT=" & Money(Entry.Amount))
                R.Add("BALANCE=" & Money(GiftBalance(Entry.Card)))

            Case Else
                Fail(R, "ERROR", "Unknown transaction type: " & Switch("TRANSACTIONTYPE"))
        End Select
    End Sub

    Private Sub Fail(ByVal R As List(Of String), ByVal Result As String, ByVal Description As String)
        R.Add("RESULT=" & Result)
        R.Add("DESCRIPTION=" & Description)
    End Sub

    ''' <summary>
    ''' RECEIPT_ lines of the card receipt (/RECEIPTINRESULTFORMAT:FIELDVALUES). A chip card adds
    ''' its EMV fields, which a declined chip sale prints.
    ''' </summary>
    Private Sub AddReceipt(ByVal R As List(Of String), ByVal TranType As String, ByVal Card As String, ByVal Amount As Decimal, ByVal Entry As Entry)
        Dim EntryMethod As String = UCase(Trim(Environment.GetEnvironmentVariable("STANDIN_ENTRYMETHOD")))
        If EntryMethod = "" Then EntryMethod = "INSERTED"
        R.Add("RECEIPT_TRANSACTIONTYPE=" & TypeName(TranType))
        R.Add("RECEIPT_TRANSACTIONDATETIME=" & DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture))
        R.Add("RECEIPT_RECEIPTNUMBER=" & Switch("RECEIPT"))
        R.Add("RECEIPT_CARDNUMBER=" & Mask(Card, "X"c))
        R.Add("RECEIPT_CARDTYPE=" & CardBrand(Card))
        R.Add("RECEIPT_ENTRYMETHOD=" & EntryMethod)
        R.Add("RECEIPT_AMOUNT=" & Money(Amount))
        If Entry Is Nothing Then
            R.Add("RECEIPT_RESULT=DECLINED")
        Else
            R.Add("RECEIPT_RESULT=APPROVED")
            R.Add("RECEIPT_APPROVALCODE=" & Entry.Approval)
            R.Add("RECEIPT_TRANSACTIONID=" & Entry.ID)
        End If
        If EntryMethod = "INSERTED" Then
            R.Add("RECEIPT_APPLICATIONLABEL=" & CardBrand(Card) & If(TranType.StartsWith("DEBIT"), " DEBIT", " CREDIT"))
            R.Add("RECEIPT_AID=" & CardAID(Card))
            ' The TVR, the TSI and the 00 or 05 response code are fixed by the approve-or-decline
            ' outcome here. In a real chip transaction these EMV values are reported by the card,
            ' the terminal and the issuer.
            R.Add("RECEIPT_TVR=0000000000")
            R.Add("RECEIPT_TSI=E800")
            R.Add("RECEIPT_ARC=" & If(Entry Is Nothing, "05", "00"))
        End If
        R.Add("RECEIPT_CLERK=" & Switch("CLERK"))
    End Sub

    ''' <summary>
    ''' Written under another name and then renamed, so the form never reads a half-written file.
    ''' </summary>
    Private Sub WriteResult(ByVal FileName As String, ByVal Lines As List(Of String))
        Dim Temp As String = FileName & ".tmp"
        File.WriteAllText(Temp, String.Join(vbCrLf, Lines) & vbCrLf, New UTF8Encoding(False))
        If File.Exists(FileName) Then File.Delete(FileName)
        File.Move(Temp, FileName)
    End Sub

    Private Function TypeName(ByVal TranType As String) As String
        Select Case TranType
            Case "DEBITPURCHASE" : Return "DEBIT PURCHASE"
            Case "DEBITRETURN" : Return "DEBIT RETURN"
            Case "PREAUTH" : Return "PRE-AUTHORIZATION"
            Case "GIFTCARDREDEEM" : Return "GIFT CARD REDEEM"
            Case "GIFTCARDISSUE" : Return "GIFT CARD ISSUE"
            Case "GIFTCARDRETURN" : Return "GIFT CARD RETURN"
            Case "GIFTCARDVOID" : Return "GIFT CARD VOID"
        End Select
        Return TranType
    End Function

    Private Function CardAID(ByVal Card As String) As String
        Select Case CardBrand(Card)
            Case "VISA" : Return "A0000000031010"
            Case "MASTERCARD" : Return "A0000000041010"
            Case "AMEX" : Return "A00000002501"
            Case "DISCOVER" : Return "A0000001523010"
        End Select
        Return ""
    End Function

    ' ---- journal of approved transactions ----

    Private Function JournalFile() As String
        Return ProgramFile("XChargeJournal.txt")
    End Function

    Private Sub LoadJournal()
        If Not File.Exists(JournalFile()) Then Exit Sub
        For Each Line As String In File.ReadAllLines(JournalFile())
            Dim F() As String = Line.Split(vbTab(0))
            If F.Length >= 7 Then
                Journal.Add(New Entry With {.ID = F(0), .TranType = F(1), .Card = F(2), .Amount = Decimal.Parse(F(3), CultureInfo.InvariantCulture), .Approval = F(4), .Receipt = F(5), .Voided = (F(6) = "1")})
            End If
        Next
    End Sub

    Private Sub SaveJournal()
        Dim Lines As New List(Of String)
        For Each E As Entry In Journal
            Lines.Add(String.Join(vbTab, E.ID, E.TranType, E.Card, E.Amount.ToString(CultureInfo.InvariantCulture), E.Approval, E.Receipt, If(E.Voided, "1", "0")))
        Next
        File.WriteAllLines(JournalFile(), Lines)
    End Sub

    ''' <summary>
    ''' Records an approved transaction under the next transaction ID. IDs and approval codes are
    ''' all digits with no leading zero, because the form keeps them through Val().
    ''' </summary>
    Private Function AddEntry(ByVal TranType As String, ByVal Card As String, ByVal Amount As Decimal) As Entry
        Dim LastID As Long = 1000000
        For Each E As Entry In Journal
            If CLng(E.ID) > LastID Then LastID = CLng(E.ID)
        Next
        Dim NewEntry As New Entry With {.ID = CStr(LastID + 1), .TranType = TranType, .Card = Card, .Amount = Amount, .Approval = CStr(Rnd.Next(100000, 1000000)), .Receipt = Switch("RECEIPT")}
        Journal.Add(NewEntry)
        SaveJournal()
        Return NewEntry
    End Function

    Private Function Find(ByVal ID As String) As Entry
        For Each E As Entry In Journal
            If E.ID = Trim(ID) And Not E.Voided Then Return E
        Next
        Return Nothing
    End Function

    Private Function GiftBalance(ByVal Card As String) As Decimal
        Dim Balance As Decimal = 0
        For Each E As Entry In Journal
            If E.Card = Card And Not E.Voided Then
                If E.TranType = "GIFTCARDISSUE" Or E.TranType = "GIFTCARDRETURN" Then Balance = Balance + E.Amount
                If E.TranType = "GIFTCARDREDEEM" Then Balance = Balance - E.Amount
            End If
        Next
        Return Balance
    End Function

End Module
