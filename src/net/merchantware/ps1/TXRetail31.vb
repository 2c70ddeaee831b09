' Client proxy that sends retail payment operations (tip adjustment, batch close, debit sales and
' encrypted-reader debit sales) as literal, wrapped SOAP document calls and returns the
' deserialized status objects. Each operation has a blocking function that passes its operation
' name and an argument array to the base class Invoke and casts the first result. It also has a
' pair of Async subs that go through InvokeAsync. Each operation lazily creates and caches one
' completion delegate, which wraps the base class's InvokeCompletedEventArgs in a typed args
' object and raises the matching Completed event. Attach a Completed handler before the call
' finishes, because a result that arrives with no handler attached is silently dropped.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1
    
    Partial Public Class TXRetail31
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completed events make up the event-based async surface, and the callbacks below show the
        ''' pattern. A completion callback raises the event with the results array, any error, the
        ''' cancelled flag and the caller's userState, and only does so when a handler is attached
        ''' at completion time.
        ''' </summary>
        Public Event IssueKeyedSaleCompleted As IssueKeyedSaleCompletedEventHandler
        
        Public Event IssuePostAuthCompleted As IssuePostAuthCompletedEventHandler
        
        Public Event IssuePreAuthVoidCompleted As IssuePreAuthVoidCompletedEventHandler
        
        Public Event IssueRefundByReferenceCompleted As IssueRefundByReferenceCompletedEventHandler
        
        Public Event IssueRepeatSaleCompleted As IssueRepeatSaleCompletedEventHandler
        
        Public Event IssueSwipedEBTBalanceCheckCompleted As IssueSwipedEBTBalanceCheckCompletedEventHandler
        
        Public Event IssueSwipedEBTCashBenefitSaleCompleted As IssueSwipedEBTCashBenefitSaleCompletedEventHandler
        
        Public Event IssueSwipedEBTFoodStampRefundCompleted As IssueSwipedEBTFoodStampRefundCompletedEventHandler
        
        Public Event IssueSwipedEBTFoodStampSaleCompleted As IssueSwipedEBTFoodStampSaleCompletedEventHandler
        
        Public Event IssueSwipedLevel2SaleCompleted As IssueSwipedLevel2SaleCompletedEventHandler
        
        Public Event IssueSwipedPreAuthCompleted As IssueSwipedPreAuthCompletedEventHandler
        
        Public Event IssueSwipedSaleCompleted As IssueSwipedSaleCompletedEventHandler
        
        Public Event IssueVoidCompleted As IssueVoidCompletedEventHandler
        
        ''' <summary>
        ''' The SOAPAction URI and both namespaces must match the service contract exactly. With
        ''' Literal use and Wrapped style, the parameters are written as child elements of one
        ''' element named after the operation, using the parameter names in declaration order.
        ''' Renaming or reordering parameters therefore changes the message on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/ApplyT"& _ 
            "ip", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ApplyTip(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strTipAmount As String) As RetailTransactionStatusInfo2
            ' Invoke finds this method's SOAP metadata by the name "ApplyTip", so the string must
            ' equal the function name, and the array must list the arguments in parameter order. A
            ' SOAP fault is thrown here as a SoapException rather than being returned.
            Dim results() As Object = Me.Invoke("ApplyTip", New Object() {strName, strSiteId, strKey, strOriginalReferenceID, strTipAmount})
            ' Index 0 holds the return value. No later slots are used, because the operation has
            ' no ByRef or out parameters.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, which is fine for a single outstanding call.
        ''' However, a Completed handler then cannot tell overlapping ApplyTip calls apart.
        ''' </summary>
        Public Overloads Sub ApplyTipAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strTipAmount As String)
            Me.ApplyTipAsync(strName, strSiteId, strKey, strOriginalReferenceID, strTipAmount, Nothing)
        End Sub
        
        Public Overloads Sub ApplyTipAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strTipAmount As String, ByVal userState As Object)
            ' The delegate is created on the first async call and cached in the field, so later
            ' calls reuse the same instance instead of allocating a new one each time.
            If (Me.ApplyTipOperationCompleted Is Nothing) Then
                Me.ApplyTipOperationCompleted = AddressOf Me.OnApplyTipOperationCompleted
            End If
            ' InvokeAsync returns at once. Failures do not throw here; they arrive in the Error
            ' property of the Completed event args. The callback is marshalled through the
            ' synchronization context that is current at this call, so in a UI app the event is
            ' raised on the UI thread.
            Me.InvokeAsync("ApplyTip", New Object() {strName, strSiteId, strKey, strOriginalReferenceID, strTipAmount}, Me.ApplyTipOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The arg parameter is the InvokeCompletedEventArgs that the base class builds when the
        ''' request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OnApplyTipOperationCompleted(ByVal arg As Object)
            ' ApplyTipCompletedEvent is the hidden backing field VB generates for the
            ' ApplyTipCompleted event. It is checked at completion time, so a handler attached
            ' after the call was started still fires. When no handler is attached, the check skips
            ' the cast and the allocation.
            If (Not (Me.ApplyTipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should read Error and Cancelled before the result, because on failure
                ' the results array carries no usable return value.
                RaiseEvent ApplyTipCompleted(Me, New ApplyTipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' IssueBatch sends only the three leading strings that every operation in this class
        ''' starts with, and has no per-transaction arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueBa"& _ 
            "tch", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueBatch(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String) As RetailBatchStatusInfo2
            ' The operation name string and the three-element array must stay in step with the
            ' function's name and parameter order.
            Dim results() As Object = Me.Invoke("IssueBatch", New Object() {strName, strSiteId, strKey})
            ' The response deserializes to RetailBatchStatusInfo2, unlike the transaction calls,
            ' which return RetailTransactionStatusInfo2.
            Return CType(results(0),RetailBatchStatusInfo2)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so concurrent IssueBatch completions cannot
        ''' be told apart in the handler.
        ''' </summary>
        Public Overloads Sub IssueBatchAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String)
            Me.IssueBatchAsync(strName, strSiteId, strKey, Nothing)
        End Sub
        
        Public Overloads Sub IssueBatchAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal userState As Object)
            ' The completion delegate is cached on first use and then shared by every later
            ' IssueBatchAsync call on this instance.
            If (Me.IssueBatchOperationCompleted Is Nothing) Then
                Me.IssueBatchOperationCompleted = AddressOf Me.OnIssueBatchOperationCompleted
            End If
            ' The userState is handed back unchanged in the event args, and it is the only way to
            ' match a completion to its request.
            Me.InvokeAsync("IssueBatch", New Object() {strName, strSiteId, strKey}, Me.IssueBatchOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueBatchOperationCompleted(ByVal arg As Object)
            ' This tests the backing field of IssueBatchCompleted, so no event args are built when
            ' nothing is subscribed.
            If (Not (Me.IssueBatchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueBatchCompleted(Me, New IssueBatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the unencrypted debit sale. It sends raw track data together with a PIN block
        ''' and its key serial number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueDe"& _ 
            "bitSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueDebitSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String) As RetailTransactionStatusInfo2
            ' All thirteen values are strings and pass through unchanged. The client does not
            ' parse, validate or format the amount, track data or PIN block, so the caller must
            ' supply each one in the form the service expects.
            Dim results() As Object = Me.Invoke("IssueDebitSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum})
            ' The cast expects RetailTransactionStatusInfo2. A response of another shape would
            ' raise InvalidCastException here.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState and otherwise forwards all thirteen arguments
        ''' in the same order.
        ''' </summary>
        Public Overloads Sub IssueDebitSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String)
            Me.IssueDebitSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum, Nothing)
        End Sub
        
        Public Overloads Sub IssueDebitSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strTrackData As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal userState As Object)
            ' The delegate is created once and cached, so repeated debit sales reuse one callback
            ' instance.
            If (Me.IssueDebitSaleOperationCompleted Is Nothing) Then
                Me.IssueDebitSaleOperationCompleted = AddressOf Me.OnIssueDebitSaleOperationCompleted
            End If
            ' The argument array must mirror the synchronous IssueDebitSale array element for
            ' element, because both describe the same wire message.
            Me.InvokeAsync("IssueDebitSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strTrackData, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum}, Me.IssueDebitSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueDebitSaleOperationCompleted(ByVal arg As Object)
            ' No typed args are allocated unless IssueDebitSaleCompleted has a subscriber when the
            ' response arrives.
            If (Not (Me.IssueDebitSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueDebitSaleCompleted(Me, New IssueDebitSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This variant replaces raw track data with three encrypted tracks plus the reader's KSN,
        ''' MPData and MPStatus strings. It keeps the PIN block, its serial number, the cardholder
        ''' and the surcharge and cashback fields.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEn"& _ 
            "cryptedDebitSaleMagensa10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedDebitSaleMagensa10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String) As RetailTransactionStatusInfo2
            ' There are eighteen positional strings. strKSN (9th) and strKeySerialNumber (13th)
            ' are both serial-number strings of the same type, so swapping them still compiles but
            ' sends the wrong value in each element.
            Dim results() As Object = Me.Invoke("IssueEncryptedDebitSaleMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum})
            ' It returns the same status type as the plain debit sale, so callers can handle both
            ' results with the same code.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so overlapping calls of this variant look
        ''' identical in the Completed handler.
        ''' </summary>
        Public Overloads Sub IssueEncryptedDebitSaleMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String)
            Me.IssueEncryptedDebitSaleMagensa10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum, Nothing)
        End Sub
        
        Public Overloads Sub IssueEncryptedDebitSaleMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal userState As Object)
            ' The cached delegate is shared by every async call of this operation on this proxy
            ' instance.
            If (Me.IssueEncryptedDebitSaleMagensa10OperationCompleted Is Nothing) Then
                Me.IssueEncryptedDebitSaleMagensa10OperationCompleted = AddressOf Me.OnIssueEncryptedDebitSaleMagensa10OperationCompleted
            End If
            ' The array order here must match the synchronous IssueEncryptedDebitSaleMagensa10
            ' exactly, since both produce the same eighteen-element message.
            Me.InvokeAsync("IssueEncryptedDebitSaleMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum}, Me.IssueEncryptedDebitSaleMagensa10OperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueEncryptedDebitSaleMagensa10OperationCompleted(ByVal arg As Object)
            ' The backing field is checked at completion time, so a handler attached after the
            ' call but before the reply still receives it.
            If (Not (Me.IssueEncryptedDebitSaleMagensa10CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results, error, cancellation flag and userState are copied into typed args;
                ' handlers should check Error before reading the result.
                RaiseEvent IssueEncryptedDebitSaleMagensa10Completed(Me, New IssueEncryptedDebitSaleMagensa10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This variant sends masked tracks and a device serial number instead of encrypted tracks,
        ''' KSN and MP fields, and it takes no cardholder argument. That gives fifteen parameters
        ''' rather than eighteen.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEn"& _ 
            "cryptedDebitSaleMagensa20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedDebitSaleMagensa20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String) As RetailTransactionStatusInfo2
            ' With fifteen elements, strDeviceSN sits at index 8 and strPINBlock at index 9.
            ' Reusing an array built for the eighteen-parameter variant would misalign every
            ' element after the amount.
            Dim results() As Object = Me.Invoke("IssueEncryptedDebitSaleMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strPINBlock, strKeySerialNumber, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum})
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState and forwards the fifteen arguments in the same
        ''' order.
        ''' </summary>
        Public Overloads Sub IssueEncryptedDebitSaleMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String)
            Me.IssueEncryptedDebitSaleMagensa20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strPINBlock, strKeySerialNumber, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum, Nothing)
        End Sub
        
        Public Overloads Sub IssueEncryptedDebitSaleMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal userState As Object)
            ' The completion delegate is cached after the first async call and reused by every
            ' later one.
            If (Me.IssueEncryptedDebitSaleMagensa20OperationCompleted Is Nothing) Then
                Me.IssueEncryptedDebitSaleMagensa20OperationCompleted = AddressOf Me.OnIssueEncryptedDebitSaleMagensa20OperationCompleted
            End If
            ' Any exception from the request is reported through the Completed event's Error
            ' rather than thrown from this call.
            Me.InvokeAsync("IssueEncryptedDebitSaleMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strPINBlock, strKeySerialNumber, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum}, Me.IssueEncryptedDebitSaleMagensa20OperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueEncryptedDebitSaleMagensa20OperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completion is discarded, and the caller gets no other
            ' notification.
            If (Not (Me.IssueEncryptedDebitSaleMagensa20CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueEncryptedDebitSaleMagensa20Completed(Me, New IssueEncryptedDebitSaleMagensa20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameters are identical, name for name and order for order, to
        ''' IssueEncryptedDebitSaleMagensa10. Only the operation name and SOAPAction differ, so the
        ''' same argument values go to a different service operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEn"& _ 
            "cryptedDebitSaleMagTek10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedDebitSaleMagTek10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String) As RetailTransactionStatusInfo2
            ' The string "IssueEncryptedDebitSaleMagTek10" selects this method's SOAP metadata;
            ' copying this line for a new operation without changing the string would send the
            ' request to this action instead.
            Dim results() As Object = Me.Invoke("IssueEncryptedDebitSaleMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum})
            ' The result is cast to RetailTransactionStatusInfo2, the same status type as the
            ' other debit sales.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        Public Overloads Sub IssueEncryptedDebitSaleMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String)
            ' This call passes Nothing as userState, so overlapping calls of this variant cannot
            ' be matched to their completions by state.
            Me.IssueEncryptedDebitSaleMagTek10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum, Nothing)
        End Sub
        
    End Class
    
End Namespace
