' Calls one remote SOAP operation, CreateTransaction, and defines the data classes that the
' XmlSerializer writes into the request and reads back from the response. TransportService sends
' four arguments in a fixed order and turns the first result into a TransportResponse, either as a
' blocking call or through an async call that raises CreateTransactionCompleted. The request is a
' TransportRequest, which can carry DisplayColors, DisplayOptions and HealthCareAmountDetails
' objects. The response holds keys and an array of Message objects. The client also tracks whether
' UseDefaultCredentials was chosen by the caller or switched on because the endpoint is local, so
' that changing Url can undo only the automatic choice.
Option Strict Off
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.transport
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TransportServiceSoap", [Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class TransportService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion callback for async calls. It is created on the first
        ''' CreateTransactionAsync call and reused for every later one, so the same delegate is
        ''' handed to InvokeAsync each time.
        ''' </summary>
        Private CreateTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. False means credentials were switched on only because the endpoint
        ''' looked local, so the Url setter may switch them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings. Me.Url resolves to the shadowing property
        ''' below, so even this first assignment runs its credential check. At that point the base
        ''' URL is still unset, so the check returns false and credentials are not changed.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.PM_net_merchantware_transport_TransportService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which marks the flag explicit. The next
                ' line must come after it to reset the flag to false. Swapping the two lines would
                ' leave the flag true, and a later move to a remote Url would keep the
                ' credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to true straight away, so no later Url
                ' change will ever clear UseDefaultCredentials automatically.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows rather than Overrides, so this setter runs only when the caller's
        ''' reference is typed as TransportService. Assigning Url through a base-class reference
        ''' bypasses the credential logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writing through MyBase keeps the flag false. The setter never switches
                    ' credentials back on, so going back to a local URL after this leaves them
                    ' off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored after the check, because the check has to compare the old
                ' value held in MyBase.Url against the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even one that repeats the current value, counts as
        ''' an explicit choice and stops the Url setter from changing credentials afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once for each CreateTransactionAsync call when it finishes, fails or is
        ''' cancelled, carrying the userState that was passed in.
        ''' </summary>
        Public Event CreateTransactionCompleted As CreateTransactionCompletedEventHandler
        
        ''' <summary>
        ''' The action URI and both namespaces must match the service binding exactly.
        ''' Document/literal wrapped style puts the four arguments as child elements of a single
        ''' CreateTransaction wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://transport.merchantware.net/v4/CreateTransaction", RequestNamespace:="http://transport.merchantware.net/v4/", ResponseNamespace:="http://transport.merchantware.net/v4/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTransaction(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal request As TransportRequest) As TransportResponse
            ' The array order must match the parameter order, because Invoke maps values to
            ' parameters by position. The call blocks until the reply arrives, and a SOAP fault
            ' from the service surfaces as a SoapException instead of a result.
            Dim results() As Object = Me.Invoke("CreateTransaction", New Object() {merchantName, merchantSiteId, merchantKey, request})
            ' With the wrapped style the return value is the first element of the results array,
            ' so the cast is to TransportResponse.
            Return CType(results(0),TransportResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with no userState.
        ''' </summary>
        Public Overloads Sub CreateTransactionAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal request As TransportRequest)
            Me.CreateTransactionAsync(merchantName, merchantSiteId, merchantKey, request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns at once. Completion is reported through
        ''' OnCreateTransactionOperationCompleted and then the CreateTransactionCompleted event.
        ''' </summary>
        Public Overloads Sub CreateTransactionAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal request As TransportRequest, ByVal userState As Object)
            ' Lazy creation of the callback, so the delegate is built only when an async call is
            ' actually made.
            If (Me.CreateTransactionOperationCompleted Is Nothing) Then
                Me.CreateTransactionOperationCompleted = AddressOf Me.OnCreateTransactionOperationCompleted
            End If
            ' The argument order here must match the synchronous CreateTransaction, since both
            ' describe the same SOAP operation. The userState is handed back unchanged in the
            ' completion event args.
            Me.InvokeAsync("CreateTransaction", New Object() {merchantName, merchantSiteId, merchantKey, request}, Me.CreateTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs supplied by the base class when the async invoke
        ''' finishes.
        ''' </summary>
        Private Sub OnCreateTransactionOperationCompleted(ByVal arg As Object)
            ' CreateTransactionCompletedEvent is the hidden backing field Visual Basic creates for
            ' the event. Testing it for Nothing skips building event args when no handler is
            ' attached.
            If (Not (Me.CreateTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through unchanged. Results is kept
                ' raw, and the event args cast it only when Result is read.
                RaiseEvent CreateTransactionCompleted(Me, New CreateTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base method only so it can be called through this type. The base class finds
        ''' the pending call by the userState given to CreateTransactionAsync.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local: the host must be the literal name localhost
        ''' in any letter case, and the port must be 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty return false before any Uri is built, so an unset URL never
            ' counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw, and the exception passes
            ' up through the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for CreateTransaction. Each property becomes an element in the service
    ''' namespace. String and object properties left as Nothing are left out of the XML, while the
    ''' Decimal and Boolean properties are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class TransportRequest
        
        Private transactionTypeField As String
        
        ''' <summary>
        ''' Defaults to 0 and is always serialized, so an Amount that was never set goes out as zero
        ''' instead of being left out.
        ''' </summary>
        Private amountField As Decimal
        
        Private clerkIdField As String
        
        Private orderNumberField As String
        
        Private dbaField As String
        
        Private softwareNameField As String
        
        Private softwareVersionField As String
        
        Private addressLine1Field As String
        
        Private zipField As String
        
        Private cardholderField As String
        
        Private logoLocationField As String
        
        Private redirectLocationField As String
        
        Private transactionIdField As String
        
        ''' <summary>
        ''' Defaults to False and is always written, so the element is present even when the caller
        ''' never set it.
        ''' </summary>
        Private forceDuplicateField As Boolean
        
        Private customerCodeField As String
        
        Private poNumberField As String
        
        ''' <summary>
        ''' Like Amount, this is always sent, and it is 0 when unset.
        ''' </summary>
        Private taxAmountField As Decimal
        
        ''' <summary>
        ''' Optional nested object. When it is Nothing, the whole DisplayColors element is left out
        ''' of the request.
        ''' </summary>
        Private displayColorsField As DisplayColors
        
        ''' <summary>
        ''' Optional nested object, left out of the XML when Nothing. When present, all of its flags
        ''' are written.
        ''' </summary>
        Private displayOptionsField As DisplayOptions
        
        ''' <summary>
        ''' Its type is defined outside this document, so how it serializes depends on that
        ''' declaration.
        ''' </summary>
        Private entryModeField As EntryMode
        
        Private authorizationCodeField As String
        
        Private terminalIdField As String
        
        ''' <summary>
        ''' Optional nested amounts. When present, all six of its decimal values are written,
        ''' including any that are zero.
        ''' </summary>
        Private healthCareAmountDetailsField As HealthCareAmountDetails
        
        Public Property TransactionType() As String
            Get
                Return Me.transactionTypeField
            End Get
            Set
                Me.transactionTypeField = value
            End Set
        End Property
        
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property ClerkId() As String
            Get
                Return Me.clerkIdField
            End Get
            Set
                Me.clerkIdField = value
            End Set
        End Property
        
        Public Property OrderNumber() As String
            Get
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        Public Property Dba() As String
            Get
                Return Me.dbaField
            End Get
            Set
                Me.dbaField = value
            End Set
        End Property
        
        Public Property SoftwareName() As String
            Get
                Return Me.softwareNameField
            End Get
            Set
                Me.softwareNameField = value
            End Set
        End Property
        
        Public Property SoftwareVersion() As String
            Get
                Return Me.softwareVersionField
            End Get
            Set
                Me.softwareVersionField = value
            End Set
        End Property
        
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        Public Property Cardholder() As String
            Get
                Return Me.cardholderField
            End Get
            Set
                Me.cardholderField = value
            End Set
        End Property
        
        Public Property LogoLocation() As String
            Get
                Return Me.logoLocationField
            End Get
            Set
                Me.logoLocationField = value
            End Set
        End Property
        
        Public Property RedirectLocation() As String
            Get
                Return Me.redirectLocationField
            End Get
            Set
                Me.redirectLocationField = value
            End Set
        End Property
        
        Public Property TransactionId() As String
            Get
                Return Me.transactionIdField
            End Get
            Set
                Me.transactionIdField = value
            End Set
        End Property
        
        Public Property ForceDuplicate() As Boolean
            Get
                Return Me.forceDuplicateField
            End Get
            Set
                Me.forceDuplicateField = value
            End Set
        End Property
        
        Public Property CustomerCode() As String
            Get
                Return Me.customerCodeField
            End Get
            Set
                Me.customerCodeField = value
            End Set
        End Property
        
        Public Property PoNumber() As String
            Get
                Return Me.poNumberField
            End Get
            Set
                Me.poNumberField = value
            End Set
        End Property
        
        Public Property TaxAmount() As Decimal
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
            End Set
        End Property
        
        Public Property DisplayColors() As DisplayColors
            Get
                Return Me.displayColorsField
            End Get
            Set
                Me.displayColorsField = value
            End Set
        End Property
        
        Public Property DisplayOptions() As DisplayOptions
            Get
                Return Me.displayOptionsField
            End Get
            Set
                Me.displayOptionsField = value
            End Set
        End Property
        
        Public Property EntryMode() As EntryMode
            Get
                Return Me.entryModeField
            End Get
            Set
                Me.entryModeField = value
            End Set
        End Property
        
        Public Property AuthorizationCode() As String
            Get
                Return Me.authorizationCodeField
            End Get
            Set
                Me.authorizationCodeField = value
            End Set
        End Property
        
        Public Property TerminalId() As String
            Get
                Return Me.terminalIdField
            End Get
            Set
                Me.terminalIdField = value
            End Set
        End Property
        
        Public Property HealthCareAmountDetails() As HealthCareAmountDetails
            Get
                Return Me.healthCareAmountDetailsField
            End Get
            Set
                Me.healthCareAmountDetailsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Optional colour settings sent inside TransportRequest. Every property is a string that is
    ''' passed through without any checking here, and properties left as Nothing are left out of the
    ''' XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class DisplayColors
        
        Private screenBackgroundColorField As String
        
        Private containerBackgroundColorField As String
        
        Private containerFontColorField As String
        
        Private containerHelpFontColorField As String
        
        Private containerBorderColorField As String
        
        Private logoBackgroundColorField As String
        
        Private logoBorderColorField As String
        
        Private tooltipBackgroundColorField As String
        
        Private tooltipBorderColorField As String
        
        Private tooltipFontColorField As String
        
        Private textboxBackgroundColorField As String
        
        Private textboxBorderColorField As String
        
        Private textboxFocusBackgroundColorField As String
        
        Private textboxFocusBorderColorField As String
        
        Private textboxFontColorField As String
        
        Public Property ScreenBackgroundColor() As String
            Get
                Return Me.screenBackgroundColorField
            End Get
            Set
                Me.screenBackgroundColorField = value
            End Set
        End Property
        
        Public Property ContainerBackgroundColor() As String
            Get
                Return Me.containerBackgroundColorField
            End Get
            Set
                Me.containerBackgroundColorField = value
            End Set
        End Property
        
        Public Property ContainerFontColor() As String
            Get
                Return Me.containerFontColorField
            End Get
            Set
                Me.containerFontColorField = value
            End Set
        End Property
        
        Public Property ContainerHelpFontColor() As String
            Get
                Return Me.containerHelpFontColorField
            End Get
            Set
                Me.containerHelpFontColorField = value
            End Set
        End Property
        
        Public Property ContainerBorderColor() As String
            Get
                Return Me.containerBorderColorField
            End Get
            Set
                Me.containerBorderColorField = value
            End Set
        End Property
        
        Public Property LogoBackgroundColor() As String
            Get
                Return Me.logoBackgroundColorField
            End Get
            Set
                Me.logoBackgroundColorField = value
            End Set
        End Property
        
        Public Property LogoBorderColor() As String
            Get
                Return Me.logoBorderColorField
            End Get
            Set
                Me.logoBorderColorField = value
            End Set
        End Property
        
        Public Property TooltipBackgroundColor() As String
            Get
                Return Me.tooltipBackgroundColorField
            End Get
            Set
                Me.tooltipBackgroundColorField = value
            End Set
        End Property
        
        Public Property TooltipBorderColor() As String
            Get
                Return Me.tooltipBorderColorField
            End Get
            Set
                Me.tooltipBorderColorField = value
            End Set
        End Property
        
        Public Property TooltipFontColor() As String
            Get
                Return Me.tooltipFontColorField
            End Get
            Set
                Me.tooltipFontColorField = value
            End Set
        End Property
        
        Public Property TextboxBackgroundColor() As String
            Get
                Return Me.textboxBackgroundColorField
            End Get
            Set
                Me.textboxBackgroundColorField = value
            End Set
        End Property
        
        Public Property TextboxBorderColor() As String
            Get
                Return Me.textboxBorderColorField
            End Get
            Set
                Me.textboxBorderColorField = value
            End Set
        End Property
        
        Public Property TextboxFocusBackgroundColor() As String
            Get
                Return Me.textboxFocusBackgroundColorField
            End Get
            Set
                Me.textboxFocusBackgroundColorField = value
            End Set
        End Property
        
        Public Property TextboxFocusBorderColor() As String
            Get
                Return Me.textboxFocusBorderColorField
            End Get
            Set
                Me.textboxFocusBorderColorField = value
            End Set
        End Property
        
        Public Property TextboxFontColor() As String
            Get
                Return Me.textboxFontColorField
            End Get
            Set
                Me.textboxFontColorField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of TransportResponse.Messages, pairing a Field string with an Information string.
    ''' The deserializer fills it from the response, and this class adds no behaviour of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class Message
        
        Private fieldField As String
        
        Private informationField As String
        
        Public Property Field() As String
            Get
                Return Me.fieldField
            End Get
            Set
                Me.fieldField = value
            End Set
        End Property
        
        Public Property Information() As String
            Get
                Return Me.informationField
            End Get
            Set
                Me.informationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of CreateTransaction, built by the XmlSerializer from the first element of the
    ''' results array. Its properties are whatever the service returned and are not checked here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class TransportResponse
        
        Private transportKeyField As String
        
        Private validationKeyField As String
        
        ''' <summary>
        ''' Holds the deserialized message list. It stays Nothing when the response has no Messages
        ''' element, so callers need to handle Nothing as well as an empty array.
        ''' </summary>
        Private messagesField() As Message
        
        Public Property TransportKey() As String
            Get
                Return Me.transportKeyField
            End Get
            Set
                Me.transportKeyField = value
            End Set
        End Property
        
        Public Property ValidationKey() As String
            Get
                Return Me.validationKeyField
            End Get
            Set
                Me.validationKeyField = value
            End Set
        End Property
        
        Public Property Messages() As Message()
            Get
                Return Me.messagesField
            End Get
            Set
                Me.messagesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Optional breakdown of amounts inside TransportRequest. All six values are Decimal, default
    ''' to 0 and are always serialized. Nothing here checks that HealthCareTotalAmount relates to
    ''' the other five.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class HealthCareAmountDetails
        
        Private copayAmountField As Decimal
        
        Private clinicalAmountField As Decimal
        
        Private dentalAmountField As Decimal
        
        Private healthCareTotalAmountField As Decimal
        
        Private prescriptionAmountField As Decimal
        
        Private visionAmountField As Decimal
        
        Public Property CopayAmount() As Decimal
            Get
                Return Me.copayAmountField
            End Get
            Set
                Me.copayAmountField = value
            End Set
        End Property
        
        Public Property ClinicalAmount() As Decimal
            Get
                Return Me.clinicalAmountField
            End Get
            Set
                Me.clinicalAmountField = value
            End Set
        End Property
        
        Public Property DentalAmount() As Decimal
            Get
                Return Me.dentalAmountField
            End Get
            Set
                Me.dentalAmountField = value
            End Set
        End Property
        
        Public Property HealthCareTotalAmount() As Decimal
            Get
                Return Me.healthCareTotalAmountField
            End Get
            Set
                Me.healthCareTotalAmountField = value
            End Set
        End Property
        
        Public Property PrescriptionAmount() As Decimal
            Get
                Return Me.prescriptionAmountField
            End Get
            Set
                Me.prescriptionAmountField = value
            End Set
        End Property
        
        Public Property VisionAmount() As Decimal
            Get
                Return Me.visionAmountField
            End Get
            Set
                Me.visionAmountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Optional display flags sent inside TransportRequest. Each Boolean defaults to False and is
    ''' always written, so an instance that is present but untouched sends every flag as false.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://transport.merchantware.net/v4/")>  _
    Public Class DisplayOptions
        
        Private alignLeftField As Boolean
        
        Private noCardNumberMaskField As Boolean
        
        Private hideDetailsField As Boolean
        
        Private hideDowngradeMessageField As Boolean
        
        Private hideMessageField As Boolean
        
        Private hideTooltipsField As Boolean
        
        Private useNativeButtonsField As Boolean
        
        Public Property AlignLeft() As Boolean
            Get
                Return Me.alignLeftField
            End Get
            Set
                Me.alignLeftField = value
            End Set
        End Property
        
        Public Property NoCardNumberMask() As Boolean
            Get
                Return Me.noCardNumberMaskField
            End Get
            Set
                Me.noCardNumberMaskField = value
            End Set
        End Property
        
        Public Property HideDetails() As Boolean
            Get
                Return Me.hideDetailsField
            End Get
            Set
                Me.hideDetailsField = value
            End Set
        End Property
        
        Public Property HideDowngradeMessage() As Boolean
            Get
                Return Me.hideDowngradeMessageField
            End Get
            Set
                Me.hideDowngradeMessageField = value
            End Set
        End Property
        
        Public Property HideMessage() As Boolean
            Get
                Return Me.hideMessageField
            End Get
            Set
                Me.hideMessageField = value
            End Set
        End Property
        
        Public Property HideTooltips() As Boolean
            Get
                Return Me.hideTooltipsField
            End Get
            Set
                Me.hideTooltipsField = value
            End Set
        End Property
        
        Public Property UseNativeButtons() As Boolean
            Get
                Return Me.useNativeButtonsField
            End Get
            Set
                Me.useNativeButtonsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for CreateTransactionCompleted. It keeps the raw results array, and the Result
    ''' property turns it into a TransportResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results from the async invoke. The first element is the TransportResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as OnCreateTransactionOperationCompleted,
        ''' can create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result after a failed or cancelled call throws instead of returning, so handlers
        ''' should check Error and Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As TransportResponse
            Get
                ' The base method throws InvalidOperationException if the call was cancelled, or a
                ' TargetInvocationException wrapping Error if it failed. This must come before the
                ' cast, because results may not hold a response in those cases.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TransportResponse)
            End Get
        End Property
    End Class
    
End Namespace
