' Sends each call to a remote SOAP endpoint whose address comes from application settings, passing
' the inherited Invoke or InvokeAsync the operation name and an object array of arguments in
' declared order. Blocking methods cast element 0 of the reply array to the declared type. Async
' overloads register one reusable callback per operation, and that callback converts the base
' class's InvokeCompletedEventArgs into the matching Completed event. State shared across calls is
' the URL, the credential choice, the lazily built callbacks and the flag recording whether
' credentials were chosen by the caller. The constructor, the shadowed Url and
' UseDefaultCredentials properties and IsLocalFileSystemWebService together decide whether the
' current user's default credentials go with requests to a localhost address.
Option Strict On
Option Explicit On



''' <summary>
''' SOAP client for the cash-flow service. Every operation exists as a blocking call and as an
''' event-based async pair. All operations except SayHelloWelmeviaTazrim take a token and return
''' raw XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IWelmeviaTazrimService", [Namespace]:="http://tempuri.org/")>  _
Public Class WelmeviaTazrimService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for the async SayHelloWelmeviaTazrim call, built on first use and reused
    ''' by every later call. The other callback fields below follow the same pattern, each for its
    ''' own operation.
    ''' </summary>
    Private SayHelloWelmeviaTazrimOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaCustomerDocumentsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaCustomerDocumentsByTypeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaSuppliersOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaCustomersOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaBankOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Kept apart from the WelmeviaBankOpenJournals callback so each operation raises only its own
    ''' Completed event.
    ''' </summary>
    Private WelmeviaBankOpenJournals2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaCheckOpenJournalsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaCashBoxReportOperationCompleted As System.Threading.SendOrPostCallback
    
    Private WelmeviaDepositCashBoxReportOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the credential choice is fixed, either by the caller or by the constructor for a
    ''' non-local URL. While False, the Url setter may still turn default credentials off when the
    ''' address moves away from localhost.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' Assigning through Me.Url runs the shadowed setter, so the endpoint starts as the value
        ' in the application's settings and can be replaced later by assigning Url.
        Me.Url = Global.WindowsApplication1.Quadaza.My.MySettings.Default.WindowsApplication1_Quadaza_QuadazaWebAPIService
        ' A localhost address on port 1024 or above, such as localhost:8080, gets the current
        ' user's default credentials.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Must come after the line above, because the shadowed UseDefaultCredentials setter
            ' sets the flag to True. Resetting it marks this choice as automatic, so a later move
            ' to a remote Url can undo it.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' Any other address keeps the base default and locks it, so the Url setter never
            ' changes credentials for this instance.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' Default credentials are dropped only when all three tests hold: the current address
            ' is local, the choice is still automatic, and the new address is not local. Moving
            ' from localhost:8080 to a remote host turns them off. A remote-to-remote change, or
            ' any change after the caller set UseDefaultCredentials, leaves them as they are.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly so the flag stays False; going through
                ' Me.UseDefaultCredentials would mark the choice as explicit.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored only after the test, because the test must still see the old address in
            ' MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Any assignment, even one that repeats the current value, counts as explicit and
            ' stops the Url setter from changing credentials afterwards.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event SayHelloWelmeviaTazrimCompleted As SayHelloWelmeviaTazrimCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaCustomerDocumentsCompleted As WelmeviaCustomerDocumentsCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaCustomerDocumentsByTypeCompleted As WelmeviaCustomerDocumentsByTypeCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaSuppliersOpenJournalsCompleted As WelmeviaSuppliersOpenJournalsCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaCustomersOpenJournalsCompleted As WelmeviaCustomersOpenJournalsCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaBankOpenJournalsCompleted As WelmeviaBankOpenJournalsCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaBankOpenJournals2Completed As WelmeviaBankOpenJournals2CompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaCheckOpenJournalsCompleted As WelmeviaCheckOpenJournalsCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaCashBoxReportCompleted As WelmeviaCashBoxReportCompletedEventHandler
    
    '''<remarks/>
    Public Event WelmeviaDepositCashBoxReportCompleted As WelmeviaDepositCashBoxReportCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/SayHelloWelmeviaTazrim", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SayHelloWelmeviaTazrim(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal name As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
        ' Invoke serializes the name into a wrapped, literal SOAP request under the operation's
        ' namespace, posts it to Url and blocks. HTTP and SOAP faults are thrown from here rather
        ' than returned.
        Dim results() As Object = Me.Invoke("SayHelloWelmeviaTazrim", New Object() {name})
        ' Element 0 holds the return value; because the reply element is nillable, a nil reply
        ' yields Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub SayHelloWelmeviaTazrimAsync(ByVal name As String)
        ' Passes Nothing as userState, so the completion event carries no caller state and
        ' CancelAsync gets no distinct value to pick this call by.
        Me.SayHelloWelmeviaTazrimAsync(name, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SayHelloWelmeviaTazrimAsync(ByVal name As String, ByVal userState As Object)
        ' The delegate is created once and kept in its field, so repeated async calls reuse one
        ' callback instead of making a new one each time.
        If (Me.SayHelloWelmeviaTazrimOperationCompleted Is Nothing) Then
            Me.SayHelloWelmeviaTazrimOperationCompleted = AddressOf Me.OnSayHelloWelmeviaTazrimOperationCompleted
        End If
        ' InvokeAsync returns at once. The callback later runs through the synchronization context
        ' captured when the call began, which in Windows Forms is the UI thread if the call
        ' started there.
        Me.InvokeAsync("SayHelloWelmeviaTazrim", New Object() {name}, Me.SayHelloWelmeviaTazrimOperationCompleted, userState)
    End Sub
    
    Private Sub OnSayHelloWelmeviaTazrimOperationCompleted(ByVal arg As Object)
        ' SayHelloWelmeviaTazrimCompletedEvent is the backing field Visual Basic creates for the
        ' event. It is Nothing when there are no subscribers, and the result is then dropped
        ' without building event args.
        If (Not (Me.SayHelloWelmeviaTazrimCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged; a failed async call
            ' arrives here with Error set instead of throwing.
            RaiseEvent SayHelloWelmeviaTazrimCompleted(Me, New SayHelloWelmeviaTazrimCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaCustomerDocuments", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaCustomerDocuments(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' The token is a nillable element, so Nothing is sent as an explicit nil element rather
        ' than being left out of the request.
        Dim results() As Object = Me.Invoke("WelmeviaCustomerDocuments", New Object() {token})
        ' Option Strict requires the explicit cast from Object; a reply element of any other type
        ' would throw InvalidCastException here.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCustomerDocumentsAsync(ByVal token As String)
        ' Same single-token request as the overload below, with no caller state attached.
        Me.WelmeviaCustomerDocumentsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCustomerDocumentsAsync(ByVal token As String, ByVal userState As Object)
        ' Lazy creation as in the SayHello pair; only this operation's callback field is touched.
        If (Me.WelmeviaCustomerDocumentsOperationCompleted Is Nothing) Then
            Me.WelmeviaCustomerDocumentsOperationCompleted = AddressOf Me.OnWelmeviaCustomerDocumentsOperationCompleted
        End If
        ' The argument array must match the synchronous method's parameters in number and order,
        ' here just the token.
        Me.InvokeAsync("WelmeviaCustomerDocuments", New Object() {token}, Me.WelmeviaCustomerDocumentsOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaCustomerDocumentsOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the completed call is silently discarded.
        If (Not (Me.WelmeviaCustomerDocumentsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args are built from the base class's results array; element 0 is the XML
            ' reply.
            RaiseEvent WelmeviaCustomerDocumentsCompleted(Me, New WelmeviaCustomerDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaCustomerDocumentsByType", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaCustomerDocumentsByType(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal documentType As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal documentTypeSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' documentTypeSpecified is not sent itself, since it carries XmlIgnore. Under the
        ' serializer's Specified convention, it decides whether documentType goes into the
        ' request. For example, documentType 3 with False sends only the token, which differs from
        ' sending any number.
        Dim results() As Object = Me.Invoke("WelmeviaCustomerDocumentsByType", New Object() {token, documentType, documentTypeSpecified})
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCustomerDocumentsByTypeAsync(ByVal token As String, ByVal documentType As Integer, ByVal documentTypeSpecified As Boolean)
        ' Async callers must also pass True for the flag, or documentType is left out of the
        ' request.
        Me.WelmeviaCustomerDocumentsByTypeAsync(token, documentType, documentTypeSpecified, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCustomerDocumentsByTypeAsync(ByVal token As String, ByVal documentType As Integer, ByVal documentTypeSpecified As Boolean, ByVal userState As Object)
        ' Like the other callback fields, this one is assigned once and never cleared.
        If (Me.WelmeviaCustomerDocumentsByTypeOperationCompleted Is Nothing) Then
            Me.WelmeviaCustomerDocumentsByTypeOperationCompleted = AddressOf Me.OnWelmeviaCustomerDocumentsByTypeOperationCompleted
        End If
        ' The three values go in the same order as in the synchronous method; reordering the array
        ' would pair values with the wrong request elements.
        Me.InvokeAsync("WelmeviaCustomerDocumentsByType", New Object() {token, documentType, documentTypeSpecified}, Me.WelmeviaCustomerDocumentsByTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaCustomerDocumentsByTypeOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, nothing happens on completion, including when the call failed.
        If (Not (Me.WelmeviaCustomerDocumentsByTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A server fault for an unexpected documentType reaches handlers through the Error
            ' argument, not as an exception.
            RaiseEvent WelmeviaCustomerDocumentsByTypeCompleted(Me, New WelmeviaCustomerDocumentsByTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaSuppliersOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaSuppliersOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' Same single-token request as WelmeviaCustomerDocuments; only the operation name and SOAP
        ' action differ.
        Dim results() As Object = Me.Invoke("WelmeviaSuppliersOpenJournals", New Object() {token})
        ' The service's XML reply is returned as is; any parsing is left to the caller.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaSuppliersOpenJournalsAsync(ByVal token As String)
        ' Without userState, handlers cannot tell overlapping suppliers calls apart.
        Me.WelmeviaSuppliersOpenJournalsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaSuppliersOpenJournalsAsync(ByVal token As String, ByVal userState As Object)
        ' The callback is kept per operation, so this event never fires for another operation's
        ' reply.
        If (Me.WelmeviaSuppliersOpenJournalsOperationCompleted Is Nothing) Then
            Me.WelmeviaSuppliersOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaSuppliersOpenJournalsOperationCompleted
        End If
        ' The string passed here must equal the method name Invoke uses, so that the
        ' SoapDocumentMethod attribute of the synchronous method is found.
        Me.InvokeAsync("WelmeviaSuppliersOpenJournals", New Object() {token}, Me.WelmeviaSuppliersOpenJournalsOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaSuppliersOpenJournalsOperationCompleted(ByVal arg As Object)
        ' Skips building event args when nobody listens.
        If (Not (Me.WelmeviaSuppliersOpenJournalsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState is handed back exactly as passed to the async call, so callers can match
            ' replies to requests.
            RaiseEvent WelmeviaSuppliersOpenJournalsCompleted(Me, New WelmeviaSuppliersOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaCustomersOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaCustomersOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' Token-only request; the reply element is nillable and may come back as Nothing.
        Dim results() As Object = Me.Invoke("WelmeviaCustomersOpenJournals", New Object() {token})
        ' Callers should check for Nothing before reading the element.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCustomersOpenJournalsAsync(ByVal token As String)
        ' The two-argument overload does the work; this one only supplies Nothing as state.
        Me.WelmeviaCustomersOpenJournalsAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCustomersOpenJournalsAsync(ByVal token As String, ByVal userState As Object)
        ' Checking for Nothing first means the delegate is bound at most once per client instance.
        If (Me.WelmeviaCustomersOpenJournalsOperationCompleted Is Nothing) Then
            Me.WelmeviaCustomersOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaCustomersOpenJournalsOperationCompleted
        End If
        ' Runs on a background request; the client instance should not be shared across threads
        ' while calls are pending.
        Me.InvokeAsync("WelmeviaCustomersOpenJournals", New Object() {token}, Me.WelmeviaCustomersOpenJournalsOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaCustomersOpenJournalsOperationCompleted(ByVal arg As Object)
        ' The backing field is Nothing until a handler is added with AddHandler or Handles.
        If (Not (Me.WelmeviaCustomersOpenJournalsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled is True when the call was stopped through CancelAsync with matching state.
            RaiseEvent WelmeviaCustomersOpenJournalsCompleted(Me, New WelmeviaCustomersOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaBankOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaBankOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal BankAccountId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal BankAccountIdSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' BankAccountId reaches the service only when BankAccountIdSpecified is True. With (token,
        ' 0, False), the request carries no account element at all, which is not the same as
        ' sending account 0.
        Dim results() As Object = Me.Invoke("WelmeviaBankOpenJournals", New Object() {token, BankAccountId, BankAccountIdSpecified})
        ' A nil reply yields Nothing rather than an empty element.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaBankOpenJournalsAsync(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean)
        ' The Specified flag is passed through unchanged, so the same omission rule applies to
        ' async calls.
        Me.WelmeviaBankOpenJournalsAsync(token, BankAccountId, BankAccountIdSpecified, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaBankOpenJournalsAsync(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean, ByVal userState As Object)
        ' Separate from the WelmeviaBankOpenJournals2 callback, even though both take identical
        ' arguments.
        If (Me.WelmeviaBankOpenJournalsOperationCompleted Is Nothing) Then
            Me.WelmeviaBankOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaBankOpenJournalsOperationCompleted
        End If
        ' Argument order is token, account id, then flag, matching the synchronous signature.
        Me.InvokeAsync("WelmeviaBankOpenJournals", New Object() {token, BankAccountId, BankAccountIdSpecified}, Me.WelmeviaBankOpenJournalsOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaBankOpenJournalsOperationCompleted(ByVal arg As Object)
        ' No subscriber means no event args are built and the reply is lost.
        If (Not (Me.WelmeviaBankOpenJournalsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the reply through these event args, not through a return value.
            RaiseEvent WelmeviaBankOpenJournalsCompleted(Me, New WelmeviaBankOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaBankOpenJournals2", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaBankOpenJournals2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal BankAccountId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal BankAccountIdSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' Takes the same parameters as WelmeviaBankOpenJournals but calls a separate service
        ' operation. The two are not interchangeable, because each name must match its own
        ' SOAP action.
        Dim results() As Object = Me.Invoke("WelmeviaBankOpenJournals2", New Object() {token, BankAccountId, BankAccountIdSpecified})
        ' Element 0 is the XML reply for this separate operation, cast exactly as in the first
        ' bank variant.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaBankOpenJournals2Async(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean)
        ' Forwards with Nothing as userState, like every other short overload.
        Me.WelmeviaBankOpenJournals2Async(token, BankAccountId, BankAccountIdSpecified, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaBankOpenJournals2Async(ByVal token As String, ByVal BankAccountId As Integer, ByVal BankAccountIdSpecified As Boolean, ByVal userState As Object)
        ' Has its own field, so the two bank variants never trigger each other's events.
        If (Me.WelmeviaBankOpenJournals2OperationCompleted Is Nothing) Then
            Me.WelmeviaBankOpenJournals2OperationCompleted = AddressOf Me.OnWelmeviaBankOpenJournals2OperationCompleted
        End If
        ' The operation name here selects the second bank operation's SOAP action; using the first
        ' variant's name would call that operation instead.
        Me.InvokeAsync("WelmeviaBankOpenJournals2", New Object() {token, BankAccountId, BankAccountIdSpecified}, Me.WelmeviaBankOpenJournals2OperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaBankOpenJournals2OperationCompleted(ByVal arg As Object)
        ' Checks this event's own backing field, not the first bank variant's.
        If (Not (Me.WelmeviaBankOpenJournals2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Completion is reported only through the WelmeviaBankOpenJournals2Completed event.
            RaiseEvent WelmeviaBankOpenJournals2Completed(Me, New WelmeviaBankOpenJournals2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaCheckOpenJournals", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaCheckOpenJournals(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, ByVal CheckAccountId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal CheckAccountIdSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' CheckAccountId follows the same Specified rule: with CheckAccountIdSpecified False, the
        ' id is not sent whatever its value.
        Dim results() As Object = Me.Invoke("WelmeviaCheckOpenJournals", New Object() {token, CheckAccountId, CheckAccountIdSpecified})
        ' Cast as in the other XML operations; Nothing is returned unchanged.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCheckOpenJournalsAsync(ByVal token As String, ByVal CheckAccountId As Integer, ByVal CheckAccountIdSpecified As Boolean)
        ' Remember to pass True for the Specified flag when an account id is meant to be sent.
        Me.WelmeviaCheckOpenJournalsAsync(token, CheckAccountId, CheckAccountIdSpecified, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCheckOpenJournalsAsync(ByVal token As String, ByVal CheckAccountId As Integer, ByVal CheckAccountIdSpecified As Boolean, ByVal userState As Object)
        ' Bound on first use and reused for every later check call.
        If (Me.WelmeviaCheckOpenJournalsOperationCompleted Is Nothing) Then
            Me.WelmeviaCheckOpenJournalsOperationCompleted = AddressOf Me.OnWelmeviaCheckOpenJournalsOperationCompleted
        End If
        ' Three arguments in synchronous order; the flag only controls serialization and is not
        ' sent itself.
        Me.InvokeAsync("WelmeviaCheckOpenJournals", New Object() {token, CheckAccountId, CheckAccountIdSpecified}, Me.WelmeviaCheckOpenJournalsOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaCheckOpenJournalsOperationCompleted(ByVal arg As Object)
        ' Without a handler, the reply is dropped.
        If (Not (Me.WelmeviaCheckOpenJournalsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Error argument carries transport or SOAP faults for this call.
            RaiseEvent WelmeviaCheckOpenJournalsCompleted(Me, New WelmeviaCheckOpenJournalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaCashBoxReport", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaCashBoxReport(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' Token-only request for the cash-box report, returned as the raw reply element.
        Dim results() As Object = Me.Invoke("WelmeviaCashBoxReport", New Object() {token})
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCashBoxReportAsync(ByVal token As String)
        ' Convenience overload without caller state.
        Me.WelmeviaCashBoxReportAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaCashBoxReportAsync(ByVal token As String, ByVal userState As Object)
        ' Lazily creates the delegate once per client instance.
        If (Me.WelmeviaCashBoxReportOperationCompleted Is Nothing) Then
            Me.WelmeviaCashBoxReportOperationCompleted = AddressOf Me.OnWelmeviaCashBoxReportOperationCompleted
        End If
        ' Shares nothing with the deposit report except the base class; each has its own callback
        ' and event.
        Me.InvokeAsync("WelmeviaCashBoxReport", New Object() {token}, Me.WelmeviaCashBoxReportOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaCashBoxReportOperationCompleted(ByVal arg As Object)
        ' Event args are built only when a handler is attached.
        If (Not (Me.WelmeviaCashBoxReportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Reply, error, cancellation and caller state are handed over as received.
            RaiseEvent WelmeviaCashBoxReportCompleted(Me, New WelmeviaCashBoxReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://api.quadaza.co.il/IWelmeviaTazrimService/WelmeviaDepositCashBoxReport", RequestNamespace:="http://api.quadaza.co.il", ResponseNamespace:="http://api.quadaza.co.il", Use:=System.Web.[Services].Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WelmeviaDepositCashBoxReport(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> System.Xml.XmlElement
        ' Deposit cash-box report. This is a separate operation from WelmeviaCashBoxReport,
        ' with its own SOAP action.
        Dim results() As Object = Me.Invoke("WelmeviaDepositCashBoxReport", New Object() {token})
        ' As in the other XML operations, element 0 of the reply array is the result.
        Return CType(results(0),System.Xml.XmlElement)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WelmeviaDepositCashBoxReportAsync(ByVal token As String)
        ' Passes Nothing as state, so a handler shared with other calls cannot identify this one.
        Me.WelmeviaDepositCashBoxReportAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WelmeviaDepositCashBoxReportAsync(ByVal token As String, ByVal userState As Object)
        ' The last of the per-operation callbacks, created on first use.
        If (Me.WelmeviaDepositCashBoxReportOperationCompleted Is Nothing) Then
            Me.WelmeviaDepositCashBoxReportOperationCompleted = AddressOf Me.OnWelmeviaDepositCashBoxReportOperationCompleted
        End If
        ' Completes through OnWelmeviaDepositCashBoxReportOperationCompleted on the captured
        ' synchronization context.
        Me.InvokeAsync("WelmeviaDepositCashBoxReport", New Object() {token}, Me.WelmeviaDepositCashBoxReportOperationCompleted, userState)
    End Sub
    
    Private Sub OnWelmeviaDepositCashBoxReportOperationCompleted(ByVal arg As Object)
        ' Checks the deposit report's own event backing field.
        If (Not (Me.WelmeviaDepositCashBoxReportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The deposit report's event args receive the same four values as every other
            ' operation.
            RaiseEvent WelmeviaDepositCashBoxReportCompleted(Me, New WelmeviaDepositCashBoxReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Cancels the pending async call started with this userState; its completion event then
        ' arrives with Cancelled set. Calls started through the overloads without state were
        ' registered under Nothing.
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing and the empty string count as not local, so no Uri is built for them.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed address makes the Uri constructor throw UriFormatException,
        ' which then surfaces from the class constructor or the Url setter.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        ' Every remote host, and localhost below port 1024, ends here.
        Return false
    End Function
End Class
