' Stand-in for cipeinet.EasyIntegrator, the ChargeItPro card-processing library: each call answers
' from the request (amount approved = amount asked) with the card of StandInCard.
Namespace cipeinet

    Public Class EasyIntegrator

        Public Class TransactionFields
            Public AmountTotal As String = ""
            Public Cashier As String = ""
            Public TransactionReference As String = ""
            Public UniqueTransRef As String = ""
        End Class

        Public Class ResultFields
            Public AID As String = ""
            Public ARC As String = ""
            Public AccountCardType As String = ""
            Public AccountEntryMethod As String = ""
            Public AmountBalance As String = ""
            Public AmountProcessed As String = ""
            Public ApprovalNumberResult As String = ""
            Public AuthorizationMode As String = ""
            Public BillingName As String = ""
            Public CardHolderVerificationMethod As String = ""
            Public CurrencyIndicator As String = ""
            Public IAD As String = ""
            Public MaskedAccount As String = ""
            Public ResultMessage As String = ""
            Public TSI As String = ""
            Public TVR As String = ""
            Public TransactionType As String = ""
            Public UniqueTransID As String = ""
        End Class

        Public transFields As New TransactionFields
        Public resultsFields As New ResultFields
        Private setupText As String = ""

        ' The real library lets the user set up the card device here and returns that setup as
        ' text; the stand-in's device is its own reader, the one it reads the cards from.
        Public Function Setup(ByVal currentSetup As String) As String
            Return "Reader=StandInCard"
        End Function

        Public Sub LoadSetup(ByVal setupString As String)
            setupText = setupString
        End Sub

        Public Sub Clear()
            transFields = New TransactionFields
            resultsFields = New ResultFields
        End Sub

        Public Function CreditSale() As Boolean
            Return Charge("CreditSale", CardBrand(CardNumber(False)))
        End Function

        Public Function DebitSale() As Boolean
            Return Charge("DebitSale", "DEBIT")
        End Function

        Public Function CreditReturn() As Boolean
            Return Charge("CreditReturn", CardBrand(CardNumber(False)))
        End Function

        Public Function DebitReturn() As Boolean
            Return Charge("DebitReturn", "DEBIT")
        End Function

        Public Function GenericVoid() As Boolean
            If Trim(transFields.UniqueTransRef) = "" Then Return Declined("GenericVoid", "DECLINED: NO TRANSACTION TO VOID")
            Approved("GenericVoid", CardBrand(CardNumber(False)))
            Return True
        End Function

        Public Function GiftAddValue() As Boolean
            Dim amount As Decimal
            If Not ParseAmount(transFields.AmountTotal, amount) Then Return Declined("GiftAddValue", "DECLINED: INVALID AMOUNT")
            Balance += amount
            Approved("GiftAddValue", "GIFT")
            resultsFields.AmountProcessed = amount.ToString("0.00")
            Return True
        End Function

        Public Function GiftBalance() As Boolean
            Approved("GiftBalance", "GIFT")
            Return True
        End Function

        Public Function GiftRedeem() As Boolean
            Dim amount As Decimal
            If Not ParseAmount(transFields.AmountTotal, amount) Then Return Declined("GiftRedeem", "DECLINED: INVALID AMOUNT")
            If amount > Balance Then Return Declined("GiftRedeem", "DECLINED: INSUFFICIENT FUNDS")
            Balance -= amount
            Approved("GiftRedeem", "GIFT")
            resultsFields.AmountProcessed = amount.ToString("0.00")
            Return True
        End Function

        ''' <summary>
        ''' Gift balances in this stub live only in GiftBalances for this run of the program, keyed
        ''' by the card read, so a new card starts at zero and every balance is lost on exit; the
        ''' real library gets the balance from the processor.
        ''' </summary>
        Private Property Balance As Decimal
            Get
                Dim value As Decimal
                GiftBalances.TryGetValue(CardNumber(False), value)
                Return value
            End Get
            Set(ByVal value As Decimal)
                GiftBalances(CardNumber(False)) = value
            End Set
        End Property

        ' Sales and returns: the amount asked is the amount processed.
        Private Function Charge(ByVal transactionType As String, ByVal cardType As String) As Boolean
            Dim amount As Decimal
            If Not ParseAmount(transFields.AmountTotal, amount) Then Return Declined(transactionType, "DECLINED: INVALID AMOUNT")
            If Not LuhnValid(CardNumber(False)) Then Return Declined(transactionType, "DECLINED: INVALID CARD NUMBER")
            Approved(transactionType, cardType)
            resultsFields.AmountProcessed = amount.ToString("0.00")
            Return True
        End Function

        Private Sub Approved(ByVal transactionType As String, ByVal cardType As String)
            resultsFields = New ResultFields
            resultsFields.TransactionType = transactionType
            resultsFields.AccountCardType = cardType
            ' Every approval in this stub reports Swiped, however the card was entered; the real
            ' library reports the entry method the device used.
            resultsFields.AccountEntryMethod = "Swiped"
            resultsFields.MaskedAccount = Mask(CardNumber(False), "X"c)
            resultsFields.ApprovalNumberResult = NextAuthCode()
            resultsFields.UniqueTransID = NextReference()
            resultsFields.AmountBalance = Balance.ToString("0.00")
            resultsFields.ResultMessage = "APPROVED"
        End Sub

        Private Function Declined(ByVal transactionType As String, ByVal message As String) As Boolean
            resultsFields = New ResultFields
            resultsFields.TransactionType = transactionType
            resultsFields.MaskedAccount = Mask(CardNumber(False), "X"c)
            resultsFields.AmountProcessed = "0.00"
            resultsFields.ResultMessage = message
            Return False
        End Function

    End Class

End Namespace
