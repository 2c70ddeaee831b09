' Defines the data carried to and from a gift card and loyalty web service, plus the
' event-argument types that return the outcome of its asynchronous calls. Three response classes
' hold the replies: one for single-card operations, one for points and balance operations, and one
' for a batch summary of counts and totals. XmlSerializer fills each of them from XML in the
' declared schema namespace. Each CompletedEventArgs class wraps the object array from one
' asynchronous operation. Its Result property first rethrows any stored error or cancellation, and
' only then casts the first array element to the matching response type. No member validates or
' converts values: amounts, balances and dates stay exactly as the text received. Option Strict
' forbids implicit narrowing and late binding, which is why every Result getter casts explicitly
' with CType.
Option Strict On
Option Explicit On


Namespace MWGift

    ''' <summary>
    ''' Holds the reply for one card operation; the event-argument classes below cast to it for
    ''' sale, value, activation, tip, transfer and void results. XmlType binds the class to the
    ''' service's schema namespace, so XmlSerializer matches only elements qualified with exactly
    ''' that namespace string. If the string were altered, incoming elements would no longer match
    ''' and the properties would keep their defaults. Serializable works here because every field is
    ''' a String or an Integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard")> _
    Public Class GiftResponse4

        Inherits Object

        ''' <summary>
        ''' Monetary and status values are kept as the raw reply text. Nothing in this class parses
        ''' them, so a caller that needs a number must convert it and handle blank or malformed text
        ''' itself.
        ''' </summary>
        Private amountField As String

        ''' <summary>
        ''' Stored verbatim and never interpreted here, so deciding whether a reply counts as
        ''' approved is left to the caller comparing this text.
        ''' </summary>
        Private approvalStatusField As String

        Private cardBalanceField As String

        Private cardNumberField As String

        ''' <summary>
        ''' Integer rather than text. When the reply omits the element, XmlSerializer leaves the
        ''' field at 0, so a 0 cannot be told apart from a missing value.
        ''' </summary>
        Private entryModeField As Integer

        Private errorMessageField As String

        Private extraDataField As String

        Private invoiceNumberField As String

        Private miscMessageField As String

        Private responseMessageField As String

        Private tokenField As String

        Private transactionDateField As String

        ''' <summary>
        ''' Like entryModeField, this defaults to 0 when absent, and no code here maps the number to
        ''' a meaning.
        ''' </summary>
        Private transactionTypeField As Integer

        ''' <summary>
        ''' Each property is a plain pass-through to its backing field, with no validation or change
        ''' notification. Setting Amount to an empty string or Nothing is accepted as is, and a
        ''' Nothing string is left out of the XML that XmlSerializer writes.
        ''' </summary>
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As String)
                Me.amountField = value
            End Set
        End Property

        ''' <summary>
        ''' ApprovalStatus, ErrorMessage and ResponseMessage are independent fields, and this class
        ''' keeps no rule tying one to the others.
        ''' </summary>
        Public Property ApprovalStatus() As String
            Get
                Return Me.approvalStatusField
            End Get
            Set(ByVal value As String)
                Me.approvalStatusField = value
            End Set
        End Property

        Public Property CardBalance() As String
            Get
                Return Me.cardBalanceField
            End Get
            Set(ByVal value As String)
                Me.cardBalanceField = value
            End Set
        End Property

        Public Property CardNumber() As String
            Get
                Return Me.cardNumberField
            End Get
            Set(ByVal value As String)
                Me.cardNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Typed Integer, so the setter cannot fail on format; any Integer, including a negative
        ''' one, is stored unchecked.
        ''' </summary>
        Public Property EntryMode() As Integer
            Get
                Return Me.entryModeField
            End Get
            Set(ByVal value As Integer)
                Me.entryModeField = value
            End Set
        End Property

        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set(ByVal value As String)
                Me.errorMessageField = value
            End Set
        End Property

        Public Property ExtraData() As String
            Get
                Return Me.extraDataField
            End Get
            Set(ByVal value As String)
                Me.extraDataField = value
            End Set
        End Property

        ''' <summary>
        ''' The invoice number is text, so leading zeros or letters survive unchanged in both
        ''' directions.
        ''' </summary>
        Public Property InvoiceNumber() As String
            Get
                Return Me.invoiceNumberField
            End Get
            Set(ByVal value As String)
                Me.invoiceNumberField = value
            End Set
        End Property

        Public Property MiscMessage() As String
            Get
                Return Me.miscMessageField
            End Get
            Set(ByVal value As String)
                Me.miscMessageField = value
            End Set
        End Property

        Public Property ResponseMessage() As String
            Get
                Return Me.responseMessageField
            End Get
            Set(ByVal value As String)
                Me.responseMessageField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns whatever the service sent or the caller last set; it is not derived from
        ''' CardNumber or any other property.
        ''' </summary>
        Public Property Token() As String
            Get
                Return Me.tokenField
            End Get
            Set(ByVal value As String)
                Me.tokenField = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a string, so no culture or time-zone conversion happens here; parsing it is up
        ''' to the consumer.
        ''' </summary>
        Public Property TransactionDate() As String
            Get
                Return Me.transactionDateField
            End Get
            Set(ByVal value As String)
                Me.transactionDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Same 0-when-absent behaviour as EntryMode, since the backing field is an Integer.
        ''' </summary>
        Public Property TransactionType() As Integer
            Get
                Return Me.transactionTypeField
            End Get
            Set(ByVal value As Integer)
                Me.transactionTypeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds the aggregate reply of a transaction retrieval; RetrieveTransactionsCompletedEventArgs
    ''' casts to this type. Fields come in Count and Total pairs for each kind of activity,
    ''' alongside the same status and message fields the single-card response has. It has no card
    ''' number, token or amount of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard")> _
    Public Class GiftSummary4

        Inherits Object

        ''' <summary>
        ''' Counts are text just like totals, so summing or comparing them needs explicit parsing.
        ''' For example, a count of "3" and a total of "25.00" are two unrelated strings to this
        ''' class, and nothing keeps them consistent.
        ''' </summary>
        Private activationsPurchaseCountField As String

        Private activationsPurchaseTotalField As String

        Private activationsReturnedCountField As String

        Private activationsReturnedTotalField As String

        Private addPointsCountField As String

        Private addPointsTotalField As String

        Private addTipsCountField As String

        Private addTipsTotalField As String

        Private addValuesCountField As String

        Private addValuesTotalField As String

        ''' <summary>
        ''' The status and message fields sit between the Count/Total pairs only because of
        ''' alphabetical ordering; they describe the whole summary, not one category.
        ''' </summary>
        Private approvalStatusField As String

        Private balanceTransferCountField As String

        Private balanceTransferTotalField As String

        Private creditsCountField As String

        Private creditsTotalField As String

        Private errorMessageField As String

        Private extraDataField As String

        Private miscMessageField As String

        Private pointsCountField As String

        Private pointsTotalField As String

        Private redemptionsCountField As String

        Private redemptionsTotalField As String

        Private responseMessageField As String

        Private tipsCountField As String

        Private tipsTotalField As String

        Private transactionDateField As String

        ''' <summary>
        ''' The only Integer in the summary. Every count and total is a String, while this field
        ''' defaults to 0 when the reply omits it.
        ''' </summary>
        Private transactionTypeField As Integer

        Private voidsCountField As String

        Private voidsTotalField As String

        ''' <summary>
        ''' Pass-through property. It is paired with ActivationsPurchaseTotal by name only, and
        ''' neither setter checks the other.
        ''' </summary>
        Public Property ActivationsPurchaseCount() As String
            Get
                Return Me.activationsPurchaseCountField
            End Get
            Set(ByVal value As String)
                Me.activationsPurchaseCountField = value
            End Set
        End Property

        Public Property ActivationsPurchaseTotal() As String
            Get
                Return Me.activationsPurchaseTotalField
            End Get
            Set(ByVal value As String)
                Me.activationsPurchaseTotalField = value
            End Set
        End Property

        Public Property ActivationsReturnedCount() As String
            Get
                Return Me.activationsReturnedCountField
            End Get
            Set(ByVal value As String)
                Me.activationsReturnedCountField = value
            End Set
        End Property

        Public Property ActivationsReturnedTotal() As String
            Get
                Return Me.activationsReturnedTotalField
            End Get
            Set(ByVal value As String)
                Me.activationsReturnedTotalField = value
            End Set
        End Property

        Public Property AddPointsCount() As String
            Get
                Return Me.addPointsCountField
            End Get
            Set(ByVal value As String)
                Me.addPointsCountField = value
            End Set
        End Property

        Public Property AddPointsTotal() As String
            Get
                Return Me.addPointsTotalField
            End Get
            Set(ByVal value As String)
                Me.addPointsTotalField = value
            End Set
        End Property

        Public Property AddTipsCount() As String
            Get
                Return Me.addTipsCountField
            End Get
            Set(ByVal value As String)
                Me.addTipsCountField = value
            End Set
        End Property

        Public Property AddTipsTotal() As String
            Get
                Return Me.addTipsTotalField
            End Get
            Set(ByVal value As String)
                Me.addTipsTotalField = value
            End Set
        End Property

        ''' <summary>
        ''' AddValuesCount and AddValuesTotal are stored separately, so a caller averaging them must
        ''' parse both and guard against a count of 0.
        ''' </summary>
        Public Property AddValuesCount() As String
            Get
                Return Me.addValuesCountField
            End Get
            Set(ByVal value As String)
                Me.addValuesCountField = value
            End Set
        End Property

        Public Property AddValuesTotal() As String
            Get
                Return Me.addValuesTotalField
            End Get
            Set(ByVal value As String)
                Me.addValuesTotalField = value
            End Set
        End Property

        Public Property ApprovalStatus() As String
            Get
                Return Me.approvalStatusField
            End Get
            Set(ByVal value As String)
                Me.approvalStatusField = value
            End Set
        End Property

        Public Property BalanceTransferCount() As String
            Get
                Return Me.balanceTransferCountField
            End Get
            Set(ByVal value As String)
                Me.balanceTransferCountField = value
            End Set
        End Property

        Public Property BalanceTransferTotal() As String
            Get
                Return Me.balanceTransferTotalField
            End Get
            Set(ByVal value As String)
                Me.balanceTransferTotalField = value
            End Set
        End Property

        Public Property CreditsCount() As String
            Get
                Return Me.creditsCountField
            End Get
            Set(ByVal value As String)
                Me.creditsCountField = value
            End Set
        End Property

        Public Property CreditsTotal() As String
            Get
                Return Me.creditsTotalField
            End Get
            Set(ByVal value As String)
                Me.creditsTotalField = value
            End Set
        End Property

        ''' <summary>
        ''' The error text is kept even when counts are present; this class does not clear one when
        ''' the other is set.
        ''' </summary>
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set(ByVal value As String)
                Me.errorMessageField = value
            End Set
        End Property

        Public Property ExtraData() As String
            Get
                Return Me.extraDataField
            End Get
            Set(ByVal value As String)
                Me.extraDataField = value
            End Set
        End Property

        Public Property MiscMessage() As String
            Get
                Return Me.miscMessageField
            End Get
            Set(ByVal value As String)
                Me.miscMessageField = value
            End Set
        End Property

        Public Property PointsCount() As String
            Get
                Return Me.pointsCountField
            End Get
            Set(ByVal value As String)
                Me.pointsCountField = value
            End Set
        End Property

        Public Property PointsTotal() As String
            Get
                Return Me.pointsTotalField
            End Get
            Set(ByVal value As String)
                Me.pointsTotalField = value
            End Set
        End Property

        Public Property RedemptionsCount() As String
            Get
                Return Me.redemptionsCountField
            End Get
            Set(ByVal value As String)
                Me.redemptionsCountField = value
            End Set
        End Property

        Public Property RedemptionsTotal() As String
            Get
                Return Me.redemptionsTotalField
            End Get
            Set(ByVal value As String)
                Me.redemptionsTotalField = value
            End Set
        End Property

        Public Property ResponseMessage() As String
            Get
                Return Me.responseMessageField
            End Get
            Set(ByVal value As String)
                Me.responseMessageField = value
            End Set
        End Property

        Public Property TipsCount() As String
            Get
                Return Me.tipsCountField
            End Get
            Set(ByVal value As String)
                Me.tipsCountField = value
            End Set
        End Property

        Public Property TipsTotal() As String
            Get
                Return Me.tipsTotalField
            End Get
            Set(ByVal value As String)
                Me.tipsTotalField = value
            End Set
        End Property

        Public Property TransactionDate() As String
            Get
                Return Me.transactionDateField
            End Get
            Set(ByVal value As String)
                Me.transactionDateField = value
            End Set
        End Property

        Public Property TransactionType() As Integer
            Get
                Return Me.transactionTypeField
            End Get
            Set(ByVal value As Integer)
                Me.transactionTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' The void figures are reported like every other category, and nothing here subtracts them
        ''' from the sale or redemption totals.
        ''' </summary>
        Public Property VoidsCount() As String
            Get
                Return Me.voidsCountField
            End Get
            Set(ByVal value As String)
                Me.voidsCountField = value
            End Set
        End Property

        Public Property VoidsTotal() As String
            Get
                Return Me.voidsTotalField
            End Get
            Set(ByVal value As String)
                Me.voidsTotalField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds the reply for points and balance operations; the AddPoints, RedeemPoints and
    ''' BalanceInquiry argument classes and their keyed variants cast to it. Compared with the
    ''' single-card response, it drops Amount and InvoiceNumber and adds PointsBalance,
    ''' LifePointsBalance and MerchantTransactionId. The XmlType namespace must match the replies
    ''' for XmlSerializer to bind any element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard")> _
    Public Class GiftLoyaltyResponse4

        Inherits Object

        Private approvalStatusField As String

        Private cardBalanceField As String

        Private cardNumberField As String

        ''' <summary>
        ''' Integer like the other entry modes, so an omitted element reads back as 0.
        ''' </summary>
        Private entryModeField As Integer

        Private errorMessageField As String

        Private extraDataField As String

        ''' <summary>
        ''' Two separate balances are held here and in pointsBalanceField, and no code relates one
        ''' to the other.
        ''' </summary>
        Private lifePointsBalanceField As String

        ''' <summary>
        ''' Appears only on this response type; the single-card response carries no field of this
        ''' name.
        ''' </summary>
        Private merchantTransactionIdField As String

        Private miscMessageField As String

        Private pointsBalanceField As String

        Private responseMessageField As String

        Private tokenField As String

        Private transactionDateField As String

        Private transactionTypeField As Integer

        Public Property ApprovalStatus() As String
            Get
                Return Me.approvalStatusField
            End Get
            Set(ByVal value As String)
                Me.approvalStatusField = value
            End Set
        End Property

        ''' <summary>
        ''' Card balance is text and arrives alongside the points balances; no property computes one
        ''' from another.
        ''' </summary>
        Public Property CardBalance() As String
            Get
                Return Me.cardBalanceField
            End Get
            Set(ByVal value As String)
                Me.cardBalanceField = value
            End Set
        End Property

        Public Property CardNumber() As String
            Get
                Return Me.cardNumberField
            End Get
            Set(ByVal value As String)
                Me.cardNumberField = value
            End Set
        End Property

        Public Property EntryMode() As Integer
            Get
                Return Me.entryModeField
            End Get
            Set(ByVal value As Integer)
                Me.entryModeField = value
            End Set
        End Property

        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set(ByVal value As String)
                Me.errorMessageField = value
            End Set
        End Property

        Public Property ExtraData() As String
            Get
                Return Me.extraDataField
            End Get
            Set(ByVal value As String)
                Me.extraDataField = value
            End Set
        End Property

        ''' <summary>
        ''' Pass-through. A missing element leaves Nothing rather than "0", so a caller should
        ''' null-check before parsing.
        ''' </summary>
        Public Property LifePointsBalance() As String
            Get
                Return Me.lifePointsBalanceField
            End Get
            Set(ByVal value As String)
                Me.lifePointsBalanceField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored and returned unchanged. Nothing here checks that it is unique or matches any
        ''' earlier request.
        ''' </summary>
        Public Property MerchantTransactionId() As String
            Get
                Return Me.merchantTransactionIdField
            End Get
            Set(ByVal value As String)
                Me.merchantTransactionIdField = value
            End Set
        End Property

        Public Property MiscMessage() As String
            Get
                Return Me.miscMessageField
            End Get
            Set(ByVal value As String)
                Me.miscMessageField = value
            End Set
        End Property

        Public Property PointsBalance() As String
            Get
                Return Me.pointsBalanceField
            End Get
            Set(ByVal value As String)
                Me.pointsBalanceField = value
            End Set
        End Property

        Public Property ResponseMessage() As String
            Get
                Return Me.responseMessageField
            End Get
            Set(ByVal value As String)
                Me.responseMessageField = value
            End Set
        End Property

        Public Property Token() As String
            Get
                Return Me.tokenField
            End Get
            Set(ByVal value As String)
                Me.tokenField = value
            End Set
        End Property

        Public Property TransactionDate() As String
            Get
                Return Me.transactionDateField
            End Get
            Set(ByVal value As String)
                Me.transactionDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Integer typed, so a reply without this element leaves 0.
        ''' </summary>
        Public Property TransactionType() As Integer
            Get
                Return Me.transactionTypeField
            End Get
            Set(ByVal value As Integer)
                Me.transactionTypeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Delivers the outcome of an asynchronous card activation to a completion handler. The
    ''' AsyncCompletedEventArgs base stores the error, the cancelled flag and the user state; this
    ''' class adds only the raw results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ActivateCardCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Object array of the operation's return values. Result reads only index 0, so an empty
        ''' array makes Result throw IndexOutOfRangeException, and any extra entries are ignored.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build instances. The array reference is stored
        ''' without copying, so later writes to the caller's array show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' RaiseExceptionIfNecessary runs first. A failed call therefore throws
        ''' TargetInvocationException wrapping Error, and a cancelled call throws
        ''' InvalidOperationException, both before the array is read. For example, results {r} with
        ''' Nothing and False returns r, while the same results with an exception e throws with e as
        ''' the InnerException.
        ''' </summary>
        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                ' Under Option Strict, CType throws InvalidCastException if element 0 is another
                ' type, while a Nothing element yields Nothing, so handlers should null-check
                ' Result.
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for adding loyalty points. Result is typed as the loyalty response, so
    ''' a handler reads the points balances directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AddPointsCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftLoyaltyResponse4
            Get
                ' If both an error and cancellation are recorded, the error check runs first, so
                ' TargetInvocationException is the one thrown.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftLoyaltyResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for adding stored value; Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AddValueCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The arguments are forwarded to the base constructor unchanged, so Error, Cancelled and
        ''' UserState report exactly what the invoking code passed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for a balance inquiry. Result uses the loyalty response, the type that
    ''' carries both card and points balances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class BalanceInquiryCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftLoyaltyResponse4
            Get
                ' Reading Result on a cancelled inquiry throws instead of returning Nothing, so a
                ' handler should test Cancelled and Error before touching Result.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftLoyaltyResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for a forced sale; Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ForceSaleCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for redeeming points; Result is the loyalty response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RedeemPointsCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftLoyaltyResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                ' The cast happens on every read of Result and never caches, so repeated reads
                ' return the same element 0 as long as the shared array is unchanged.
                Return CType(Me.results(0), GiftLoyaltyResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for a sale; Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class SaleCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for the keyed activation variant. It has the same shape as
    ''' ActivateCardCompletedEventArgs, and Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ActivateCardKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Keyed counterpart of AddPointsCompletedEventArgs, likewise returning the loyalty response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AddPointsKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftLoyaltyResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftLoyaltyResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Keyed counterpart of AddValueCompletedEventArgs, returning the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AddValueKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for applying a tip. Result is the single-card response, so the tip
    ''' outcome arrives in its Amount and status fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ApplyTipCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Keyed counterpart of BalanceInquiryCompletedEventArgs; Result is the loyalty response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class BalanceInquiryKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftLoyaltyResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftLoyaltyResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Keyed counterpart of ForceSaleCompletedEventArgs; Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ForceSaleKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Keyed counterpart of RedeemPointsCompletedEventArgs; Result is the loyalty response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RedeemPointsKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftLoyaltyResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftLoyaltyResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for retrieving transactions. It is the only argument class whose Result
    ''' is the summary type rather than a per-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RetrieveTransactionsCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftSummary4
            Get
                ' As elsewhere, an error or cancellation is rethrown here, so a handler never
                ' receives a partial summary from a failed call.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftSummary4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Keyed counterpart of SaleCompletedEventArgs; Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class SaleKeyedCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for a balance transfer. Result is the single-card response, so only one
    ''' card number and balance come back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class TransferBalanceCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Completion arguments for voiding a sale; Result is the single-card response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class VoidSaleCompletedEventArgs

        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GiftResponse4
            Get
                ' Same guard-then-cast order as every other argument class: errors and
                ' cancellation throw here, and only a clean completion reaches the cast of element
                ' 0.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GiftResponse4)
            End Get
        End Property

    End Class

End Namespace
