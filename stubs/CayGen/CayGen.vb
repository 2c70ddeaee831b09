' Stand-in for CayGen.exe, the helper the MerchantWARE form starts from the program folder for
' the Cayan (MerchantWARE) jobs it does not do itself: VOID, REFUND, GIFT ADD VALUE, GIFT BALANCE,
' PREAUTH and POSTAUTH. It reads the request tags from CayGenInput.txt beside it, takes the card
' the Genius device would read (STANDIN_CARD; a test card otherwise), and writes CayGenOutput.txt
' with the tags the form picks out with GetStringBetween. Approved transactions are kept in
' CayGenJournal.txt beside it, so voids, refunds and post-authorizations find the reference they
' name, and gift balances follow from the values added.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module CayGen

    Private Class Entry
        Public Ref As String
        Public TranType As String
        Public Card As String
        Public Amount As Decimal
        Public AuthCode As String
        Public Order As String
        Public OfRef As String
        Public Voided As Boolean
    End Class

    Private Request As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Journal As New List(Of Entry)
    Private Rnd As New Random(Guid.NewGuid().GetHashCode())

    Function Main() As Integer
        If Not File.Exists(ProgramFile("CayGenInput.txt")) Then Return 1
        For Each M As Match In Regex.Matches(File.ReadAllText(ProgramFile("CayGenInput.txt")), "<(\w+)>(.*?)</\1>")
            Request(M.Groups(1).Value) = Trim(M.Groups(2).Value)
        Next
        LoadJournal()
        Dim Answer As New List(Of String)
        Run(UCase(Tag("Command")), Answer)
        Dim Output As String = ProgramFile("CayGenOutput.txt")
        ' Written under another name and then renamed, so the form never reads a half-written file.
        File.WriteAllText(Output & ".tmp", "<CayGenOutput>" & vbCrLf & String.Join(vbCrLf, Answer) & vbCrLf & "</CayGenOutput>" & vbCrLf, New UTF8Encoding(False))
        If File.Exists(Output) Then File.Delete(Output)
        File.Move(Output & ".tmp", Output)
        Return 0
    End Function

    Private Function Tag(ByVal Name As String) As String
        If Request.ContainsKey(Name) Then Return Request(Name)
        Return ""
    End Function

    Private Sub Add(ByVal Answer As List(Of String), ByVal Name As String, ByVal Value As String)
        Answer.Add("<" & Name & ">" & Value & "</" & Name & ">")
    End Sub

    Private Sub Run(ByVal Command As String, ByVal A As List(Of String))
        Dim Amount As Decimal
        Add(A, "Command", Tag("Command"))
        If Tag("Name") = "" Or Tag("SiteID") = "" Or Tag("Key") = "" Then
            Add(A, "Error", "Invalid credentials: the merchant name, SiteID and key are required")
            Exit Sub
        End If
        Select Case Command
            Case "PREAUTH", "POSTAUTH"
                ' Both go through the Genius device at IPAddress.
                Dim Address As IPAddress = Nothing
                If Not IPAddress.TryParse(Tag("IPAddress"), Address) Then
                    Add(A, "Error", "5   Unable to connect to the remote server")
                    Exit Sub
                End If
                Add(A, "Error", "")
                If Not ParseAmount(Tag("Amount"), Amount) Then
                    Add(A, "ApprovalStatus", "FAILED;Invalid amount: " & Tag("Amount"))
                    Exit Sub
                End If
                If Command = "PREAUTH" Then
                    Dim Card As String = CardNumber(False)
                    If Not LuhnValid(Card) Then
                        Add(A, "ApprovalStatus", "DECLINED;Invalid card number")
                        AddCard(A, Card)
                        Exit Sub
                    End If
                    Dim E As Entry = AddEntry("AUTHORIZATION", Card, Amount, "")
                    Approved(A, E, Amount)
                Else
                    ' The completion of an authorization, for the new total (the tip included).
                    Dim E As Entry = Find(Tag("RefNum"), "AUTHORIZATION")
                    If E Is Nothing Then
                        Add(A, "ApprovalStatus", "DECLINED;No authorization with reference " & Tag("RefNum"))
                        Exit Sub
                    End If
                    E.TranType = "SALE"
                    E.Amount = Amount
                    SaveJournal()
                    Approved(A, E, Amount)
                End If

            Case "REFUND"
                Add(A, "Error", "")
                If Not ParseAmount(Tag("Amount"), Amount) Then
                    Add(A, "ApprovalStatus", "FAILED;Invalid amount: " & Tag("Amount"))
                    Exit Sub
                End If
                Dim E As Entry = Find(Tag("RefNum"), "AUTHORIZATION")
                If E Is Nothing Then E = Find(Tag("RefNum"), "SALE")
                If E Is Nothing Then
                    Add(A, "ApprovalStatus", "DECLINED;No sale with reference " & Tag("RefNum"))
                    Exit Sub
                End If
                ' Earlier refunds of the same sale count against what is left to refund.
                Dim Remaining As Decimal = E.Amount
                For Each R As Entry In Journal
                    If R.TranType = "REFUND" And R.OfRef = E.Ref And Not R.Voided Then Remaining = Remaining - R.Amount
                Next
                If Amount > Remaining Then
                    Add(A, "ApprovalStatus", "DECLINED;Refund exceeds the amount left on the sale (" & Money(Remaining) & ")")
                    Exit Sub
                End If
                Approved(A, AddEntry("REFUND", E.Card, Amount, E.Ref), Amount)

            Case "VOID"
                Add(A, "Error", "")
                Dim E As Entry = Find(Tag("RefNum"), "")
                If E Is Nothing Then
                    Add(A, "ApprovalStatus", "DECLINED;No transaction with reference " & Tag("RefNum"))
                    Exit Sub
                End If
                E.Voided = True
                SaveJournal()
                Approved(A, AddEntry("VOID", E.Card, E.Amount, E.Ref), E.Amount)

            Case "GIFT ADD VALUE", "GIFT BALANCE"
                Add(A, "Error", "")
                Dim Card As String = Replace(Tag("GiftcardNumber"), " ", "")
                If Card = "" Then
                    Add(A, "ApprovalStatus", "DECLINED")
                    Add(A, "ErrorMessage", "A gift card number is required")
                    Exit Sub
                End If
                If Command = "GIFT ADD VALUE" Then
                    If Not ParseAmount(Tag("Amount"), Amount) Then
                        Add(A, "ApprovalStatus", "DECLINED")
                        Add(A, "ErrorMessage", "Invalid amount: " & Tag("Amount"))
                        Exit Sub
                    End If
                    Dim E As Entry = AddEntry("GIFT ADD VALUE", Card, Amount, "")
                    Add(A, "Token", E.Ref)
                    Add(A, "ResponseMessage", "Value added: " & Money(Amount))
                Else
                    Add(A, "Token", AddEntry("GIFT BALANCE", Card, 0, "").Ref)
                    Add(A, "ResponseMessage", "Balance inquiry")
                End If
                Add(A, "ApprovalStatus", "APPROVED")
                Add(A, "CardBalance", Money(GiftBalance(Card)))
                Add(A, "GiftcardNumber", Mask(Card, "*"c))
                Add(A, "ErrorMessage", "")

            Case Else
                Add(A, "Error", "Unknown command: " & Tag("Command"))
        End Select
    End Sub

    Private Sub Approved(ByVal A As List(Of String), ByVal E As Entry, ByVal Amount As Decimal)
        Add(A, "ApprovalStatus", "APPROVED")
        Add(A, "AuthorizationCode", E.AuthCode)
        Add(A, "ReferenceID", E.Ref)
        Add(A, "TransactionDate", DateTime.Now.ToString("M/d/yyyy h:mm:ss tt", CultureInfo.InvariantCulture))
        AddCard(A, E.Card)
        Add(A, "AmountApproved", Money(Amount))
    End Sub

    Private Sub AddCard(ByVal A As List(Of String), ByVal Card As String)
        Add(A, "PaymentType", CardBrand(Card))
        Add(A, "AccountNumber", Mask(Card, "*"c))
    End Sub

    ' ---- journal of approved transactions ----

    Private Function JournalFile() As String
        Return ProgramFile("CayGenJournal.txt")
    End Function

    Private Sub LoadJournal()
        If Not File.Exists(JournalFile()) Then Exit Sub
        For Each Line As String In File.ReadAllLines(JournalFile())
            Dim F() As String = Line.Split(vbTab(0))
            If F.Length >= 8 Then
                Journal.Add(New Entry With {.Ref = F(0), .TranType = F(1), .Card = F(2), .Amount = Decimal.Parse(F(3), CultureInfo.InvariantCulture), .AuthCode = F(4), .Order = F(5), .OfRef = F(6), .Voided = (F(7) = "1")})
            End If
        Next
    End Sub

    Private Sub SaveJournal()
        Dim Lines As New List(Of String)
        For Each E As Entry In Journal
            Lines.Add(String.Join(vbTab, E.Ref, E.TranType, E.Card, E.Amount.ToString(CultureInfo.InvariantCulture), E.AuthCode, E.Order, E.OfRef, If(E.Voided, "1", "0")))
        Next
        File.WriteAllLines(JournalFile(), Lines)
    End Sub

    Private Function NextRef() As String
        Dim LastRef As Long = 3000000000
        For Each E As Entry In Journal
            If CLng(E.Ref) > LastRef Then LastRef = CLng(E.Ref)
        Next
        Return CStr(LastRef + 1)
    End Function

    Private Function AddEntry(ByVal TranType As String, ByVal Card As String, ByVal Amount As Decimal, ByVal OfRef As String) As Entry
        Dim NewEntry As New Entry With {.Ref = NextRef(), .TranType = TranType, .Card = Card, .Amount = Amount, .AuthCode = CStr(Rnd.Next(100000, 1000000)), .Order = Tag("OrderNum"), .OfRef = OfRef}
        Journal.Add(NewEntry)
        SaveJournal()
        Return NewEntry
    End Function

    ''' <summary>
    ''' The card transaction with this reference that is not voided; TranType "" takes an
    ''' authorization, a sale or a refund.
    ''' </summary>
    Private Function Find(ByVal Ref As String, ByVal TranType As String) As Entry
        For Each E As Entry In Journal
            If E.Ref = Trim(Ref) And Not E.Voided And (E.TranType = TranType Or (TranType = "" And (E.TranType = "AUTHORIZATION" Or E.TranType = "SALE" Or E.TranType = "REFUND"))) Then Return E
        Next
        Return Nothing
    End Function

    Private Function GiftBalance(ByVal Card As String) As Decimal
        Dim Balance As Decimal = 0
        For Each E As Entry In Journal
            If E.TranType = "GIFT ADD VALUE" And E.Card = Card And Not E.Voided Then Balance = Balance + E.Amount
        Next
        Return Balance
    End Function

End Module
