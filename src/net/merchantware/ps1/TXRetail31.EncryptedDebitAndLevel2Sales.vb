' Exposes a group of remote sale operations as methods on a SOAP client proxy, each forwarding its
' string arguments unchanged to the service. Most operations come as a blocking function that
' calls Invoke and casts the first element of the returned array, plus a pair of Async overloads
' in the event-based pattern. The short Async overload passes Nothing as the user state; the long
' one lazily creates a callback delegate stored on the instance and hands it to InvokeAsync. When
' a call finishes, the matching private On...OperationCompleted method unwraps the
' InvokeCompletedEventArgs and raises that operation's Completed event. The SOAP action and the
' request and response namespaces come from the attribute on the synchronous function that
' InvokeAsync finds by the operation name string, so names and argument order must stay in step.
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
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedDebitSaleMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strCardHolder As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal userState As Object)
            ' The delegate is built on the first async call of this operation and kept in the
            ' instance field, so later calls reuse it instead of allocating a new one. The Nothing
            ' check is what makes the assignment happen only once per proxy instance.
            If (Me.IssueEncryptedDebitSaleMagTek10OperationCompleted Is Nothing) Then
                Me.IssueEncryptedDebitSaleMagTek10OperationCompleted = AddressOf Me.OnIssueEncryptedDebitSaleMagTek10OperationCompleted
            End If
            ' The array is serialized by position into the wrapped request, so it must follow the
            ' parameter order of the synchronous method named by the first argument. For example,
            ' swapping strKSN and strMPData here would send the KSN value inside the MPData
            ' element. userState comes back unchanged in the completion args and identifies this
            ' pending call to CancelAsync; the base class throws if the same non-null token is
            ' reused while an earlier call with it is still outstanding.
            Me.InvokeAsync("IssueEncryptedDebitSaleMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strPINBlock, strKeySerialNumber, strCardHolder, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum}, Me.IssueEncryptedDebitSaleMagTek10OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once InvokeAsync finishes, posted through the async operation captured at the
        ''' start, so handlers run on the context that began the call (for example a UI thread). It
        ''' runs whether the call succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnIssueEncryptedDebitSaleMagTek10OperationCompleted(ByVal arg As Object)
            ' In Visual Basic the hidden backing field of an event is the event name followed by
            ' Event, and it is Nothing while no handler is attached. Testing it skips building the
            ' event args when nobody listens.
            If (Not (Me.IssueEncryptedDebitSaleMagTek10CompletedEvent) Is Nothing) Then
                ' arg is typed Object only because of the callback signature; InvokeAsync delivers
                ' an InvokeCompletedEventArgs, so the direct cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the whole array of deserialized return values, with the status object
                ' at index 0, and is wrapped as it is. A SOAP fault or transport failure arrives
                ' in Error instead of being thrown, and Cancelled is set after CancelAsync, so
                ' handlers must check both before reading a result.
                RaiseEvent IssueEncryptedDebitSaleMagTek10Completed(Me, New IssueEncryptedDebitSaleMagTek10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEnc"& _ 
            "ryptedDebitSaleMagTek20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedDebitSaleMagTek20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String) As RetailTransactionStatusInfo2
            ' Invoke blocks the calling thread until the response arrives or the Timeout property
            ' elapses. It serializes the arguments using the attribute above and throws a
            ' SoapException when the service answers with a fault, so no status object is returned
            ' in that case.
            Dim results() As Object = Me.Invoke("IssueEncryptedDebitSaleMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strPINBlock, strKeySerialNumber, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum})
            ' The results array holds the return value at index 0, followed by any ByRef
            ' parameters; this operation has none, so only index 0 is read. The element was
            ' already deserialized as RetailTransactionStatusInfo2, so the CType only converts the
            ' reference.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedDebitSaleMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String)
            ' Passing Nothing as the user state means this call cannot be singled out by
            ' CancelAsync, and handlers cannot tell concurrent calls apart by UserState. Callers
            ' that run several sales at once should use the overload that takes a token.
            Me.IssueEncryptedDebitSaleMagTek20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strPINBlock, strKeySerialNumber, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedDebitSaleMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strPINBlock As String, ByVal strKeySerialNumber As String, ByVal strSurchargeDetail As String, ByVal strCashbackInfo As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal userState As Object)
            ' The delegate must point at this operation's own On...Completed method, because that
            ' method decides which Completed event is raised. Copying this block for another
            ' operation without changing the AddressOf target would raise the wrong event.
            If (Me.IssueEncryptedDebitSaleMagTek20OperationCompleted Is Nothing) Then
                Me.IssueEncryptedDebitSaleMagTek20OperationCompleted = AddressOf Me.OnIssueEncryptedDebitSaleMagTek20OperationCompleted
            End If
            ' Unlike the MagTek10 debit call above, this one sends masked tracks and a device
            ' serial number in place of the encrypted tracks, KSN, MP data, MP status and card
            ' holder. That gives 15 arguments instead of 18, in the same order as the synchronous
            ' function.
            Me.InvokeAsync("IssueEncryptedDebitSaleMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strPINBlock, strKeySerialNumber, strSurchargeDetail, strCashbackInfo, strAllowDuplicates, strRegisterNum}, Me.IssueEncryptedDebitSaleMagTek20OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same unwrapping as the other completion handlers; only the event raised and its args
        ''' type differ.
        ''' </summary>
        Private Sub OnIssueEncryptedDebitSaleMagTek20OperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueEncryptedDebitSaleMagTek20CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the token passed to the long Async overload, or Nothing when the
                ' short overload was used.
                RaiseEvent IssueEncryptedDebitSaleMagTek20Completed(Me, New IssueEncryptedDebitSaleMagTek20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEnc"& _ 
            "ryptedLevel2SaleIdTech", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedLevel2SaleIdTech(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailLevel2TransactionStatusInfo2
            ' The Level2 operations add strCustomerCode, strPurchaseOrderNumber and strTaxAmount,
            ' and return RetailLevel2TransactionStatusInfo2. Here a single strEncTrack carries the
            ' track data. Every value is a string the proxy never parses, so strTaxAmount of
            ' "1.25" goes on the wire as exactly those characters and number formatting is the
            ' caller's job.
            Dim results() As Object = Me.Invoke("IssueEncryptedLevel2SaleIdTech", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' A fault has already thrown inside Invoke, so reaching this line means the service
            ' returned a response body to deserialize.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleIdTechAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Forwards all 15 arguments in the same order and adds Nothing as the user state.
            Me.IssueEncryptedLevel2SaleIdTechAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleIdTechAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Each operation keeps its own delegate field, so starting one operation never
            ' replaces the callback of another.
            If (Me.IssueEncryptedLevel2SaleIdTechOperationCompleted Is Nothing) Then
                Me.IssueEncryptedLevel2SaleIdTechOperationCompleted = AddressOf Me.OnIssueEncryptedLevel2SaleIdTechOperationCompleted
            End If
            ' strTransactionId and strEntryMode go last, matching their position in the
            ' synchronous signature; inserting a parameter elsewhere in one list but not the other
            ' would shift every later value into the wrong element.
            Me.InvokeAsync("IssueEncryptedLevel2SaleIdTech", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedLevel2SaleIdTechOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises IssueEncryptedLevel2SaleIdTechCompleted only when a handler is attached; with no
        ''' handler the result is dropped.
        ''' </summary>
        Private Sub OnIssueEncryptedLevel2SaleIdTechOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueEncryptedLevel2SaleIdTechCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed through whole rather than reading index 0 here.
                RaiseEvent IssueEncryptedLevel2SaleIdTechCompleted(Me, New IssueEncryptedLevel2SaleIdTechCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEnc"& _ 
            "ryptedLevel2SaleMagensa10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedLevel2SaleMagensa10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailLevel2TransactionStatusInfo2
            ' Takes 19 arguments, with three encrypted tracks, KSN, MP data, MP status and card
            ' holder, plus the Level2 fields. Its parameter list matches
            ' IssueEncryptedLevel2SaleMagTek10 exactly; the two differ only in the operation name
            ' passed to Invoke and the SOAP action in the attribute. Adding a similar operation
            ' means changing both strings.
            Dim results() As Object = Me.Invoke("IssueEncryptedLevel2SaleMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The cast assumes the response element was deserialized as
            ' RetailLevel2TransactionStatusInfo2, which the function's return type tells the
            ' serializer to expect.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Short form; the completion for it still flows through
            ' OnIssueEncryptedLevel2SaleMagensa10OperationCompleted.
            Me.IssueEncryptedLevel2SaleMagensa10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The delegate is created once per proxy instance and reused for every later call of
            ' this operation.
            If (Me.IssueEncryptedLevel2SaleMagensa10OperationCompleted Is Nothing) Then
                Me.IssueEncryptedLevel2SaleMagensa10OperationCompleted = AddressOf Me.OnIssueEncryptedLevel2SaleMagensa10OperationCompleted
            End If
            ' The name string must match the synchronous function exactly, since InvokeAsync uses
            ' it to find the method whose attribute and parameters drive serialization.
            Me.InvokeAsync("IssueEncryptedLevel2SaleMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedLevel2SaleMagensa10OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called after the Magensa10 Level2 call ends, with success, fault or cancellation
        ''' recorded in the args.
        ''' </summary>
        Private Sub OnIssueEncryptedLevel2SaleMagensa10OperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueEncryptedLevel2SaleMagensa10CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the same error, cancellation and user state fields as every other
                ' operation in this class.
                RaiseEvent IssueEncryptedLevel2SaleMagensa10Completed(Me, New IssueEncryptedLevel2SaleMagensa10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEnc"& _ 
            "ryptedLevel2SaleMagensa20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedLevel2SaleMagensa20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailLevel2TransactionStatusInfo2
            ' Masked-track variant of the Level2 sale, with 16 arguments: masked tracks and device
            ' serial number replace the encrypted tracks, KSN, MP data, MP status and card holder.
            Dim results() As Object = Me.Invoke("IssueEncryptedLevel2SaleMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Only index 0 is read, because no parameters are ByRef.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Forwards with Nothing as the user state, so the caller identifies the result only by
            ' which event fires.
            Me.IssueEncryptedLevel2SaleMagensa20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Lazy creation keeps one delegate per instance for this operation.
            If (Me.IssueEncryptedLevel2SaleMagensa20OperationCompleted Is Nothing) Then
                Me.IssueEncryptedLevel2SaleMagensa20OperationCompleted = AddressOf Me.OnIssueEncryptedLevel2SaleMagensa20OperationCompleted
            End If
            ' The 16 values are sent positionally, in the order of the synchronous
            ' IssueEncryptedLevel2SaleMagensa20 signature.
            Me.InvokeAsync("IssueEncryptedLevel2SaleMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedLevel2SaleMagensa20OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unwraps the completion and raises IssueEncryptedLevel2SaleMagensa20Completed when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnIssueEncryptedLevel2SaleMagensa20OperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueEncryptedLevel2SaleMagensa20CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An error or cancellation reaches handlers through these args rather than as a
                ' thrown exception.
                RaiseEvent IssueEncryptedLevel2SaleMagensa20Completed(Me, New IssueEncryptedLevel2SaleMagensa20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEnc"& _ 
            "ryptedLevel2SaleMagTek10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedLevel2SaleMagTek10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailLevel2TransactionStatusInfo2
            ' Same 19-argument shape as the Magensa10 Level2 sale, with a different operation name
            ' and SOAP action. The service answers with a RetailLevel2TransactionStatusInfo2, or
            ' with a fault that Invoke throws.
            Dim results() As Object = Me.Invoke("IssueEncryptedLevel2SaleMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The return value sits at index 0 of the response array.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Short overload; it leaves the user state as Nothing.
            Me.IssueEncryptedLevel2SaleMagTek10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Creates the shared callback delegate on first use so repeated async calls reuse it.
            If (Me.IssueEncryptedLevel2SaleMagTek10OperationCompleted Is Nothing) Then
                Me.IssueEncryptedLevel2SaleMagTek10OperationCompleted = AddressOf Me.OnIssueEncryptedLevel2SaleMagTek10OperationCompleted
            End If
            ' Argument order here must match both the synchronous function and the short overload
            ' above, or values would land in the wrong request elements.
            Me.InvokeAsync("IssueEncryptedLevel2SaleMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedLevel2SaleMagTek10OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured context when the MagTek10 Level2 call completes.
        ''' </summary>
        Private Sub OnIssueEncryptedLevel2SaleMagTek10OperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueEncryptedLevel2SaleMagTek10CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState for the handlers.
                RaiseEvent IssueEncryptedLevel2SaleMagTek10Completed(Me, New IssueEncryptedLevel2SaleMagTek10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEnc"& _ 
            "ryptedLevel2SaleMagTek20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedLevel2SaleMagTek20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailLevel2TransactionStatusInfo2
            ' Masked-track Level2 sale with the same 16-argument shape as the Magensa20 version;
            ' only the operation name and SOAP action differ.
            Dim results() As Object = Me.Invoke("IssueEncryptedLevel2SaleMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The cast reads the deserialized status object at index 0.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedLevel2SaleMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Delegates to the overload that takes a user state, passing Nothing, so completion
            ' arrives only through the operation's Completed event with an empty UserState.
            Me.IssueEncryptedLevel2SaleMagTek20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
    End Class
    
End Namespace
