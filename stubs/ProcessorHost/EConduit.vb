' Stand-in for the eConduit API that the MercuryPay2 form calls (services/api.asmx): pairTerminal
' pairs a terminal serial number and hands out its terminal ID, API key and password;
' runTransaction runs sale, refund, void, tipAdjust and the gift card commands on the paired
' terminal and answers with the JSON fields the form reads. Paired terminals and approved
' transactions are kept in eConduitTerminals.txt and eConduitJournal.txt beside this program, so
' voids and tip adjustments find the sale their refid names and gift balances follow from the
' card's activations, additions, refunds and sales.
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.IO

Module EConduit

    Private Class Terminal
        Public TerminalID As String
        Public Serial As String
        Public ApiKey As String
        Public ApiPassword As String
    End Class

    Private Class Entry
        Public RefID As String
        Public Command As String
        Public TerminalID As String
        Public Card As String
        Public Amount As Decimal
        Public AuthCode As String
        Public Voided As Boolean
    End Class

    Private Terminals As New List(Of Terminal)
    Private Journal As New List(Of Entry)

    Friend Sub Load()
        If File.Exists(ProgramFile("eConduitTerminals.txt")) Then
            For Each Line As String In File.ReadAllLines(ProgramFile("eConduitTerminals.txt"))
                Dim F() As String = Line.Split(vbTab(0))
                If F.Length >= 4 Then Terminals.Add(New Terminal With {.TerminalID = F(0), .Serial = F(1), .ApiKey = F(2), .ApiPassword = F(3)})
            Next
        End If
        If File.Exists(ProgramFile("eConduitJournal.txt")) Then
            For Each Line As String In File.ReadAllLines(ProgramFile("eConduitJournal.txt"))
                Dim F() As String = Line.Split(vbTab(0))
                If F.Length >= 7 Then Journal.Add(New Entry With {.RefID = F(0), .Command = F(1), .TerminalID = F(2), .Card = F(3), .Amount = Decimal.Parse(F(4), CultureInfo.InvariantCulture), .AuthCode = F(5), .Voided = (F(6) = "1")})
            Next
        End If
    End Sub

    Private Sub Save()
        Dim Lines As New List(Of String)
        For Each T As Terminal In Terminals
            Lines.Add(String.Join(vbTab, T.TerminalID, T.Serial, T.ApiKey, T.ApiPassword))
        Next
        File.WriteAllLines(ProgramFile("eConduitTerminals.txt"), Lines)
        Lines.Clear()
        For Each E As Entry In Journal
            Lines.Add(String.Join(vbTab, E.RefID, E.Command, E.TerminalID, E.Card, E.Amount.ToString(CultureInfo.InvariantCulture), E.AuthCode, If(E.Voided, "1", "0")))
        Next
        File.WriteAllLines(ProgramFile("eConduitJournal.txt"), Lines)
    End Sub

    ''' <summary>
    ''' Pairs the terminal with this serial number. A serial paired before keeps its terminal ID
    ''' and gets a new key and password.
    ''' </summary>
    Friend Function PairTerminal(ByVal Q As NameValueCollection) As String
        For Each Name As String In New String() {"BusinessName", "ContactName", "Address", "City", "State", "ZipCode", "Email", "Phone", "TerminalSerialNumber"}
            If Trim(Q(Name)) = "" Then Return Json("TerminalID", "", "ApiKey", "", "ApiPassword", "", "Status", "FAILED", "ErrorMessage", Name & " is required.")
        Next
        Dim T As Terminal = Nothing
        For Each Known As Terminal In Terminals
            If Known.Serial = Trim(Q("TerminalSerialNumber")) Then T = Known
        Next
        If T Is Nothing Then
            T = New Terminal With {.TerminalID = CStr(1001 + Terminals.Count), .Serial = Trim(Q("TerminalSerialNumber"))}
            Terminals.Add(T)
        End If
        T.ApiKey = Guid.NewGuid().ToString("N")
        T.ApiPassword = Guid.NewGuid().ToString("N").Substring(0, 12)
        Save()
        Return Json("TerminalID", T.TerminalID, "ApiKey", T.ApiKey, "ApiPassword", T.ApiPassword, "Status", "SUCCESS", "ErrorMessage", "")
    End Function

    Friend Function RunTransaction(ByVal Q As NameValueCollection) As String
        Dim Command As String = Trim(Q("command"))
        Dim RefID As String = Trim(Q("refid"))
        Dim TerminalID As String = Trim(Q("terminalID"))
        Dim Amount As Decimal

        Dim Paired As Boolean = False
        For Each T As Terminal In Terminals
            If T.TerminalID = TerminalID And T.ApiKey = Trim(Q("key")) And T.ApiPassword = Trim(Q("password")) Then Paired = True
        Next
        If Not Paired Then Return Answer("Error", "Invalid terminal ID, key or password.", Nothing, 0, RefID)
        If RefID = "" Then Return Answer("Error", "refid is required.", Nothing, 0, RefID)

        Select Case LCase(Command)
            Case "sale", "refund"
                If Not ParseAmount(Q("amount"), Amount) Then Return Answer("Error", "Invalid amount: " & Q("amount"), Nothing, 0, RefID)
                Dim Card As String = CardNumber(False)
                If Not LuhnValid(Card) Then Return Answer("Declined", "DECLINED: invalid card number", New Entry With {.Card = Card, .Command = LCase(Command)}, 0, RefID)
                Return Answer("Approved", "APPROVED", AddEntry(LCase(Command), TerminalID, Card, Amount, RefID), Amount, RefID)

            Case "void"
                ' The sale under this refid, or else a refund.
                Dim E As Entry = Find(RefID, TerminalID, "sale")
                If E Is Nothing Then E = Find(RefID, TerminalID, "refund")
                If E Is Nothing Then Return Answer("Declined", "DECLINED: no transaction with refid " & RefID, Nothing, 0, RefID)
                E.Voided = True
                Save()
                Return Answer("Approved", "APPROVED", E, E.Amount, RefID)

            Case "tipadjust"
                ' The amount is the new total of the sale, the tip included.
                If Not ParseAmount(Q("amount"), Amount) Then Return Answer("Error", "Invalid amount: " & Q("amount"), Nothing, 0, RefID)
                Dim E As Entry = Find(RefID, TerminalID, "sale")
                If E Is Nothing Then Return Answer("Declined", "DECLINED: no sale with refid " & RefID, Nothing, 0, RefID)
                If Amount < E.Amount Then Return Answer("Declined", "DECLINED: the new total is less than the sale (" & Money(E.Amount) & ")", E, E.Amount, RefID)
                E.Amount = Amount
                Save()
                Return Answer("Success", "SUCCESS", E, Amount, RefID)

            Case "giftactivate", "giftaddvalue", "giftrefund", "giftsale"
                If Not ParseAmount(Q("amount"), Amount) Then Return Answer("Error", "Invalid amount: " & Q("amount"), Nothing, 0, RefID)
                Dim Card As String = CardNumber(True)
                ' A sale larger than the balance takes what the card holds (a partial approval);
                ' an empty card is declined.
                If LCase(Command) = "giftsale" Then
                    If GiftBalance(Card) <= 0 Then Return Answer("Declined", "DECLINED: insufficient funds", New Entry With {.Card = Card, .Command = LCase(Command)}, 0, RefID)
                    If Amount > GiftBalance(Card) Then Amount = GiftBalance(Card)
                End If
                Return Answer("Approved", "APPROVED", AddEntry(LCase(Command), TerminalID, Card, Amount, RefID), Amount, RefID)

            Case "giftbalance"
                Dim Card As String = CardNumber(True)
                Return Json("ResultCode", "Approved", "AuthCode", "", "GiftCardBalance", GiftBalance(Card), "CardType", "GIFT", "Last4", Last4(Card), "Message", "APPROVED", "RefID", RefID)
        End Select
        Return Answer("Error", "Unknown command: " & Command, Nothing, 0, RefID)
    End Function

    ''' <summary>
    ''' The answer of every command but giftBalance: the form reads ResultCode, Amount and, after a
    ''' sale, CashBack as values that must be there.
    ''' </summary>
    Private Function Answer(ByVal ResultCode As String, ByVal Message As String, ByVal E As Entry, ByVal Amount As Decimal, ByVal RefID As String) As String
        Dim Card As String = ""
        Dim AuthCode As String = ""
        If E IsNot Nothing Then
            Card = E.Card
            AuthCode = E.AuthCode
        End If
        Return Json("ResultCode", ResultCode, "AuthCode", AuthCode, "Amount", Amount, "CardType", If(Card = "", "", If(E.Command.StartsWith("gift"), "GIFT", CardBrand(Card))), "Last4", Last4(Card), "CashBack", 0D, "CashBackString", Money(0), "Message", Message, "RefID", RefID)
    End Function

    Private Function AddEntry(ByVal Command As String, ByVal TerminalID As String, ByVal Card As String, ByVal Amount As Decimal, ByVal RefID As String) As Entry
        Dim E As New Entry With {.RefID = RefID, .Command = Command, .TerminalID = TerminalID, .Card = Card, .Amount = Amount, .AuthCode = NewAuthCode()}
        Journal.Add(E)
        Save()
        Return E
    End Function

    ''' <summary>
    ''' The latest transaction of this command, not voided, under this refid and terminal.
    ''' </summary>
    Private Function Find(ByVal RefID As String, ByVal TerminalID As String, ByVal Command As String) As Entry
        Dim Found As Entry = Nothing
        For Each E As Entry In Journal
            If E.RefID = RefID And E.TerminalID = TerminalID And Not E.Voided And E.Command = Command Then Found = E
        Next
        Return Found
    End Function

    Private Function GiftBalance(ByVal Card As String) As Decimal
        Dim Balance As Decimal = 0
        For Each E As Entry In Journal
            If E.Card = Card And Not E.Voided Then
                If E.Command = "giftactivate" Or E.Command = "giftaddvalue" Or E.Command = "giftrefund" Then Balance = Balance + E.Amount
                If E.Command = "giftsale" Then Balance = Balance - E.Amount
            End If
        Next
        Return Balance
    End Function

End Module
