' Client-side proxy methods for a retail payment SOAP service, covering card-reader sales with
' encrypted or masked track data and keyed EBT balance, sale and refund requests. Each operation
' follows the same chain. A synchronous function passes its arguments, in order, to the base
' Invoke, which sends a document/literal wrapped request and returns the decoded reply at index 0.
' A short async overload forwards with no user state, and the full async overload caches a
' completion callback and starts InvokeAsync. A private handler then turns the base
' InvokeCompletedEventArgs into the operation's own event args and raises its Completed event. The
' only state these methods keep is one cached callback field per operation, alongside whatever the
' base protocol holds, such as its Url and its pending asynchronous calls.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1
    
    Partial Public Class TXRetail31
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The callback field starts as Nothing and is filled on the first asynchronous call,
            ' so every later call on this proxy instance reuses the same delegate instead of
            ' creating a new one.
            If (Me.IssueEncryptedSaleMagensa10OperationCompleted Is Nothing) Then
                ' The delegate points at the private handler below, which is what turns the base
                ' class's generic completion into this operation's typed event.
                Me.IssueEncryptedSaleMagensa10OperationCompleted = AddressOf Me.OnIssueEncryptedSaleMagensa10OperationCompleted
            End If
            ' All 16 values are handed over in parameter order, and the serializer maps them by
            ' position onto the parameters of the method named by the string. Adding, dropping or
            ' swapping an element therefore pushes each later value into the wrong XML element
            ' without raising an error. The call returns at once, and userState travels unchanged
            ' to the completion. It is also the key that the base CancelAsync uses to find this
            ' call.
            Me.InvokeAsync("IssueEncryptedSaleMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedSaleMagensa10OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class posts this through the synchronization context captured when InvokeAsync
        ''' was called, so in a Windows Forms app it runs on the UI thread.
        ''' </summary>
        Private Sub OnIssueEncryptedSaleMagensa10OperationCompleted(ByVal arg As Object)
            ' The implicit backing field that VB creates for the event is Nothing while no handler
            ' is attached. In that case no event args are built and the result is dropped, so a
            ' handler must be attached before the reply arrives.
            If (Not (Me.IssueEncryptedSaleMagensa10CompletedEvent) Is Nothing) Then
                ' The base class always passes an InvokeCompletedEventArgs here, so the narrowing
                ' cast matches the object that is actually passed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded unchanged. A fault or network
                ' failure therefore reaches subscribers through the event args rather than being
                ' thrown from this handler.
                RaiseEvent IssueEncryptedSaleMagensa10Completed(Me, New IssueEncryptedSaleMagensa10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncr"& _ 
            "yptedSaleMagensa20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedSaleMagensa20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Invoke blocks the calling thread until the reply arrives or the base Timeout
            ' expires. A SOAP fault surfaces as a SoapException and a transport failure as a
            ' WebException, both thrown to the caller. Here the 13 values carry masked tracks and
            ' a device serial instead of encrypted tracks, a key serial number and reader status.
            Dim results() As Object = Me.Invoke("IssueEncryptedSaleMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' With no ByRef parameters, the returned array holds only the return value, so index 0
            ' is the reply. An empty reply element deserializes to Nothing, which CType passes
            ' through rather than throwing.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Passing Nothing as userState means the completion handler receives Nothing back.
            ' Callers who run several of these sales at once therefore cannot tell the completions
            ' apart through state.
            Me.IssueEncryptedSaleMagensa20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' This is the same lazy caching as the other operations, but kept in its own field, so
            ' the completion of one operation never raises another operation's event.
            If (Me.IssueEncryptedSaleMagensa20OperationCompleted Is Nothing) Then
                Me.IssueEncryptedSaleMagensa20OperationCompleted = AddressOf Me.OnIssueEncryptedSaleMagensa20OperationCompleted
            End If
            ' The string must match the name of the synchronous function above. The base class
            ' reads that function's SOAP attribute to choose the action, the namespaces and the
            ' wrapped element names.
            Me.InvokeAsync("IssueEncryptedSaleMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedSaleMagensa20OperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueEncryptedSaleMagensa20OperationCompleted(ByVal arg As Object)
            ' If nothing is subscribed, the finished call's result and any error are discarded
            ' without notice.
            If (Not (Me.IssueEncryptedSaleMagensa20CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the raw results array and pick the
                ' RetailTransactionStatusInfo2 reply out of it.
                RaiseEvent IssueEncryptedSaleMagensa20Completed(Me, New IssueEncryptedSaleMagensa20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncr"& _ 
            "yptedSaleMagTek10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedSaleMagTek10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' This sends the encrypted-track form of the request. Its 16 values are the same as
            ' the asynchronous version's, so the two arrays must be kept in the same order when
            ' either changes.
            Dim results() As Object = Me.Invoke("IssueEncryptedSaleMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Amounts, flags and identifiers are all sent as text exactly as given. Nothing here
            ' checks their format, so any invalid value is reported by the service's reply or
            ' fault rather than by this method.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' This forwards to the full overload with Nothing as userState. Completions from
            ' concurrent calls through this overload reach the same event with the same empty
            ' state.
            Me.IssueEncryptedSaleMagTek10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            If (Me.IssueEncryptedSaleMagTek10OperationCompleted Is Nothing) Then
                ' AddressOf creates a delegate bound to this proxy instance, so the cached field
                ' keeps the instance reachable for as long as the field holds it.
                Me.IssueEncryptedSaleMagTek10OperationCompleted = AddressOf Me.OnIssueEncryptedSaleMagTek10OperationCompleted
            End If
            ' InvokeAsync packs the array the same way as the synchronous call. A reordering made
            ' only in the synchronous array would leave the two paths sending different XML.
            Me.InvokeAsync("IssueEncryptedSaleMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedSaleMagTek10OperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueEncryptedSaleMagTek10OperationCompleted(ByVal arg As Object)
            ' The check happens when the reply arrives, not when the call starts. A handler
            ' attached between start and completion still receives this result.
            If (Not (Me.IssueEncryptedSaleMagTek10CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' If the call failed, the typed args still carry the Error. Subscribers should
                ' check Error and Cancelled before reading the result.
                RaiseEvent IssueEncryptedSaleMagTek10Completed(Me, New IssueEncryptedSaleMagTek10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncr"& _ 
            "yptedSaleMagTek20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedSaleMagTek20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Apart from the operation name that selects the SOAP action, these 13 values match
            ' the masked-track sale above, so the two wrappers are interchangeable in shape.
            Dim results() As Object = Me.Invoke("IssueEncryptedSaleMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' A reply that is not a RetailTransactionStatusInfo2 makes CType throw an
            ' InvalidCastException, while a missing one yields Nothing.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            Me.IssueEncryptedSaleMagTek20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The field is tested and set without a lock. Its value is always a delegate to the
            ' same handler, so whichever assignment lands last behaves the same.
            If (Me.IssueEncryptedSaleMagTek20OperationCompleted Is Nothing) Then
                Me.IssueEncryptedSaleMagTek20OperationCompleted = AddressOf Me.OnIssueEncryptedSaleMagTek20OperationCompleted
            End If
            ' This operation's completion is raised on the captured synchronization context, the
            ' same as for the other operations.
            Me.InvokeAsync("IssueEncryptedSaleMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedSaleMagTek20OperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueEncryptedSaleMagTek20OperationCompleted(ByVal arg As Object)
            ' When no handler is attached, nothing is raised, and the base class has already
            ' finished its bookkeeping for the call.
            If (Not (Me.IssueEncryptedSaleMagTek20CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueEncryptedSaleMagTek20Completed(Me, New IssueEncryptedSaleMagTek20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKeye"& _ 
            "dEBTBalanceCheck", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedEBTBalanceCheck(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strBasisType As String) As RetailEBTStatusInfo1
            ' The balance check sends 9 values with no amount, and its reply is decoded as
            ' RetailEBTStatusInfo1 rather than the sales status type.
            Dim results() As Object = Me.Invoke("IssueKeyedEBTBalanceCheck", New Object() {strName, strSiteId, strKey, strOrderNumber, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strBasisType})
            ' The reply type is read from the serialization data for this function, so changing
            ' the declared return type also changes how the response XML is deserialized.
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTBalanceCheckAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strBasisType As String)
            ' This forwards with Nothing as userState, the same as the other short overloads, so
            ' the extra overload only saves callers one argument.
            Me.IssueKeyedEBTBalanceCheckAsync(strName, strSiteId, strKey, strOrderNumber, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strBasisType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTBalanceCheckAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strBasisType As String, ByVal userState As Object)
            If (Me.IssueKeyedEBTBalanceCheckOperationCompleted Is Nothing) Then
                ' The callback is cached per operation, so the EBT operations each keep their own
                ' handler and event.
                Me.IssueKeyedEBTBalanceCheckOperationCompleted = AddressOf Me.OnIssueKeyedEBTBalanceCheckOperationCompleted
            End If
            ' The PIN block and key serial number are sent as given, and no transformation or
            ' masking happens on the client side.
            Me.InvokeAsync("IssueKeyedEBTBalanceCheck", New Object() {strName, strSiteId, strKey, strOrderNumber, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strBasisType}, Me.IssueKeyedEBTBalanceCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueKeyedEBTBalanceCheckOperationCompleted(ByVal arg As Object)
            ' The test uses the event's hidden backing field, because VB does not allow a declared
            ' event to be compared with Nothing directly.
            If (Not (Me.IssueKeyedEBTBalanceCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState returns whatever object the caller passed to the full overload, or
                ' Nothing from the short one.
                RaiseEvent IssueKeyedEBTBalanceCheckCompleted(Me, New IssueKeyedEBTBalanceCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKeye"& _ 
            "dEBTCashBenefitSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedEBTCashBenefitSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String) As RetailEBTStatusInfo1
            ' The cash benefit sale sends 13 values, adding surcharge detail, cashback information
            ' and the duplicates flag to the keyed card data.
            Dim results() As Object = Me.Invoke("IssueKeyedEBTCashBenefitSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates})
            ' The reply is cast the same way as the other EBT operations.
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTCashBenefitSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String)
            ' This is a shorthand that forwards every argument plus Nothing as userState.
            Me.IssueKeyedEBTCashBenefitSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTCashBenefitSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal userState As Object)
            If (Me.IssueKeyedEBTCashBenefitSaleOperationCompleted Is Nothing) Then
                Me.IssueKeyedEBTCashBenefitSaleOperationCompleted = AddressOf Me.OnIssueKeyedEBTCashBenefitSaleOperationCompleted
            End If
            ' The 13 array elements must follow the synchronous function's parameter order,
            ' because the serializer pairs them by position.
            Me.InvokeAsync("IssueKeyedEBTCashBenefitSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates}, Me.IssueKeyedEBTCashBenefitSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueKeyedEBTCashBenefitSaleOperationCompleted(ByVal arg As Object)
            ' If nothing is subscribed, the outcome of the asynchronous sale, including any
            ' failure, is not reported anywhere.
            If (Not (Me.IssueKeyedEBTCashBenefitSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args wrap the base results, and the subscriber reads the
                ' RetailEBTStatusInfo1 from them.
                RaiseEvent IssueKeyedEBTCashBenefitSaleCompleted(Me, New IssueKeyedEBTCashBenefitSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKeye"& _ 
            "dEBTFoodStampRefund", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedEBTFoodStampRefund(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String) As RetailEBTStatusInfo1
            ' The refund sends 11 values and has no duplicates flag, unlike the food stamp sale
            ' below it, which sends 12.
            Dim results() As Object = Me.Invoke("IssueKeyedEBTFoodStampRefund", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail})
            ' A fault from the service is thrown by Invoke before this line, so the cast is
            ' reached only when a reply was received.
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTFoodStampRefundAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String)
            ' This passes Nothing as userState to the full overload.
            Me.IssueKeyedEBTFoodStampRefundAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTFoodStampRefundAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal userState As Object)
            If (Me.IssueKeyedEBTFoodStampRefundOperationCompleted Is Nothing) Then
                ' After the first asynchronous refund on this instance, this assignment is skipped
                ' and the stored delegate is reused.
                Me.IssueKeyedEBTFoodStampRefundOperationCompleted = AddressOf Me.OnIssueKeyedEBTFoodStampRefundOperationCompleted
            End If
            ' An argument left as Nothing is passed through to the serializer.
            Me.InvokeAsync("IssueKeyedEBTFoodStampRefund", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail}, Me.IssueKeyedEBTFoodStampRefundOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueKeyedEBTFoodStampRefundOperationCompleted(ByVal arg As Object)
            ' If no handler is attached when the reply arrives, the refund's result is not
            ' delivered.
            If (Not (Me.IssueKeyedEBTFoodStampRefundCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true when the call was stopped through CancelAsync with the same
                ' userState.
                RaiseEvent IssueKeyedEBTFoodStampRefundCompleted(Me, New IssueKeyedEBTFoodStampRefundCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKeye"& _ 
            "dEBTFoodStampSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedEBTFoodStampSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strAllowDuplicates As String) As RetailEBTStatusInfo1
            ' The food stamp sale shares the refund's first 11 parameters and adds the duplicates
            ' flag as the twelfth value, which keeps that position in the array.
            Dim results() As Object = Me.Invoke("IssueKeyedEBTFoodStampSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strAllowDuplicates})
            ' The sale and refund replies are decoded to the same RetailEBTStatusInfo1 type.
            Return CType(results(0),RetailEBTStatusInfo1)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTFoodStampSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strAllowDuplicates As String)
            ' This forwards all 12 values with Nothing as userState.
            Me.IssueKeyedEBTFoodStampSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strAllowDuplicates, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueKeyedEBTFoodStampSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strAllowDuplicates As String, ByVal userState As Object)
            If (Me.IssueKeyedEBTFoodStampSaleOperationCompleted Is Nothing) Then
                ' The delegate is cached here on first use and is not cleared afterwards.
                Me.IssueKeyedEBTFoodStampSaleOperationCompleted = AddressOf Me.OnIssueKeyedEBTFoodStampSaleOperationCompleted
            End If
            ' This sends the same 12-element array as the synchronous sale, in the same order.
            Me.InvokeAsync("IssueKeyedEBTFoodStampSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strAllowDuplicates}, Me.IssueKeyedEBTFoodStampSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIssueKeyedEBTFoodStampSaleOperationCompleted(ByVal arg As Object)
            ' Only subscribers attached at completion time are notified.
            If (Not (Me.IssueKeyedEBTFoodStampSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass into the typed args exactly as the
                ' base class supplied them.
                RaiseEvent IssueKeyedEBTFoodStampSaleCompleted(Me, New IssueKeyedEBTFoodStampSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
