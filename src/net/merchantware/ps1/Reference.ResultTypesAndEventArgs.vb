' Defines the XML-serializable records a card-transaction web service returns, and the
' event-argument classes that hand those records to callers when an asynchronous call finishes.
' The records are per-transaction status, EBT status with a balance, transaction status with
' customer code, purchase order and tax, and batch status. XmlSerializer fills each record through
' its public properties, matching elements in the namespace set by its XmlTypeAttribute, and keeps
' every value as received text or integer with no parsing or checks. Each completion class takes
' the raw result array, error, cancel flag and user state in its constructor. Its Result property
' rethrows any failure or cancellation before casting element zero to the expected record type.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail")>  _
    Partial Public Class RetailTransactionStatusInfo2
        Inherits ITransactionResponse
        
        ''' <summary>
        ''' Every backing field in this class is written only through its matching public property,
        ''' which is how XmlSerializer fills it; the property name is also the element name, so
        ''' renaming a property changes which XML element binds to it.
        ''' </summary>
        Private referenceIDField As String
        
        ''' <summary>
        ''' Kept as text, so an order number with leading zeros or letters comes back unchanged.
        ''' </summary>
        Private orderNumberField As String
        
        ''' <summary>
        ''' The transaction date stays a string, so no format or culture is applied here; a
        ''' malformed date only fails when a consumer parses it.
        ''' </summary>
        Private tXDateField As String
        
        ''' <summary>
        ''' Approval status text is stored verbatim; deciding approved versus declined is left to
        ''' code that reads this property.
        ''' </summary>
        Private approvalStatusField As String
        
        Private authCodeField As String
        
        ''' <summary>
        ''' Card holder text as the service sent it; an absent element leaves this Nothing rather
        ''' than an empty string.
        ''' </summary>
        Private cardHolderField As String
        
        ''' <summary>
        ''' The amount is held as text rather than Decimal, so deserialization never rounds it or
        ''' applies a culture; a caller converting "12.50" to Decimal must choose the culture, or a
        ''' comma-decimal culture can misread it.
        ''' </summary>
        Private amountField As String
        
        ''' <summary>
        ''' An Integer cannot be Nothing, so a missing element and an explicit 0 both read back as 0
        ''' here.
        ''' </summary>
        Private typeField As Integer
        
        ''' <summary>
        ''' Card number text is stored exactly as received; nothing in this class masks or reformats
        ''' it.
        ''' </summary>
        Private cardNumberField As String
        
        ''' <summary>
        ''' The numeric card type arrives without an enum in this code, so any mapping of its values
        ''' lives in the consumer.
        ''' </summary>
        Private cardTypeField As Integer
        
        ''' <summary>
        ''' Address-verification response code stored as the raw string from the response.
        ''' </summary>
        Private aVSResponseField As String
        
        ''' <summary>
        ''' Card-verification response code, likewise kept as unparsed text.
        ''' </summary>
        Private cVResponseField As String
        
        ''' <summary>
        ''' Entry-type code; like the other Integer fields it defaults to 0 when the element is
        ''' missing.
        ''' </summary>
        Private pOSEntryTypeField As Integer
        
        ''' <summary>
        ''' Free-form extra data; any structure inside this string must be parsed by the consumer,
        ''' since the serializer treats it as plain text.
        ''' </summary>
        Private extDataField As String
        
        '''<remarks/>
        Public Property ReferenceID() As String
            Get
                ' The getter hands back the field with no defaulting, so readers must allow for
                ' Nothing when the response omitted the element.
                Return Me.referenceIDField
            End Get
            Set
                ' No validation on set: Nothing, empty or any text is accepted, and when
                ' serializing, XmlSerializer omits a string member that is Nothing.
                Me.referenceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderNumber() As String
            Get
                ' Returns the stored order number unchanged.
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TXDate() As String
            Get
                ' Returns the date text as stored, with no parsing.
                Return Me.tXDateField
            End Get
            Set
                Me.tXDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovalStatus() As String
            Get
                Return Me.approvalStatusField
            End Get
            Set
                ' Accepts any status text; nothing ties it to a fixed set of values.
                Me.approvalStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AuthCode() As String
            Get
                ' Returns the authorization code text, which is Nothing when no such element came
                ' back.
                Return Me.authCodeField
            End Get
            Set
                Me.authCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardHolder() As String
            Get
                Return Me.cardHolderField
            End Get
            Set
                Me.cardHolderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As String
            Get
                ' Returns the raw amount text; see the field note before treating it as a number.
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As Integer
            Get
                ' Returns 0 both for a missing element and for an explicit zero.
                Return Me.typeField
            End Get
            Set
                ' Any Integer is accepted, negative values included; no range is enforced here.
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardNumber() As String
            Get
                Return Me.cardNumberField
            End Get
            Set
                Me.cardNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardType() As Integer
            Get
                ' Returns the stored numeric card type unchanged.
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AVSResponse() As String
            Get
                Return Me.aVSResponseField
            End Get
            Set
                Me.aVSResponseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CVResponse() As String
            Get
                ' Returns the card-verification text as received.
                Return Me.cVResponseField
            End Get
            Set
                Me.cVResponseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property POSEntryType() As Integer
            Get
                ' Returns the entry-type code, defaulting to 0 when absent.
                Return Me.pOSEntryTypeField
            End Get
            Set
                Me.pOSEntryTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtData() As String
            Get
                ' Returns the extra-data text exactly as the element held it.
                Return Me.extDataField
            End Get
            Set
                ' Stores the extra-data text with no trimming or validation.
                Me.extDataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RetailTransactionStatusInfo2)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail")>  _
    Public Partial Class ITransactionResponse
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail")>  _
    Partial Public Class RetailEBTStatusInfo1
        
        ''' <summary>
        ''' This EBT record repeats the first ten members of RetailTransactionStatusInfo2 but does
        ''' not inherit ITransactionResponse and has no AVS, CV or ExtData members, so code written
        ''' against the base type cannot take it.
        ''' </summary>
        Private referenceIDField As String
        
        Private orderNumberField As String
        
        ''' <summary>
        ''' Date text kept unparsed, same as in the other records.
        ''' </summary>
        Private tXDateField As String
        
        Private approvalStatusField As String
        
        Private authCodeField As String
        
        Private cardHolderField As String
        
        ''' <summary>
        ''' Amount kept as text so the serializer applies no rounding or culture.
        ''' </summary>
        Private amountField As String
        
        ''' <summary>
        ''' The transaction type defaults to 0 when the element is missing.
        ''' </summary>
        Private typeField As Integer
        
        Private cardNumberField As String
        
        Private cardTypeField As Integer
        
        ''' <summary>
        ''' Entry-type code; Integer, so absent reads as 0.
        ''' </summary>
        Private pOSEntryTypeField As Integer
        
        ''' <summary>
        ''' Numeric basis-type code with no enum here; value meanings are not defined in this code.
        ''' </summary>
        Private eBTBasisTypeField As Integer
        
        ''' <summary>
        ''' The EBT balance is text, so a consumer adding it to amounts must parse it first,
        ''' choosing a culture just as for Amount.
        ''' </summary>
        Private eBTBalanceField As String
        
        '''<remarks/>
        Public Property ReferenceID() As String
            Get
                ' Returns the reference ID, or Nothing when the response carried none.
                Return Me.referenceIDField
            End Get
            Set
                Me.referenceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderNumber() As String
            Get
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TXDate() As String
            Get
                Return Me.tXDateField
            End Get
            Set
                Me.tXDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovalStatus() As String
            Get
                ' Returns the approval status text, which no member here interprets.
                Return Me.approvalStatusField
            End Get
            Set
                Me.approvalStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AuthCode() As String
            Get
                Return Me.authCodeField
            End Get
            Set
                Me.authCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardHolder() As String
            Get
                Return Me.cardHolderField
            End Get
            Set
                Me.cardHolderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As Integer
            Get
                ' Returns the type code, 0 when absent.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardNumber() As String
            Get
                Return Me.cardNumberField
            End Get
            Set
                Me.cardNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardType() As Integer
            Get
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property POSEntryType() As Integer
            Get
                Return Me.pOSEntryTypeField
            End Get
            Set
                Me.pOSEntryTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EBTBasisType() As Integer
            Get
                ' Returns the basis-type code; an absent element and a real 0 look the same here.
                Return Me.eBTBasisTypeField
            End Get
            Set
                ' Accepts any Integer; no range check is made.
                Me.eBTBasisTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EBTBalance() As String
            Get
                ' Returns the balance text unchanged, possibly Nothing.
                Return Me.eBTBalanceField
            End Get
            Set
                ' Stores the balance text verbatim.
                Me.eBTBalanceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail")>  _
    Partial Public Class RetailLevel2TransactionStatusInfo2
        
        ''' <summary>
        ''' This record carries every member RetailTransactionStatusInfo2 has plus customer code,
        ''' purchase order number and tax amount, yet it inherits nothing, so shared handling code
        ''' must read both types separately.
        ''' </summary>
        Private referenceIDField As String
        
        Private orderNumberField As String
        
        Private tXDateField As String
        
        Private approvalStatusField As String
        
        Private authCodeField As String
        
        Private cardHolderField As String
        
        ''' <summary>
        ''' Sale amount as text; it is stored apart from TaxAmount, and nothing here adds or
        ''' compares the two.
        ''' </summary>
        Private amountField As String
        
        ''' <summary>
        ''' Type code, 0 when the element is missing.
        ''' </summary>
        Private typeField As Integer
        
        Private cardNumberField As String
        
        Private cardTypeField As Integer
        
        Private aVSResponseField As String
        
        Private cVResponseField As String
        
        ''' <summary>
        ''' Entry-type code with the same 0 default as the other Integer fields.
        ''' </summary>
        Private pOSEntryTypeField As Integer
        
        ''' <summary>
        ''' Customer code text, stored unchecked.
        ''' </summary>
        Private customerCodeField As String
        
        ''' <summary>
        ''' Purchase order number kept as text, so leading zeros survive.
        ''' </summary>
        Private purchaseOrderNumberField As String
        
        ''' <summary>
        ''' Tax amount as text; example: "1.25" stays "1.25" until a consumer parses it.
        ''' </summary>
        Private taxAmountField As String
        
        ''' <summary>
        ''' Extra data text for this record, opaque to this class.
        ''' </summary>
        Private extDataField As String
        
        '''<remarks/>
        Public Property ReferenceID() As String
            Get
                ' Returns the reference ID as received.
                Return Me.referenceIDField
            End Get
            Set
                Me.referenceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderNumber() As String
            Get
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TXDate() As String
            Get
                Return Me.tXDateField
            End Get
            Set
                Me.tXDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ApprovalStatus() As String
            Get
                Return Me.approvalStatusField
            End Get
            Set
                Me.approvalStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AuthCode() As String
            Get
                Return Me.authCodeField
            End Get
            Set
                Me.authCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardHolder() As String
            Get
                Return Me.cardHolderField
            End Get
            Set
                Me.cardHolderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As String
            Get
                ' Returns the amount text, with no arithmetic applied.
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As Integer
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardNumber() As String
            Get
                Return Me.cardNumberField
            End Get
            Set
                Me.cardNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CardType() As Integer
            Get
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AVSResponse() As String
            Get
                ' Returns the address-verification text.
                Return Me.aVSResponseField
            End Get
            Set
                Me.aVSResponseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CVResponse() As String
            Get
                Return Me.cVResponseField
            End Get
            Set
                Me.cVResponseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property POSEntryType() As Integer
            Get
                Return Me.pOSEntryTypeField
            End Get
            Set
                Me.pOSEntryTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CustomerCode() As String
            Get
                ' Returns the customer code, Nothing if the element was absent.
                Return Me.customerCodeField
            End Get
            Set
                Me.customerCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PurchaseOrderNumber() As String
            Get
                ' Returns the purchase order number text.
                Return Me.purchaseOrderNumberField
            End Get
            Set
                Me.purchaseOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxAmount() As String
            Get
                ' Returns the tax text unparsed; it is not summed with Amount anywhere in this
                ' class.
                Return Me.taxAmountField
            End Get
            Set
                ' Accepts any text, empty included, for the tax amount.
                Me.taxAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtData() As String
            Get
                ' Returns the extra-data text unchanged.
                Return Me.extDataField
            End Get
            Set
                Me.extDataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail")>  _
    Partial Public Class RetailBatchStatusInfo2
        
        ''' <summary>
        ''' The batch record has no card or order members; it carries only batch-level status, count
        ''' and total.
        ''' </summary>
        Private referenceIDField As String
        
        Private tXDateField As String
        
        ''' <summary>
        ''' Batch status text, kept verbatim; this class draws no conclusion from it.
        ''' </summary>
        Private batchStatusField As String
        
        Private authCodeField As String
        
        ''' <summary>
        ''' Count of transactions in the batch as an Integer; a missing element reads as 0, the same
        ''' as an empty batch.
        ''' </summary>
        Private tXCountField As Integer
        
        ''' <summary>
        ''' The batch total is text; example: a batch with TXCount 3 and BatchAmount "45.00" leaves
        ''' both untouched, and nothing here checks that they agree.
        ''' </summary>
        Private batchAmountField As String
        
        ''' <summary>
        ''' Extra data text, opaque to this class.
        ''' </summary>
        Private extDataField As String
        
        '''<remarks/>
        Public Property ReferenceID() As String
            Get
                ' Returns the batch reference ID as received.
                Return Me.referenceIDField
            End Get
            Set
                Me.referenceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TXDate() As String
            Get
                Return Me.tXDateField
            End Get
            Set
                Me.tXDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BatchStatus() As String
            Get
                ' Returns the batch status text.
                Return Me.batchStatusField
            End Get
            Set
                Me.batchStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AuthCode() As String
            Get
                Return Me.authCodeField
            End Get
            Set
                Me.authCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TXCount() As Integer
            Get
                ' Returns the transaction count, 0 when absent.
                Return Me.tXCountField
            End Get
            Set
                ' Accepts any Integer, including negatives; no range is enforced.
                Me.tXCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BatchAmount() As String
            Get
                ' Returns the batch total text unparsed.
                Return Me.batchAmountField
            End Get
            Set
                Me.batchAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtData() As String
            Get
                Return Me.extDataField
            End Get
            Set
                Me.extDataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class ApplyTipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the result array the asynchronous call produced; only element 0 is ever read, so
        ''' any further elements are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend restricts construction to this assembly, so callers receive these objects from
        ''' the completion event and never build them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the error, cancel flag and user state, and exposes them as
            ' Error, Cancelled and UserState for handlers to check before touching Result.
            MyBase.New(exception, cancelled, userState)
            ' The array reference itself is stored, not a copy, so later changes to that array
            ' show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled, so a
                ' failed call never yields a result object.
                Me.RaiseExceptionIfNecessary
                ' CType from Object passes Nothing through as Nothing and throws
                ' InvalidCastException when element 0 is another type; reading element 0 also
                ' requires the array to hold at least one item.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueBatchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array from the batch call; element 0 is expected to be a RetailBatchStatusInfo2.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the same four values as every completion class in this file; only the Result type
        ''' differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailBatchStatusInfo2
            Get
                ' Reading Result after a failure throws on every read, because the check runs
                ' again on each access.
                Me.RaiseExceptionIfNecessary
                ' Unlike most completion classes here, this cast targets the batch record, so its
                ' handlers get count and total rather than card details.
                Return CType(Me.results(0),RetailBatchStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueDebitSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array from the debit sale call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The user state passed here lets a handler match this completion to the call that started
        ''' it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Handlers that test e.Error and e.Cancelled first avoid the exception this line
                ' can throw.
                Me.RaiseExceptionIfNecessary
                ' Example: an array holding one RetailTransactionStatusInfo2 returns that object;
                ' an array whose element 0 is Nothing returns Nothing without error.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedDebitSaleMagensa10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted debit sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Same guard as the other completion classes: an error or cancellation throws
                ' before any cast is tried.
                Me.RaiseExceptionIfNecessary
                ' Cast to the plain transaction record, the same type the unencrypted debit sale
                ' returns.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedDebitSaleMagensa20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted debit sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference, like every results field here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailTransactionStatusInfo2.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedDebitSaleMagTek10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted debit sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' The error check comes before the cancel check, so a call that both failed and
                ' was cancelled surfaces its error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedDebitSaleMagTek20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted debit sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the plain transaction record.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedLevel2SaleIdTechCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this level-2 sale completion; element 0 is expected to be the record
        ''' with customer code, purchase order and tax.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                ' Throws for a failed or cancelled call before the cast.
                Me.RaiseExceptionIfNecessary
                ' This cast targets RetailLevel2TransactionStatusInfo2; because that type does not
                ' inherit ITransactionResponse, handlers cannot share code with the plain
                ' transaction completions through the base type.
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedLevel2SaleMagensa10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this level-2 sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the level-2 record.
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedLevel2SaleMagensa20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this level-2 sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the level-2 record.
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedLevel2SaleMagTek10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this level-2 sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                ' Guard identical to the other level-2 completions.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedLevel2SaleMagTek20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this level-2 sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the level-2 record; Nothing passes through unchanged.
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedPreAuthIdTechCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this pre-authorization completion; element 0 is expected to be the
        ''' plain transaction record.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' A failed or cancelled pre-authorization throws here instead of returning a
                ' record.
                Me.RaiseExceptionIfNecessary
                ' Pre-authorizations return the same record type as sales, so one handler can read
                ' both.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedPreAuthMagensa10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this pre-authorization completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailTransactionStatusInfo2.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedPreAuthMagensa20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this pre-authorization completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Same error-then-cancel check as every completion class here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedPreAuthMagTek10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this pre-authorization completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the plain transaction record.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedPreAuthMagTek20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this pre-authorization completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailTransactionStatusInfo2.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedSaleIdTechCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Throws for an error or cancellation before the cast.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the plain transaction record.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedSaleMagensa10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailTransactionStatusInfo2.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedSaleMagensa20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the plain transaction record.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedSaleMagTek10CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailTransactionStatusInfo2.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueEncryptedSaleMagTek20CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for this encrypted sale completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as the plain transaction record.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueKeyedEBTBalanceCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for the EBT balance check; element 0 is expected to be
        ''' RetailEBTStatusInfo1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                ' A failed balance check throws here, so a handler never sees a stale balance from
                ' a failed call.
                Me.RaiseExceptionIfNecessary
                ' The cast yields the EBT record, whose EBTBalance is still text for the handler
                ' to parse.
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueKeyedEBTCashBenefitSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for the EBT cash benefit sale.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailEBTStatusInfo1, not the plain transaction record.
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueKeyedEBTFoodStampRefundCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for the EBT food stamp refund.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                Me.RaiseExceptionIfNecessary
                ' Refunds also return the EBT record type, so one EBT handler can read every EBT
                ' completion.
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueKeyedEBTFoodStampSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for the EBT food stamp sale.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailEBTStatusInfo1.
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")>  _
    Partial Public Class IssueKeyedForceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for the keyed force completion; element 0 is expected to be the plain
        ''' transaction record.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Throws for a failed or cancelled call, matching every completion class in this
                ' file.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as RetailTransactionStatusInfo2; an InvalidCastException here
                ' means element 0 held some other type.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
End Namespace
