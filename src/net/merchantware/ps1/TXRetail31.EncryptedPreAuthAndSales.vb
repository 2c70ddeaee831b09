' Client-side SOAP calls for encrypted card pre-authorisations and sales, all sent through the
' inherited SoapHttpClientProtocol to one retail transaction namespace. Every operation follows
' one pattern. A blocking function packs its arguments into an object array in signature order,
' calls Invoke and casts the first result element to RetailTransactionStatusInfo2. A short Async
' overload forwards to a longer one with a Nothing user state, and the longer one binds a
' per-operation callback field on first use and calls InvokeAsync. That callback unwraps
' InvokeCompletedEventArgs and raises the matching Completed event, so asynchronous results reach
' callers only through these events.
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
        Public Overloads Sub IssueEncryptedLevel2SaleMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The callback is bound only on the first async call; later calls reuse the same
            ' delegate, so after the first call this check skips the assignment.
            If (Me.IssueEncryptedLevel2SaleMagTek20OperationCompleted Is Nothing) Then
                ' AddressOf wraps the private handler below; InvokeAsync calls it once a response,
                ' fault or cancellation arrives, posting it through the context captured when the
                ' call started.
                Me.IssueEncryptedLevel2SaleMagTek20OperationCompleted = AddressOf Me.OnIssueEncryptedLevel2SaleMagTek20OperationCompleted
            End If
            ' The name string must match the web method of that name on this class, because the
            ' base class looks up its SOAP attribute by name. The 16 values must stay in parameter
            ' order, since the wrapped request is built by position. userState comes back
            ' unchanged in the completed event and can be passed to CancelAsync.
            Me.InvokeAsync("IssueEncryptedLevel2SaleMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedLevel2SaleMagTek20OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs built by the base class; this handler repackages it
        ''' as the operation-specific args type before raising the event.
        ''' </summary>
        Private Sub OnIssueEncryptedLevel2SaleMagTek20OperationCompleted(ByVal arg As Object)
            ' The Event suffix names the hidden backing field of the event. Is binds tighter than
            ' Not, so this is true only when a handler is attached; otherwise no args object is
            ' built and the response is dropped.
            If (Not (Me.IssueEncryptedLevel2SaleMagTek20CompletedEvent) Is Nothing) Then
                ' The cast throws InvalidCastException if anything other than
                ' InvokeCompletedEventArgs is passed in.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are not thrown here; they travel on the event args, so
                ' handlers must check Error and Cancelled before reading a result. Results is
                ' forwarded as the whole response array.
                RaiseEvent IssueEncryptedLevel2SaleMagTek20Completed(Me, New IssueEncryptedLevel2SaleMagTek20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedP"& _ 
            "reAuthIdTech", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedPreAuthIdTech(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' This call blocks until the reply arrives, and faults or transport errors are thrown
            ' from Invoke rather than returned. The array holds 12 values in signature order: one
            ' encrypted track together with the device serial and key serial number.
            Dim results() As Object = Me.Invoke("IssueEncryptedPreAuthIdTech", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Index 0 holds the web method's return value. No parameter is ByRef, so no other
            ' element is read. The cast fails if the reply deserialised to another type.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthIdTechAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' This overload only fills in Nothing as the user state, so a handler cannot use the
            ' state to tell this call apart from other calls of the same operation.
            Me.IssueEncryptedPreAuthIdTechAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthIdTechAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The callback is bound on first use, as in the other async methods; the field keeps
            ' the delegate for later calls on this instance.
            If (Me.IssueEncryptedPreAuthIdTechOperationCompleted Is Nothing) Then
                ' The handler is stored as a delegate field, so InvokeAsync receives the same
                ' object on every call.
                Me.IssueEncryptedPreAuthIdTechOperationCompleted = AddressOf Me.OnIssueEncryptedPreAuthIdTechOperationCompleted
            End If
            ' This call returns at once; the result arrives only through
            ' IssueEncryptedPreAuthIdTechCompleted. The argument list must mirror the blocking
            ' function above exactly, or the wrapped request will carry values under the wrong
            ' element names.
            Me.InvokeAsync("IssueEncryptedPreAuthIdTech", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedPreAuthIdTechOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion path for the IdTech pre-authorisation runs on the context captured by
        ''' InvokeAsync.
        ''' </summary>
        Private Sub OnIssueEncryptedPreAuthIdTechOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the reply is discarded without building event args.
            If (Not (Me.IssueEncryptedPreAuthIdTechCompletedEvent) Is Nothing) Then
                ' The generic completion args are narrowed so that Results, Error, Cancelled and
                ' UserState can be read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are copied into the typed args in the order its constructor
                ' takes them.
                RaiseEvent IssueEncryptedPreAuthIdTechCompleted(Me, New IssueEncryptedPreAuthIdTechCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedP"& _ 
            "reAuthMagensa10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedPreAuthMagensa10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Sixteen values are sent in signature order: three encrypted tracks, the key serial
            ' number, the two MP fields and the cardholder come between the amount and the
            ' duplicate flag. Amounts and flags are strings and pass through unchanged, so callers
            ' must format them as the service expects.
            Dim results() As Object = Me.Invoke("IssueEncryptedPreAuthMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The reply's first element is the return value; a type mismatch throws
            ' InvalidCastException instead of returning Nothing.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' Nothing is forwarded as user state; callers that need to match replies to requests
            ' should call the longer overload.
            Me.IssueEncryptedPreAuthMagensa10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The delegate is created once per instance; a second concurrent call reuses it, and
            ' each reply is told apart by its user state.
            If (Me.IssueEncryptedPreAuthMagensa10OperationCompleted Is Nothing) Then
                ' The field is bound to the Magensa10 pre-authorisation handler below.
                Me.IssueEncryptedPreAuthMagensa10OperationCompleted = AddressOf Me.OnIssueEncryptedPreAuthMagensa10OperationCompleted
            End If
            ' The operation name and the 16-value order must match IssueEncryptedPreAuthMagensa10
            ' above, because the base class reads that method's SOAP attribute to build the
            ' request.
            Me.InvokeAsync("IssueEncryptedPreAuthMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedPreAuthMagensa10OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion callback for the Magensa10 pre-authorisation is reached only through the
        ''' delegate bound above.
        ''' </summary>
        Private Sub OnIssueEncryptedPreAuthMagensa10OperationCompleted(ByVal arg As Object)
            ' Completion is a no-op when nothing subscribes to
            ' IssueEncryptedPreAuthMagensa10Completed.
            If (Not (Me.IssueEncryptedPreAuthMagensa10CompletedEvent) Is Nothing) Then
                ' The cast is explicit; under Option Strict Off a plain assignment would also
                ' compile, but the intent is clearer with CType.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any fault from the service arrives in invokeArgs.Error rather than being thrown
                ' on this thread.
                RaiseEvent IssueEncryptedPreAuthMagensa10Completed(Me, New IssueEncryptedPreAuthMagensa10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedP"& _ 
            "reAuthMagensa20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedPreAuthMagensa20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Thirteen values are sent: three masked tracks and the device serial replace the
            ' encrypted tracks and key serial number of the 10 variants. Their order must match
            ' the parameter list for the wrapped request.
            Dim results() As Object = Me.Invoke("IssueEncryptedPreAuthMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Only element 0 is read; it is the RetailTransactionStatusInfo2 the service returns.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' The user state defaults to Nothing; this overload adds no other behaviour.
            Me.IssueEncryptedPreAuthMagensa20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagensa20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Lazy binding is the same as elsewhere: a null field means no async call of this
            ' operation has run on this instance yet.
            If (Me.IssueEncryptedPreAuthMagensa20OperationCompleted Is Nothing) Then
                ' The field now points at the Magensa20 pre-authorisation completion handler.
                Me.IssueEncryptedPreAuthMagensa20OperationCompleted = AddressOf Me.OnIssueEncryptedPreAuthMagensa20OperationCompleted
            End If
            ' The 13 values must stay aligned with IssueEncryptedPreAuthMagensa20's parameters;
            ' the reply comes back only through IssueEncryptedPreAuthMagensa20Completed.
            Me.InvokeAsync("IssueEncryptedPreAuthMagensa20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedPreAuthMagensa20OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The Magensa20 pre-authorisation completion runs once per InvokeAsync call.
        ''' </summary>
        Private Sub OnIssueEncryptedPreAuthMagensa20OperationCompleted(ByVal arg As Object)
            ' With no subscribers the method ends here and the reply is ignored.
            If (Not (Me.IssueEncryptedPreAuthMagensa20CompletedEvent) Is Nothing) Then
                ' The incoming object is treated as InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged to the typed
                ' event args.
                RaiseEvent IssueEncryptedPreAuthMagensa20Completed(Me, New IssueEncryptedPreAuthMagensa20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedP"& _ 
            "reAuthMagTek10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedPreAuthMagTek10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' The parameter list is the same as the Magensa10 pre-authorisation, but the request
            ' goes to the IssueEncryptedPreAuthMagTek10 operation.
            Dim results() As Object = Me.Invoke("IssueEncryptedPreAuthMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The first element is cast to the shared status type used by every operation here.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' This forwards to the overload below with Nothing as the user state.
            Me.IssueEncryptedPreAuthMagTek10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagTek10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The MagTek10 pre-authorisation callback is bound on first async use.
            If (Me.IssueEncryptedPreAuthMagTek10OperationCompleted Is Nothing) Then
                ' The field holds the delegate to
                ' OnIssueEncryptedPreAuthMagTek10OperationCompleted.
                Me.IssueEncryptedPreAuthMagTek10OperationCompleted = AddressOf Me.OnIssueEncryptedPreAuthMagTek10OperationCompleted
            End If
            ' The 16 values must mirror IssueEncryptedPreAuthMagTek10's parameter order; the call
            ' does not block.
            Me.InvokeAsync("IssueEncryptedPreAuthMagTek10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedPreAuthMagTek10OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The MagTek10 pre-authorisation completion is posted back through the captured context.
        ''' </summary>
        Private Sub OnIssueEncryptedPreAuthMagTek10OperationCompleted(ByVal arg As Object)
            ' The handler exits quietly when no one subscribes.
            If (Not (Me.IssueEncryptedPreAuthMagTek10CompletedEvent) Is Nothing) Then
                ' The generic async result is unwrapped here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures appear as invokeArgs.Error on the raised event rather than as an
                ' exception.
                RaiseEvent IssueEncryptedPreAuthMagTek10Completed(Me, New IssueEncryptedPreAuthMagTek10CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedP"& _ 
            "reAuthMagTek20", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedPreAuthMagTek20(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' Thirteen values are sent, in the same order as the Magensa20 pre-authorisation but
            ' to the MagTek20 operation; masked tracks and the device serial stand in for a key
            ' serial number.
            Dim results() As Object = Me.Invoke("IssueEncryptedPreAuthMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' Element 0 is the only result; a cast failure throws.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' The convenience overload supplies no user state.
            Me.IssueEncryptedPreAuthMagTek20Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedPreAuthMagTek20Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strMaskTrack1 As String, ByVal strMaskTrack2 As String, ByVal strMaskTrack3 As String, ByVal strDeviceSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' Binding happens once per instance, on the first async call of this operation.
            If (Me.IssueEncryptedPreAuthMagTek20OperationCompleted Is Nothing) Then
                ' The field is pointed at the MagTek20 pre-authorisation handler.
                Me.IssueEncryptedPreAuthMagTek20OperationCompleted = AddressOf Me.OnIssueEncryptedPreAuthMagTek20OperationCompleted
            End If
            ' The call is non-blocking; the 13 values keep the signature order of
            ' IssueEncryptedPreAuthMagTek20.
            Me.InvokeAsync("IssueEncryptedPreAuthMagTek20", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strMaskTrack1, strMaskTrack2, strMaskTrack3, strDeviceSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedPreAuthMagTek20OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The MagTek20 pre-authorisation completion callback.
        ''' </summary>
        Private Sub OnIssueEncryptedPreAuthMagTek20OperationCompleted(ByVal arg As Object)
            ' Nothing happens unless IssueEncryptedPreAuthMagTek20Completed has a handler.
            If (Not (Me.IssueEncryptedPreAuthMagTek20CompletedEvent) Is Nothing) Then
                ' The base-class completion args are extracted here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event carries the full Results array along with Error, Cancelled and
                ' UserState.
                RaiseEvent IssueEncryptedPreAuthMagTek20Completed(Me, New IssueEncryptedPreAuthMagTek20CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedS"& _ 
            "aleIdTech", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedSaleIdTech(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' This sale request has the same 12-value shape as the IdTech pre-authorisation; only
            ' the operation name differs, and that name selects the sale on the service.
            Dim results() As Object = Me.Invoke("IssueEncryptedSaleIdTech", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The sale reply is cast from element 0 to RetailTransactionStatusInfo2.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleIdTechAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' The user state defaults to Nothing for this sale overload.
            Me.IssueEncryptedSaleIdTechAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleIdTechAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack As String, ByVal strDeviceSN As String, ByVal strKSN As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String, ByVal userState As Object)
            ' The IdTech sale callback is bound on first use and kept for later calls.
            If (Me.IssueEncryptedSaleIdTechOperationCompleted Is Nothing) Then
                ' The field holds the delegate to the IdTech sale completion handler.
                Me.IssueEncryptedSaleIdTechOperationCompleted = AddressOf Me.OnIssueEncryptedSaleIdTechOperationCompleted
            End If
            ' The order of the 12 values must follow IssueEncryptedSaleIdTech; the result arrives
            ' via IssueEncryptedSaleIdTechCompleted.
            Me.InvokeAsync("IssueEncryptedSaleIdTech", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack, strDeviceSN, strKSN, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode}, Me.IssueEncryptedSaleIdTechOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The IdTech sale completion runs once per async request.
        ''' </summary>
        Private Sub OnIssueEncryptedSaleIdTechOperationCompleted(ByVal arg As Object)
            ' The reply is dropped when nothing subscribes.
            If (Not (Me.IssueEncryptedSaleIdTechCompletedEvent) Is Nothing) Then
                ' The cast is explicit and throws InvalidCastException on any other argument type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers must check Error and Cancelled before trusting the forwarded Results.
                RaiseEvent IssueEncryptedSaleIdTechCompleted(Me, New IssueEncryptedSaleIdTechCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueEncryptedS"& _ 
            "aleMagensa10", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueEncryptedSaleMagensa10(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String) As RetailTransactionStatusInfo2
            ' The 16-value Magensa10 shape is reused for a sale: encrypted tracks, key serial
            ' number, the MP fields and the cardholder, all in signature order.
            Dim results() As Object = Me.Invoke("IssueEncryptedSaleMagensa10", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode})
            ' The status object comes from the first reply element.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IssueEncryptedSaleMagensa10Async(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strEncTrack1 As String, ByVal strEncTrack2 As String, ByVal strEncTrack3 As String, ByVal strKSN As String, ByVal strMPData As String, ByVal strMPStatus As String, ByVal strCardHolder As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal strEntryMode As String)
            ' This overload forwards with Nothing as user state; completion and cancellation go
            ' through the operation's user-state overload.
            Me.IssueEncryptedSaleMagensa10Async(strName, strSiteId, strKey, strOrderNumber, strAmount, strEncTrack1, strEncTrack2, strEncTrack3, strKSN, strMPData, strMPStatus, strCardHolder, strAllowDuplicates, strRegisterNum, strTransactionId, strEntryMode, Nothing)
        End Sub
        
    End Class
    
End Namespace
