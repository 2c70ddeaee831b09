' Client-side SOAP calls for retail card transactions: swiped EBT balance checks, cash-benefit
' sales, food-stamp sales and refunds, level-2 sales, plain sales, pre-authorizations and voids,
' plus a cancel pass-through and a localhost URL test. Each of the eight operations has three
' entry points. A blocking function hands its string arguments to the base class Invoke and casts
' the first result. Two Async overloads funnel into InvokeAsync with a completion callback that is
' created on first use. When the base class finishes a call, that callback wraps the
' InvokeCompletedEventArgs in an operation-specific args object and raises the matching Completed
' event if a handler is attached. State shared across calls consists of the per-operation callback
' delegate fields, the event handler lists and the base class's record of pending asynchronous
' calls keyed by userState.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1
    
    Partial Public Class TXRetail31
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The SOAP action is a single compile-time constant, split across two source lines by the
        ''' &amp; concatenation. With Literal use and Wrapped style, the arguments travel as child
        ''' elements of one request element in the given namespace, named after the method
        ''' parameters. Renaming or reordering a parameter therefore changes what goes on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dEBTBalanceCheck", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedEBTBalanceCheck(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strBasisType As String) As RetailEBTStatusInfo1
            ' Invoke blocks until the response arrives. It serializes this array positionally
            ' against the method's parameter list, so the array order must stay in step with the
            ' signature. A SOAP fault or transport failure surfaces here as an exception, not as a
            ' return value.
            Dim results() As Object = Me.Invoke("IssueSwipedEBTBalanceCheck", New Object() {strName, strSiteId, strKey, strOrderNumber, strTrackData, strPINBlock, strKeySerialNumber, strBasisType})
            ' The typed result sits in the first slot of the results array. An empty slot yields
            ' Nothing, which CType passes through unchanged, so callers should be ready for a null
            ' RetailEBTStatusInfo1.
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        ''' <summary>
        ''' Starts the balance check with no caller state by forwarding Nothing as userState. The
        ''' outcome still arrives only through the IssueSwipedEBTBalanceCheckCompleted event.
        ''' </summary>
        Public Overloads Sub IssueSwipedEBTBalanceCheckAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strBasisType As String)
            Me.IssueSwipedEBTBalanceCheckAsync(strName, strSiteId, strKey, strOrderNumber, strTrackData, strPINBlock, strKeySerialNumber, strBasisType, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the balance check without blocking. userState is handed back in the completion
        ''' args so a caller can tell overlapping calls apart, and it is also the key that
        ''' CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub IssueSwipedEBTBalanceCheckAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strBasisType As String, ByVal userState As Object)
            ' The callback delegate is built on first use and kept in the field. Later calls reuse
            ' that one delegate instead of allocating a new one each time.
            If (Me.IssueSwipedEBTBalanceCheckOperationCompleted Is Nothing) Then
                Me.IssueSwipedEBTBalanceCheckOperationCompleted = AddressOf Me.OnIssueSwipedEBTBalanceCheckOperationCompleted
            End If
            ' Uses the same positional argument array as the blocking version. The base class
            ' sends the request and later runs the stored callback with an
            ' InvokeCompletedEventArgs, posted through the synchronization context captured when
            ' the call started.
            Me.InvokeAsync("IssueSwipedEBTBalanceCheck", New Object() {strName, strSiteId, strKey, strOrderNumber, strTrackData, strPINBlock, strKeySerialNumber, strBasisType}, Me.IssueSwipedEBTBalanceCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the asynchronous balance check. arg is typed Object because it
        ''' matches the SendOrPostCallback signature that InvokeAsync expects.
        ''' </summary>
        Private Sub OnIssueSwipedEBTBalanceCheckOperationCompleted(ByVal arg As Object)
            ' IssueSwipedEBTBalanceCheckCompletedEvent is the backing delegate that VB generates
            ' for the event. With no handler attached, the outcome is dropped without notice,
            ' including any error.
            If (Not (Me.IssueSwipedEBTBalanceCheckCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class passing InvokeCompletedEventArgs to this
                ' callback. A callback wired up any other way would fail here with an
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the operation-specific
                ' args, so a handler receives them together with the sender. Handlers should look
                ' at Error and Cancelled before relying on the result.
                RaiseEvent IssueSwipedEBTBalanceCheckCompleted(Me, New IssueSwipedEBTBalanceCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the cash-benefit sale. Its twelve parameters include amount, surcharge
        ''' detail, cashback info and the duplicate flag, and all of them are sent as text.
        ''' Formatting those values is left to the caller; nothing here checks them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dEBTCashBenefitSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedEBTCashBenefitSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String) As RetailEBTStatusInfo1
            ' Twelve-element array in signature order. Swapping two entries would send each value
            ' under the other's element name without any error on this side.
            Dim results() As Object = Me.Invoke("IssueSwipedEBTCashBenefitSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates})
            ' Shares the RetailEBTStatusInfo1 result type with the balance check and both
            ' food-stamp operations.
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState so the result can be picked up through
        ''' IssueSwipedEBTCashBenefitSaleCompleted.
        ''' </summary>
        Public Overloads Sub IssueSwipedEBTCashBenefitSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String)
            Me.IssueSwipedEBTCashBenefitSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, Nothing)
        End Sub
        
        Public Overloads Sub IssueSwipedEBTCashBenefitSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal userState As Object)
            ' Lazily creates the callback for this operation. It is a separate field from the
            ' balance check's, so each operation keeps its own delegate.
            If (Me.IssueSwipedEBTCashBenefitSaleOperationCompleted Is Nothing) Then
                Me.IssueSwipedEBTCashBenefitSaleOperationCompleted = AddressOf Me.OnIssueSwipedEBTCashBenefitSaleOperationCompleted
            End If
            ' The twelve arguments in the same order as the blocking call, plus the stored
            ' callback and the caller's userState.
            Me.InvokeAsync("IssueSwipedEBTCashBenefitSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates}, Me.IssueSwipedEBTCashBenefitSaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous cash-benefit sale finishes, successfully or not.
        ''' </summary>
        Private Sub OnIssueSwipedEBTCashBenefitSaleOperationCompleted(ByVal arg As Object)
            ' Skips raising when nothing subscribes, so an error from an unobserved call
            ' disappears.
            If (Not (Me.IssueSwipedEBTCashBenefitSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base results in IssueSwipedEBTCashBenefitSaleCompletedEventArgs,
                ' carrying userState back to the caller.
                RaiseEvent IssueSwipedEBTCashBenefitSaleCompleted(Me, New IssueSwipedEBTCashBenefitSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the food-stamp refund. It takes ten parameters and, unlike the food-stamp
        ''' sale below, has no strAllowDuplicates argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dEBTFoodStampRefund", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedEBTFoodStampRefund(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String) As RetailEBTStatusInfo1
            ' Ten-element array matching the refund's signature. Adding a duplicate flag here
            ' without changing the signature would break the positional mapping.
            Dim results() As Object = Me.Invoke("IssueSwipedEBTFoodStampRefund", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail})
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. Completion is reported through
        ''' IssueSwipedEBTFoodStampRefundCompleted.
        ''' </summary>
        Public Overloads Sub IssueSwipedEBTFoodStampRefundAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String)
            Me.IssueSwipedEBTFoodStampRefundAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, Nothing)
        End Sub
        
        Public Overloads Sub IssueSwipedEBTFoodStampRefundAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal userState As Object)
            ' Builds this operation's callback once and then reuses it for later refund calls on
            ' this instance.
            If (Me.IssueSwipedEBTFoodStampRefundOperationCompleted Is Nothing) Then
                Me.IssueSwipedEBTFoodStampRefundOperationCompleted = AddressOf Me.OnIssueSwipedEBTFoodStampRefundOperationCompleted
            End If
            ' Passes the refund arguments, callback and userState to InvokeAsync, which returns at
            ' once.
            Me.InvokeAsync("IssueSwipedEBTFoodStampRefund", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail}, Me.IssueSwipedEBTFoodStampRefundOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueSwipedEBTFoodStampRefundOperationCompleted(ByVal arg As Object)
            ' No handler means the refund outcome is discarded.
            If (Not (Me.IssueSwipedEBTFoodStampRefundCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the typed refund args, with the original userState, to subscribers.
                RaiseEvent IssueSwipedEBTFoodStampRefundCompleted(Me, New IssueSwipedEBTFoodStampRefundCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the food-stamp sale: the refund's ten parameters plus strAllowDuplicates as
        ''' the eleventh.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dEBTFoodStampSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedEBTFoodStampSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal strAllowDuplicates As String) As RetailEBTStatusInfo1
            ' strAllowDuplicates is last in both the signature and the array. Inserting anything
            ' ahead of it would change every later position.
            Dim results() As Object = Me.Invoke("IssueSwipedEBTFoodStampSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, strAllowDuplicates})
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. The outcome arrives via
        ''' IssueSwipedEBTFoodStampSaleCompleted.
        ''' </summary>
        Public Overloads Sub IssueSwipedEBTFoodStampSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal strAllowDuplicates As String)
            Me.IssueSwipedEBTFoodStampSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, strAllowDuplicates, Nothing)
        End Sub
        
        Public Overloads Sub IssueSwipedEBTFoodStampSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strOverrideCardHolder As String, ByVal strSurchargeDetail As String, ByVal strAllowDuplicates As String, ByVal userState As Object)
            ' Lazy one-time creation of the food-stamp sale callback delegate.
            If (Me.IssueSwipedEBTFoodStampSaleOperationCompleted Is Nothing) Then
                Me.IssueSwipedEBTFoodStampSaleOperationCompleted = AddressOf Me.OnIssueSwipedEBTFoodStampSaleOperationCompleted
            End If
            ' Starts the food-stamp sale without waiting. The eleven arguments keep the order of
            ' the blocking call.
            Me.InvokeAsync("IssueSwipedEBTFoodStampSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strOverrideCardHolder, strSurchargeDetail, strAllowDuplicates}, Me.IssueSwipedEBTFoodStampSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueSwipedEBTFoodStampSaleOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions are dropped without being raised.
            If (Not (Me.IssueSwipedEBTFoodStampSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises IssueSwipedEBTFoodStampSaleCompleted with the copied results, error,
                ' cancel flag and userState.
                RaiseEvent IssueSwipedEBTFoodStampSaleCompleted(Me, New IssueSwipedEBTFoodStampSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the level-2 sale. It extends the plain swiped sale's ten fields with customer
        ''' code, purchase order number and tax amount, for thirteen in all, and returns a different
        ''' status type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dLevel2Sale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedLevel2Sale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailLevel2TransactionStatusInfo2
            ' Thirteen-element array. The three level-2 fields sit between the track data and the
            ' duplicate flag, not at the end, which matters when comparing it with
            ' IssueSwipedSale.
            Dim results() As Object = Me.Invoke("IssueSwipedLevel2Sale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Casts to RetailLevel2TransactionStatusInfo2. If the result type of this method
            ' changes, this cast and the completed-event args must change with it.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. Completion is reported through
        ''' IssueSwipedLevel2SaleCompleted.
        ''' </summary>
        Public Overloads Sub IssueSwipedLevel2SaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            Me.IssueSwipedLevel2SaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        Public Overloads Sub IssueSwipedLevel2SaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' One delegate per instance for level-2 completions, created on the first asynchronous
            ' call.
            If (Me.IssueSwipedLevel2SaleOperationCompleted Is Nothing) Then
                Me.IssueSwipedLevel2SaleOperationCompleted = AddressOf Me.OnIssueSwipedLevel2SaleOperationCompleted
            End If
            ' Starts the level-2 sale with the same thirteen-argument ordering as the blocking
            ' call.
            Me.InvokeAsync("IssueSwipedLevel2Sale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueSwipedLevel2SaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueSwipedLevel2SaleOperationCompleted(ByVal arg As Object)
            ' Returns without doing anything when no handler is attached.
            If (Not (Me.IssueSwipedLevel2SaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises IssueSwipedLevel2SaleCompleted with the base results wrapped in the
                ' level-2 args type.
                RaiseEvent IssueSwipedLevel2SaleCompleted(Me, New IssueSwipedLevel2SaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the pre-authorization. Its parameter list and order are identical to
        ''' IssueSwipedSale; the two differ here only in action name and method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dPreAuth", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedPreAuth(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Ten-element array, in the same layout as the plain sale's.
            Dim results() As Object = Me.Invoke("IssueSwipedPreAuth", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Returns RetailTransactionStatusInfo2, the type also used by IssueSwipedSale and
            ' IssueVoid.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. The outcome arrives via IssueSwipedPreAuthCompleted.
        ''' </summary>
        Public Overloads Sub IssueSwipedPreAuthAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            Me.IssueSwipedPreAuthAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        Public Overloads Sub IssueSwipedPreAuthAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Lazily creates and caches the pre-authorization callback.
            If (Me.IssueSwipedPreAuthOperationCompleted Is Nothing) Then
                Me.IssueSwipedPreAuthOperationCompleted = AddressOf Me.OnIssueSwipedPreAuthOperationCompleted
            End If
            ' Starts the pre-authorization asynchronously using the shared ten-argument layout.
            Me.InvokeAsync("IssueSwipedPreAuth", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueSwipedPreAuthOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueSwipedPreAuthOperationCompleted(ByVal arg As Object)
            ' Pre-authorization results are discarded when no one subscribes.
            If (Not (Me.IssueSwipedPreAuthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises IssueSwipedPreAuthCompleted with the copied result, error, cancel flag
                ' and userState.
                RaiseEvent IssueSwipedPreAuthCompleted(Me, New IssueSwipedPreAuthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the plain swiped sale: card track data, amount and order details, plus
        ''' register number, transaction id and entry mode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueSwipe"& _ 
            "dSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueSwipedSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Same ten positions as the pre-authorization. Only the operation name passed to
            ' Invoke selects which server action runs.
            Dim results() As Object = Me.Invoke("IssueSwipedSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. Completion comes through IssueSwipedSaleCompleted.
        ''' </summary>
        Public Overloads Sub IssueSwipedSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            Me.IssueSwipedSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        Public Overloads Sub IssueSwipedSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Creates the sale callback once per instance and reuses it afterwards.
            If (Me.IssueSwipedSaleOperationCompleted Is Nothing) Then
                Me.IssueSwipedSaleOperationCompleted = AddressOf Me.OnIssueSwipedSaleOperationCompleted
            End If
            ' Starts the sale without blocking the caller.
            Me.InvokeAsync("IssueSwipedSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueSwipedSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueSwipedSaleOperationCompleted(ByVal arg As Object)
            ' No handler means the sale outcome is dropped.
            If (Not (Me.IssueSwipedSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises IssueSwipedSaleCompleted with the results of the finished call.
                RaiseEvent IssueSwipedSaleCompleted(Me, New IssueSwipedSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Action for the void. It sends no amount or track data; strOriginalReferenceID takes
        ''' their place alongside the credentials, register number and transaction id, for six
        ''' parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueVoid", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueVoid(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' Six-element array in signature order, sent through the same blocking Invoke path as
            ' the other operations.
            Dim results() As Object = Me.Invoke("IssueVoid", New Object() {strName, strSiteId, strKey, strOriginalReferenceID, strRegisterNum, strTransactionId})
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. The result comes through IssueVoidCompleted.
        ''' </summary>
        Public Overloads Sub IssueVoidAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssueVoidAsync(strName, strSiteId, strKey, strOriginalReferenceID, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        Public Overloads Sub IssueVoidAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            ' Builds the void callback on first use and keeps it in its own field.
            If (Me.IssueVoidOperationCompleted Is Nothing) Then
                Me.IssueVoidOperationCompleted = AddressOf Me.OnIssueVoidOperationCompleted
            End If
            ' Starts the void asynchronously with the six arguments, callback and userState.
            Me.InvokeAsync("IssueVoid", New Object() {strName, strSiteId, strKey, strOriginalReferenceID, strRegisterNum, strTransactionId}, Me.IssueVoidOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueVoidOperationCompleted(ByVal arg As Object)
            ' A void started asynchronously with no handler attached reports nothing back.
            If (Not (Me.IssueVoidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises IssueVoidCompleted with the copied result, error, cancel flag and
                ' userState.
                RaiseEvent IssueVoidCompleted(Me, New IssueVoidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base member but simply forwards to it, so passing the same userState
        ''' object given to an Async call targets that pending call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for a host of localhost with a port of 1024 or above. For example, a
        ''' localhost URL on port 8080 gives True, while localhost with no explicit port over http
        ''' resolves to port 80 and gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and an empty string return False before the Uri constructor is reached,
            ' since that constructor rejects both inputs.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other text must parse as an absolute URI. A relative or malformed value makes
            ' the constructor throw UriFormatException, which propagates to the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must hold. The host comparison ignores case, so LOCALHOST matches, but a
            ' numeric loopback host does not. Port falls back to the scheme default when the URL
            ' omits it.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Reached for any parsed URI whose host is not localhost or whose port is below 1024.
            Return false
        End Function
    End Class
    
End Namespace
