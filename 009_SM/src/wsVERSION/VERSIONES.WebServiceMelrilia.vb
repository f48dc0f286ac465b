Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSVersion
    
    ''' <summary>
    ''' A SOAP client for the version service. Each remote operation has three forms: a blocking
    ''' function, an Async sub that returns at once, and a Completed event that carries the result.
    ''' The binding name and namespace in the attribute must match the service description, or the
    ''' service will not recognise the requests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VERSIONESSoap", [Namespace]:="http://www.melrilia.com.ar/WebServiceMelrilia/")>  _
    Public Class VERSIONES
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion callback per operation. Each is created on the first Async call and
        ''' reused afterwards, so repeated calls do not allocate a new delegate.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate to OndummyOperationCompleted. It stays Nothing until dummyAsync runs
        ''' for the first time.
        ''' </summary>
        Private dummyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled by URLInstaladoresAsync with a delegate to OnURLInstaladoresOperationCompleted,
        ''' which is the only target it ever gets.
        ''' </summary>
        Private URLInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled by USERInstaladoresAsync and handed to every later InvokeAsync call for that
        ''' operation.
        ''' </summary>
        Private USERInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Points at OnPASSWORDInstaladoresOperationCompleted once PASSWORDInstaladoresAsync has
        ''' run.
        ''' </summary>
        Private PASSWORDInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for VersionCP completions, assigned in VersionCPAsync when it is still Nothing.
        ''' </summary>
        Private VersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for FechaVersionCP completions. Its target handler wraps a Date result.
        ''' </summary>
        Private FechaVersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ResumenVersionCP completions, set lazily by ResumenVersionCPAsync.
        ''' </summary>
        Private ResumenVersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ResumenVersionCPPreciso, the CP operation whose reply is a string array.
        ''' </summary>
        Private ResumenVersionCPPrecisoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for NAMEInstaladorCP completions, set lazily by its Async sub.
        ''' </summary>
        Private NAMEInstaladorCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for PATHTInstaladorCP completions, set lazily by its Async sub.
        ''' </summary>
        Private PATHTInstaladorCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for VersionGT completions. It starts as Nothing.
        ''' </summary>
        Private VersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for FechaVersionGT completions. Its target handler wraps a Date result.
        ''' </summary>
        Private FechaVersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ResumenVersionGT completions.
        ''' </summary>
        Private ResumenVersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for NAMEInstaladorGT completions.
        ''' </summary>
        Private NAMEInstaladorGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for PATHTInstaladorGT completions.
        ''' </summary>
        Private PATHTInstaladorGTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ResumenVersionGTPreciso, which sends one string and gets a string array
        ''' back.
        ''' </summary>
        Private ResumenVersionGTPrecisoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for VersionSM completions.
        ''' </summary>
        Private VersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for FechaVersionSM completions. Its target handler wraps a Date result.
        ''' </summary>
        Private FechaVersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ResumenVersionSM completions.
        ''' </summary>
        Private ResumenVersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for PATHTInstaladorSM completions.
        ''' </summary>
        Private PATHTInstaladorSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for NAMEInstaladorSM completions.
        ''' </summary>
        Private NAMEInstaladorSMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for VersionTP completions.
        ''' </summary>
        Private VersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for FechaVersionTP completions. Its target handler wraps a Date result.
        ''' </summary>
        Private FechaVersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ResumenVersionTP completions.
        ''' </summary>
        Private ResumenVersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for NAMEInstaladorTP completions.
        ''' </summary>
        Private NAMEInstaladorTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for PATHTInstaladorTP completions. It is the last of the per-operation callback
        ''' fields.
        ''' </summary>
        Private PATHTInstaladorTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials are the caller's choice. The Url setter leaves
        ''' UseDefaultCredentials untouched while this is True. False only while default credentials
        ''' were switched on automatically for a local address.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Points the proxy at the address held in application settings. It also decides whether
        ''' default credentials start on. Every operation below sends its request to whatever Url
        ''' holds when the call is made.
        ''' </summary>
        Public Sub New()
            ' Runs the base protocol setup before any property here is touched. If the base Url is
            ' Nothing or empty at this point, the first Url assignment below finds the old address
            ' not local and skips the credential switch-off.
            MyBase.New
            ' This goes through the shadowed Url setter, so the credential rule already runs here.
            ' The explicit-choice flag is still False, its default, at this point.
            Me.Url = My.MySettings.Default.SM_WSVersion_ServiceVersion
            ' Me.Url reads back the address just stored. Example: a settings value on host
            ' localhost with port 8080 passes both tests in IsLocalFileSystemWebService, so this
            ' branch is taken; the same host on port 80 does not pass.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property sets the explicit-choice flag to True as
                ' a side effect. The next line must stay after this one to undo that.
                Me.UseDefaultCredentials = true
                ' The flag is left False, so these credentials count as automatic. A later move to
                ' a non-local Url then turns them off again. Swapping this line with the one above
                ' would keep the machine's credentials on for remote hosts.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting address the flag is set True. After that, no later Url
                ' change ever touches UseDefaultCredentials; only the caller decides.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides. A call made through a reference typed as
        ''' SoapHttpClientProtocol reaches the base Url directly and skips the credential rule
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reading gives the same value whether the caller's reference is typed as this
                ' class or as the base; only assignment behaves differently.
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are turned off only when all three hold: the old address is
                ' local, the caller never chose credentials, and the new address is not local.
                ' Moving from one remote host to another, or from remote to local, changes nothing
                ' here.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly. Going through the shadowed setter
                    ' would mark the choice explicit, and the rule would never apply again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the test. The test must see the previous value
                ' in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows. Setting it through a base-typed reference does not set the explicit-choice
        ''' flag, so a later Url change could still turn the credentials off.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reads the base value straight through. The explicit-choice flag has no effect on
                ' what is returned.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Once this setter has run, nothing after the constructor ever sets the flag back
                ' to False. From then on the Url setter's switch-off test cannot pass for the rest
                ' of this object's life.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, counts as the caller's choice from
                ' here on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' The Completed events are raised only for calls started with the matching Async sub. The
        ''' blocking functions never raise them.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OndummyOperationCompleted. A handler attached after dummyAsync starts but
        ''' before the completion is posted still receives the result, because the handler check
        ''' happens at completion time.
        ''' </summary>
        Public Event dummyCompleted As dummyCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnURLInstaladoresOperationCompleted with a URLInstaladoresCompletedEventArgs
        ''' built from the call's outcome.
        ''' </summary>
        Public Event URLInstaladoresCompleted As URLInstaladoresCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnUSERInstaladoresOperationCompleted. Several handlers are invoked in the
        ''' order they were added.
        ''' </summary>
        Public Event USERInstaladoresCompleted As USERInstaladoresCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnPASSWORDInstaladoresOperationCompleted, only for calls started through
        ''' PASSWORDInstaladoresAsync.
        ''' </summary>
        Public Event PASSWORDInstaladoresCompleted As PASSWORDInstaladoresCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnVersionCPOperationCompleted for calls started through VersionCPAsync.
        ''' </summary>
        Public Event VersionCPCompleted As VersionCPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnFechaVersionCPOperationCompleted. Its argument type wraps the Date reply.
        ''' </summary>
        Public Event FechaVersionCPCompleted As FechaVersionCPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnResumenVersionCPOperationCompleted.
        ''' </summary>
        Public Event ResumenVersionCPCompleted As ResumenVersionCPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnResumenVersionCPPrecisoOperationCompleted. Its argument type wraps the
        ''' string-array reply.
        ''' </summary>
        Public Event ResumenVersionCPPrecisoCompleted As ResumenVersionCPPrecisoCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnNAMEInstaladorCPOperationCompleted.
        ''' </summary>
        Public Event NAMEInstaladorCPCompleted As NAMEInstaladorCPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnPATHTInstaladorCPOperationCompleted.
        ''' </summary>
        Public Event PATHTInstaladorCPCompleted As PATHTInstaladorCPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnVersionGTOperationCompleted.
        ''' </summary>
        Public Event VersionGTCompleted As VersionGTCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnFechaVersionGTOperationCompleted with the Date reply.
        ''' </summary>
        Public Event FechaVersionGTCompleted As FechaVersionGTCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnResumenVersionGTOperationCompleted.
        ''' </summary>
        Public Event ResumenVersionGTCompleted As ResumenVersionGTCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnNAMEInstaladorGTOperationCompleted.
        ''' </summary>
        Public Event NAMEInstaladorGTCompleted As NAMEInstaladorGTCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnPATHTInstaladorGTOperationCompleted.
        ''' </summary>
        Public Event PATHTInstaladorGTCompleted As PATHTInstaladorGTCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnResumenVersionGTPrecisoOperationCompleted with the string-array reply.
        ''' </summary>
        Public Event ResumenVersionGTPrecisoCompleted As ResumenVersionGTPrecisoCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnVersionSMOperationCompleted.
        ''' </summary>
        Public Event VersionSMCompleted As VersionSMCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnFechaVersionSMOperationCompleted with the Date reply.
        ''' </summary>
        Public Event FechaVersionSMCompleted As FechaVersionSMCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnResumenVersionSMOperationCompleted.
        ''' </summary>
        Public Event ResumenVersionSMCompleted As ResumenVersionSMCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnPATHTInstaladorSMOperationCompleted.
        ''' </summary>
        Public Event PATHTInstaladorSMCompleted As PATHTInstaladorSMCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnNAMEInstaladorSMOperationCompleted.
        ''' </summary>
        Public Event NAMEInstaladorSMCompleted As NAMEInstaladorSMCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnVersionTPOperationCompleted.
        ''' </summary>
        Public Event VersionTPCompleted As VersionTPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnFechaVersionTPOperationCompleted with the Date reply.
        ''' </summary>
        Public Event FechaVersionTPCompleted As FechaVersionTPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnResumenVersionTPOperationCompleted.
        ''' </summary>
        Public Event ResumenVersionTPCompleted As ResumenVersionTPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnNAMEInstaladorTPOperationCompleted.
        ''' </summary>
        Public Event NAMEInstaladorTPCompleted As NAMEInstaladorTPCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnPATHTInstaladorTPOperationCompleted, the last of the per-operation events.
        ''' </summary>
        Public Event PATHTInstaladorTPCompleted As PATHTInstaladorTPCompletedEventHandler
        
        ''' <summary>
        ''' The action URI and the request and response namespaces must match the service exactly.
        ''' With wrapped literal style, the operation name becomes the element that wraps the
        ''' parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/HelloWorld", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is an empty argument array, because this operation takes no
            ' parameters. A SOAP fault from the service comes back as a SoapException, and a
            ' transport failure as a WebException. Both are thrown to the caller of this function.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The first element of results is the operation's return value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state. Handlers then see UserState as Nothing and cannot
        ''' use it to tell two concurrent HelloWorld calls apart.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            ' Forwards to the overload below, so the callback caching and the InvokeAsync call
            ' live in one place.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives through HelloWorldCompleted. The userState object
        ''' identifies this call to CancelAsync, so two calls in flight at the same time must not
        ''' share one.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The test makes the delegate creation happen only on the first asynchronous
            ' HelloWorld call; every later call reuses the stored delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                ' The delegate is bound to this instance's private handler. InvokeAsync later
                ' calls it, passing the call's InvokeCompletedEventArgs as a plain Object.
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' The callback is posted through the synchronization context captured when the call
            ' starts. A call started on the Windows Forms UI thread therefore completes on that
            ' thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the boxed completion arguments from InvokeAsync. It runs in whatever context
        ''' the base class posts to, not necessarily on the thread that started the call.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome of the call is dropped, including any error,
            ' and nothing is thrown.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast matches what InvokeAsync hands its callback. This handler is reached
                ' only through the delegate stored above, and that delegate is only ever passed to
                ' InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures do not throw here. They reach handlers through the Error and Cancelled
                ' members of the event arguments.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation metadata is looked up by method name. The string passed to Invoke and
        ''' InvokeAsync below must therefore stay identical to this function's name, and renaming
        ''' one without the other breaks both forms of the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/dummy", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dummy() As String
            ' Blocks the calling thread for the whole HTTP exchange. The base Timeout property
            ' bounds how long it waits.
            Dim results() As Object = Me.Invoke("dummy", New Object(-1) {})
            ' When results(0) is Nothing, the conversion to String also gives Nothing rather than
            ' an empty string, so callers may need to check for Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub dummyAsync()
            Me.dummyAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call picks up the current Url and credential settings at the moment it starts.
        ''' Changing them afterwards does not redirect a call already in flight.
        ''' </summary>
        Public Overloads Sub dummyAsync(ByVal userState As Object)
            If (Me.dummyOperationCompleted Is Nothing) Then
                Me.dummyOperationCompleted = AddressOf Me.OndummyOperationCompleted
            End If
            ' The operation name string must equal the blocking function's name, because
            ' InvokeAsync finds the same attribute metadata that Invoke uses.
            Me.InvokeAsync("dummy", New Object(-1) {}, Me.dummyOperationCompleted, userState)
        End Sub
        
        Private Sub OndummyOperationCompleted(ByVal arg As Object)
            ' Me.dummyCompletedEvent is the hidden field VB keeps for the dummyCompleted event. It
            ' is Nothing exactly when no handler is attached.
            If (Not (Me.dummyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RaiseEvent calls the handlers synchronously. An exception thrown by a handler is
                ' not caught in this method.
                RaiseEvent dummyCompleted(Me, New dummyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action is the shared namespace followed by the operation name. A change on the
        ''' service side to either part has to be mirrored in this attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/URLInstaladores", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function URLInstaladores() As String
            ' Sends an empty parameter list. The wrapped request element has the operation's name
            ' and no children.
            Dim results() As Object = Me.Invoke("URLInstaladores", New Object(-1) {})
            ' The reply is taken from the first slot of the results array, and a Nothing there
            ' stays Nothing after the String conversion.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload; it supplies Nothing for userState.
        ''' </summary>
        Public Overloads Sub URLInstaladoresAsync()
            Me.URLInstaladoresAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting for the reply. Success, failure and cancellation all arrive
        ''' later through URLInstaladoresCompleted.
        ''' </summary>
        Public Overloads Sub URLInstaladoresAsync(ByVal userState As Object)
            If (Me.URLInstaladoresOperationCompleted Is Nothing) Then
                ' Only assigned while the field is still Nothing, so the delegate is built once
                ' per proxy instance.
                Me.URLInstaladoresOperationCompleted = AddressOf Me.OnURLInstaladoresOperationCompleted
            End If
            ' The userState given here comes back unchanged as UserState on the event arguments.
            Me.InvokeAsync("URLInstaladores", New Object(-1) {}, Me.URLInstaladoresOperationCompleted, userState)
        End Sub
        
        Private Sub OnURLInstaladoresOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion arguments are neither cast nor wrapped.
            If (Not (Me.URLInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied from the base arguments into
                ' the operation-specific argument type, in that order.
                RaiseEvent URLInstaladoresCompleted(Me, New URLInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both USERInstaladores forms share this attribute's action and namespaces.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/USERInstaladores", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function USERInstaladores() As String
            ' Any SOAP fault or transport failure here propagates out of this function; nothing in
            ' this class catches it.
            Dim results() As Object = Me.Invoke("USERInstaladores", New Object(-1) {})
            ' A Nothing in the first result slot is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub USERInstaladoresAsync()
            Me.USERInstaladoresAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState value lets CancelAsync target this particular call.
        ''' </summary>
        Public Overloads Sub USERInstaladoresAsync(ByVal userState As Object)
            If (Me.USERInstaladoresOperationCompleted Is Nothing) Then
                ' The delegate is created from the private handler below on first use and then
                ' kept in its field.
                Me.USERInstaladoresOperationCompleted = AddressOf Me.OnUSERInstaladoresOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking USERInstaladores.
            Me.InvokeAsync("USERInstaladores", New Object(-1) {}, Me.USERInstaladoresOperationCompleted, userState)
        End Sub
        
        Private Sub OnUSERInstaladoresOperationCompleted(ByVal arg As Object)
            ' The check on the hidden event field avoids building event arguments that no one
            ' would receive.
            If (Not (Me.USERInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get this proxy as the sender, so one handler can serve several proxy
                ' instances.
                RaiseEvent USERInstaladoresCompleted(Me, New USERInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute supplies the request and response namespaces for both
        ''' PASSWORDInstaladores forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/PASSWORDInstaladores", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PASSWORDInstaladores() As String
            ' The value comes back only as the operation's single return slot, and no out
            ' parameters follow it.
            Dim results() As Object = Me.Invoke("PASSWORDInstaladores", New Object(-1) {})
            ' A Nothing from the service reaches the caller as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub PASSWORDInstaladoresAsync()
            Me.PASSWORDInstaladoresAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Completes through PASSWORDInstaladoresCompleted. Without a handler, the reply is
        ''' discarded.
        ''' </summary>
        Public Overloads Sub PASSWORDInstaladoresAsync(ByVal userState As Object)
            If (Me.PASSWORDInstaladoresOperationCompleted Is Nothing) Then
                ' Binds the cached callback to this instance's handler.
                Me.PASSWORDInstaladoresOperationCompleted = AddressOf Me.OnPASSWORDInstaladoresOperationCompleted
            End If
            ' The operation name string here must match the blocking function name above.
            Me.InvokeAsync("PASSWORDInstaladores", New Object(-1) {}, Me.PASSWORDInstaladoresOperationCompleted, userState)
        End Sub
        
        Private Sub OnPASSWORDInstaladoresOperationCompleted(ByVal arg As Object)
            ' The hidden field tested here is Nothing when the event has no subscribers.
            If (Not (Me.PASSWORDInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Error member carries any failure, so handlers should test Error and
                ' Cancelled before they use the result.
                RaiseEvent PASSWORDInstaladoresCompleted(Me, New PASSWORDInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the VersionCP action. The blocking function and its Async sub both
        ''' read it through the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/VersionCP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCP() As String
            ' Blocks until the service answers or the base timeout expires.
            Dim results() As Object = Me.Invoke("VersionCP", New Object(-1) {})
            ' Only the first element of the results array is read.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it supplies Nothing as userState.
        ''' </summary>
        Public Overloads Sub VersionCPAsync()
            Me.VersionCPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the Url and credentials current when the call starts.
        ''' </summary>
        Public Overloads Sub VersionCPAsync(ByVal userState As Object)
            If (Me.VersionCPOperationCompleted Is Nothing) Then
                ' Creates the callback once. Later VersionCPAsync calls reuse it.
                Me.VersionCPOperationCompleted = AddressOf Me.OnVersionCPOperationCompleted
            End If
            ' The same empty argument array as the blocking form; only the completion route
            ' differs.
            Me.InvokeAsync("VersionCP", New Object(-1) {}, Me.VersionCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionCPOperationCompleted(ByVal arg As Object)
            ' Me.VersionCPCompletedEvent is VB's backing field for VersionCPCompleted.
            If (Not (Me.VersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run inside this callback, one after another, before it returns.
                RaiseEvent VersionCPCompleted(Me, New VersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the FechaVersionCP action and namespaces, shared by both call
        ''' forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/FechaVersionCP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionCP() As Date
            ' The serializer turns the response element into a Date inside the results array.
            Dim results() As Object = Me.Invoke("FechaVersionCP", New Object(-1) {})
            ' Date is a value type, so callers always get a Date here, never Nothing.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it supplies Nothing for userState.
        ''' </summary>
        Public Overloads Sub FechaVersionCPAsync()
            Me.FechaVersionCPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The Date result reaches handlers through FechaVersionCPCompleted, not as a return value.
        ''' </summary>
        Public Overloads Sub FechaVersionCPAsync(ByVal userState As Object)
            If (Me.FechaVersionCPOperationCompleted Is Nothing) Then
                ' Lazy creation of the FechaVersionCP callback.
                Me.FechaVersionCPOperationCompleted = AddressOf Me.OnFechaVersionCPOperationCompleted
            End If
            ' The operation name must match the blocking FechaVersionCP function for the metadata
            ' lookup.
            Me.InvokeAsync("FechaVersionCP", New Object(-1) {}, Me.FechaVersionCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionCPOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler listens.
            If (Not (Me.FechaVersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array keeps the Date boxed; the argument type decides how it is
                ' exposed.
                RaiseEvent FechaVersionCPCompleted(Me, New FechaVersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the ResumenVersionCP action; the operation name doubles as the
        ''' wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/ResumenVersionCP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionCP() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("ResumenVersionCP", New Object(-1) {})
            ' A Nothing result passes through the String conversion unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it supplies Nothing for userState.
        ''' </summary>
        Public Overloads Sub ResumenVersionCPAsync()
            Me.ResumenVersionCPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply arrives through ResumenVersionCPCompleted.
        ''' </summary>
        Public Overloads Sub ResumenVersionCPAsync(ByVal userState As Object)
            If (Me.ResumenVersionCPOperationCompleted Is Nothing) Then
                ' The delegate is built once per instance.
                Me.ResumenVersionCPOperationCompleted = AddressOf Me.OnResumenVersionCPOperationCompleted
            End If
            ' The userState supplied here is echoed back as UserState.
            Me.InvokeAsync("ResumenVersionCP", New Object(-1) {}, Me.ResumenVersionCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionCPOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden backing field for the ResumenVersionCPCompleted event.
            If (Not (Me.ResumenVersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion's fields are copied unchanged into
                ' ResumenVersionCPCompletedEventArgs.
                RaiseEvent ResumenVersionCPCompleted(Me, New ResumenVersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter name version_instalada becomes the child element name inside the wrapped
        ''' request, so renaming the parameter changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/ResumenVersionCPPreciso", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionCPPreciso(ByVal version_instalada As String) As String()
            ' The argument array carries exactly one element, the version string, as given.
            Dim results() As Object = Me.Invoke("ResumenVersionCPPreciso", New Object() {version_instalada})
            ' The reply is cast to a string array, not a single string.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Sends version_instalada with no userState, which leaves no state object to pass to
        ''' CancelAsync for this call.
        ''' </summary>
        Public Overloads Sub ResumenVersionCPPrecisoAsync(ByVal version_instalada As String)
            ' Forwards the version string and a Nothing userState to the two-argument overload.
            Me.ResumenVersionCPPrecisoAsync(version_instalada, Nothing)
        End Sub
        
        ''' <summary>
        ''' The version string goes out as given; this class does not trim or validate it.
        ''' </summary>
        Public Overloads Sub ResumenVersionCPPrecisoAsync(ByVal version_instalada As String, ByVal userState As Object)
            If (Me.ResumenVersionCPPrecisoOperationCompleted Is Nothing) Then
                ' The callback is created once, the first time this sub runs.
                Me.ResumenVersionCPPrecisoOperationCompleted = AddressOf Me.OnResumenVersionCPPrecisoOperationCompleted
            End If
            ' Carries the same one-element argument array as the blocking form.
            Me.InvokeAsync("ResumenVersionCPPreciso", New Object() {version_instalada}, Me.ResumenVersionCPPrecisoOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionCPPrecisoOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the string-array reply is dropped.
            If (Not (Me.ResumenVersionCPPrecisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results still holds the reply boxed as Object, in slot 0, for the argument type
                ' to read.
                RaiseEvent ResumenVersionCPPrecisoCompleted(Me, New ResumenVersionCPPrecisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the NAMEInstaladorCP action, shared by both call forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/NAMEInstaladorCP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorCP() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("NAMEInstaladorCP", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorCPAsync()
            Me.NAMEInstaladorCPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply arrives later through NAMEInstaladorCPCompleted.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorCPAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorCPOperationCompleted Is Nothing) Then
                ' The delegate is cached after the first asynchronous call.
                Me.NAMEInstaladorCPOperationCompleted = AddressOf Me.OnNAMEInstaladorCPOperationCompleted
            End If
            ' The name string must equal the blocking function's name.
            Me.InvokeAsync("NAMEInstaladorCP", New Object(-1) {}, Me.NAMEInstaladorCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorCPOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden backing field for the NAMEInstaladorCPCompleted event.
            If (Not (Me.NAMEInstaladorCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers see this proxy as the sender.
                RaiseEvent NAMEInstaladorCPCompleted(Me, New NAMEInstaladorCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the PATHTInstaladorCP action. The method name must match the string
        ''' used in Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/PATHTInstaladorCP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorCP() As String
            ' A blocking call; the thread waits for the full reply.
            Dim results() As Object = Me.Invoke("PATHTInstaladorCP", New Object(-1) {})
            ' A Nothing in slot 0 is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorCPAsync()
            Me.PATHTInstaladorCPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the Url at the time the call starts.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorCPAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorCPOperationCompleted Is Nothing) Then
                ' Creates the callback once per proxy instance.
                Me.PATHTInstaladorCPOperationCompleted = AddressOf Me.OnPATHTInstaladorCPOperationCompleted
            End If
            ' Sends an empty argument list, the same as the blocking form.
            Me.InvokeAsync("PATHTInstaladorCP", New Object(-1) {}, Me.PATHTInstaladorCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorCPOperationCompleted(ByVal arg As Object)
            ' Nothing is done when no handler is attached.
            If (Not (Me.PATHTInstaladorCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception thrown by a handler escapes this method uncaught.
                RaiseEvent PATHTInstaladorCPCompleted(Me, New PATHTInstaladorCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the VersionGT action and the shared namespaces.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/VersionGT", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionGT() As String
            ' Faults and transport errors propagate to the caller.
            Dim results() As Object = Me.Invoke("VersionGT", New Object(-1) {})
            ' Reads the single return value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub VersionGTAsync()
            Me.VersionGTAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives through VersionGTCompleted.
        ''' </summary>
        Public Overloads Sub VersionGTAsync(ByVal userState As Object)
            If (Me.VersionGTOperationCompleted Is Nothing) Then
                ' The delegate is created lazily.
                Me.VersionGTOperationCompleted = AddressOf Me.OnVersionGTOperationCompleted
            End If
            ' The operation name must match VersionGT exactly.
            Me.InvokeAsync("VersionGT", New Object(-1) {}, Me.VersionGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionGTOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden field for the VersionGTCompleted event.
            If (Not (Me.VersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion's four values into the typed arguments.
                RaiseEvent VersionGTCompleted(Me, New VersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the FechaVersionGT action, shared by both call forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/FechaVersionGT", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionGT() As Date
            ' The response element is deserialised into a Date.
            Dim results() As Object = Me.Invoke("FechaVersionGT", New Object(-1) {})
            ' As a value type, the Date returned is never Nothing.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub FechaVersionGTAsync()
            Me.FechaVersionGTAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The Date result reaches handlers through FechaVersionGTCompleted.
        ''' </summary>
        Public Overloads Sub FechaVersionGTAsync(ByVal userState As Object)
            If (Me.FechaVersionGTOperationCompleted Is Nothing) Then
                ' The callback is created on first use.
                Me.FechaVersionGTOperationCompleted = AddressOf Me.OnFechaVersionGTOperationCompleted
            End If
            ' The name string must match the blocking FechaVersionGT function.
            Me.InvokeAsync("FechaVersionGT", New Object(-1) {}, Me.FechaVersionGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionGTOperationCompleted(ByVal arg As Object)
            ' Skips the work when there are no subscribers.
            If (Not (Me.FechaVersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boxed Date stays in the Results array.
                RaiseEvent FechaVersionGTCompleted(Me, New FechaVersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the ResumenVersionGT action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/ResumenVersionGT", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionGT() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("ResumenVersionGT", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub ResumenVersionGTAsync()
            Me.ResumenVersionGTAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply arrives through ResumenVersionGTCompleted.
        ''' </summary>
        Public Overloads Sub ResumenVersionGTAsync(ByVal userState As Object)
            If (Me.ResumenVersionGTOperationCompleted Is Nothing) Then
                ' The delegate is cached after the first call.
                Me.ResumenVersionGTOperationCompleted = AddressOf Me.OnResumenVersionGTOperationCompleted
            End If
            ' The userState given here is echoed back in the event arguments.
            Me.InvokeAsync("ResumenVersionGT", New Object(-1) {}, Me.ResumenVersionGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionGTOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden backing field for ResumenVersionGTCompleted.
            If (Not (Me.ResumenVersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run one after another on this callback.
                RaiseEvent ResumenVersionGTCompleted(Me, New ResumenVersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the NAMEInstaladorGT action, shared by both call forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/NAMEInstaladorGT", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorGT() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("NAMEInstaladorGT", New Object(-1) {})
            ' A Nothing reply passes through unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorGTAsync()
            Me.NAMEInstaladorGTAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply comes through NAMEInstaladorGTCompleted.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorGTAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorGTOperationCompleted Is Nothing) Then
                ' The delegate is created lazily.
                Me.NAMEInstaladorGTOperationCompleted = AddressOf Me.OnNAMEInstaladorGTOperationCompleted
            End If
            ' The operation name must equal the blocking function's name.
            Me.InvokeAsync("NAMEInstaladorGT", New Object(-1) {}, Me.NAMEInstaladorGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorGTOperationCompleted(ByVal arg As Object)
            ' Nothing is done with no handler attached.
            If (Not (Me.NAMEInstaladorGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion values are copied unchanged.
                RaiseEvent NAMEInstaladorGTCompleted(Me, New NAMEInstaladorGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the PATHTInstaladorGT action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/PATHTInstaladorGT", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorGT() As String
            ' Blocks the calling thread until the reply arrives or the base timeout expires.
            Dim results() As Object = Me.Invoke("PATHTInstaladorGT", New Object(-1) {})
            ' Slot 0 holds the return value; a Nothing there is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorGTAsync()
            Me.PATHTInstaladorGTAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the Url current when the call starts.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorGTAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorGTOperationCompleted Is Nothing) Then
                ' Creates the callback once.
                Me.PATHTInstaladorGTOperationCompleted = AddressOf Me.OnPATHTInstaladorGTOperationCompleted
            End If
            ' Sends an empty argument array.
            Me.InvokeAsync("PATHTInstaladorGT", New Object(-1) {}, Me.PATHTInstaladorGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorGTOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden field for PATHTInstaladorGTCompleted.
            If (Not (Me.PATHTInstaladorGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive this proxy as the sender.
                RaiseEvent PATHTInstaladorGTCompleted(Me, New PATHTInstaladorGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with the CP variant, version_instalada names the child element in the wrapped
        ''' request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/ResumenVersionGTPreciso", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionGTPreciso(ByVal version_instalada As String) As String()
            ' Wraps the single string in a one-element argument array.
            Dim results() As Object = Me.Invoke("ResumenVersionGTPreciso", New Object() {version_instalada})
            ' The reply is cast to String(). A Nothing reply gives Nothing rather than a
            ' zero-length array, and a value of any other type makes the cast throw
            ' InvalidCastException.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Forwards the version string with Nothing as userState.
        ''' </summary>
        Public Overloads Sub ResumenVersionGTPrecisoAsync(ByVal version_instalada As String)
            Me.ResumenVersionGTPrecisoAsync(version_instalada, Nothing)
        End Sub
        
        ''' <summary>
        ''' The string is sent as given, with no checks in this class.
        ''' </summary>
        Public Overloads Sub ResumenVersionGTPrecisoAsync(ByVal version_instalada As String, ByVal userState As Object)
            If (Me.ResumenVersionGTPrecisoOperationCompleted Is Nothing) Then
                ' The delegate is created on first use.
                Me.ResumenVersionGTPrecisoOperationCompleted = AddressOf Me.OnResumenVersionGTPrecisoOperationCompleted
            End If
            ' The argument array matches the one used by the blocking form.
            Me.InvokeAsync("ResumenVersionGTPreciso", New Object() {version_instalada}, Me.ResumenVersionGTPrecisoOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionGTPrecisoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.ResumenVersionGTPrecisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string array stays boxed in Results for the argument type to read.
                RaiseEvent ResumenVersionGTPrecisoCompleted(Me, New ResumenVersionGTPrecisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the VersionSM action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/VersionSM", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionSM() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("VersionSM", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub VersionSMAsync()
            Me.VersionSMAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives through VersionSMCompleted.
        ''' </summary>
        Public Overloads Sub VersionSMAsync(ByVal userState As Object)
            If (Me.VersionSMOperationCompleted Is Nothing) Then
                ' The callback is cached after its first creation.
                Me.VersionSMOperationCompleted = AddressOf Me.OnVersionSMOperationCompleted
            End If
            ' The operation name must match VersionSM exactly.
            Me.InvokeAsync("VersionSM", New Object(-1) {}, Me.VersionSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionSMOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden backing field for VersionSMCompleted.
            If (Not (Me.VersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and UserState.
                RaiseEvent VersionSMCompleted(Me, New VersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the FechaVersionSM action, shared by both call forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/FechaVersionSM", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionSM() As Date
            ' The reply is deserialised into a Date.
            Dim results() As Object = Me.Invoke("FechaVersionSM", New Object(-1) {})
            ' The Date returned is never Nothing.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub FechaVersionSMAsync()
            Me.FechaVersionSMAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The Date result comes through FechaVersionSMCompleted.
        ''' </summary>
        Public Overloads Sub FechaVersionSMAsync(ByVal userState As Object)
            If (Me.FechaVersionSMOperationCompleted Is Nothing) Then
                ' The callback is created lazily.
                Me.FechaVersionSMOperationCompleted = AddressOf Me.OnFechaVersionSMOperationCompleted
            End If
            ' The name string must match the blocking function.
            Me.InvokeAsync("FechaVersionSM", New Object(-1) {}, Me.FechaVersionSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionSMOperationCompleted(ByVal arg As Object)
            ' Nothing is done without subscribers.
            If (Not (Me.FechaVersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boxed Date is passed on in Results.
                RaiseEvent FechaVersionSMCompleted(Me, New FechaVersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the ResumenVersionSM action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/ResumenVersionSM", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionSM() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("ResumenVersionSM", New Object(-1) {})
            ' A Nothing reply passes through unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub ResumenVersionSMAsync()
            Me.ResumenVersionSMAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply comes through ResumenVersionSMCompleted.
        ''' </summary>
        Public Overloads Sub ResumenVersionSMAsync(ByVal userState As Object)
            If (Me.ResumenVersionSMOperationCompleted Is Nothing) Then
                ' The delegate is created once.
                Me.ResumenVersionSMOperationCompleted = AddressOf Me.OnResumenVersionSMOperationCompleted
            End If
            ' The userState given here returns as UserState.
            Me.InvokeAsync("ResumenVersionSM", New Object(-1) {}, Me.ResumenVersionSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionSMOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden field for ResumenVersionSMCompleted.
            If (Not (Me.ResumenVersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run synchronously inside this callback.
                RaiseEvent ResumenVersionSMCompleted(Me, New ResumenVersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the PATHTInstaladorSM action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/PATHTInstaladorSM", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorSM() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("PATHTInstaladorSM", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorSMAsync()
            Me.PATHTInstaladorSMAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the Url current at the start of the call.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorSMAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorSMOperationCompleted Is Nothing) Then
                ' The callback is created on first use.
                Me.PATHTInstaladorSMOperationCompleted = AddressOf Me.OnPATHTInstaladorSMOperationCompleted
            End If
            ' The operation name must equal the blocking function's name.
            Me.InvokeAsync("PATHTInstaladorSM", New Object(-1) {}, Me.PATHTInstaladorSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorSMOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.PATHTInstaladorSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive this proxy as the sender.
                RaiseEvent PATHTInstaladorSMCompleted(Me, New PATHTInstaladorSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the NAMEInstaladorSM action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/NAMEInstaladorSM", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorSM() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("NAMEInstaladorSM", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorSMAsync()
            Me.NAMEInstaladorSMAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply arrives through NAMEInstaladorSMCompleted.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorSMAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorSMOperationCompleted Is Nothing) Then
                ' The delegate is cached once created.
                Me.NAMEInstaladorSMOperationCompleted = AddressOf Me.OnNAMEInstaladorSMOperationCompleted
            End If
            ' Sends an empty argument array.
            Me.InvokeAsync("NAMEInstaladorSM", New Object(-1) {}, Me.NAMEInstaladorSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorSMOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden field for NAMEInstaladorSMCompleted.
            If (Not (Me.NAMEInstaladorSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion values unchanged.
                RaiseEvent NAMEInstaladorSMCompleted(Me, New NAMEInstaladorSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the VersionTP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/VersionTP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionTP() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("VersionTP", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub VersionTPAsync()
            Me.VersionTPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives through VersionTPCompleted.
        ''' </summary>
        Public Overloads Sub VersionTPAsync(ByVal userState As Object)
            If (Me.VersionTPOperationCompleted Is Nothing) Then
                ' The callback is created lazily.
                Me.VersionTPOperationCompleted = AddressOf Me.OnVersionTPOperationCompleted
            End If
            ' The name string must match VersionTP.
            Me.InvokeAsync("VersionTP", New Object(-1) {}, Me.VersionTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionTPOperationCompleted(ByVal arg As Object)
            ' Nothing is done without subscribers.
            If (Not (Me.VersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers see this proxy as the sender.
                RaiseEvent VersionTPCompleted(Me, New VersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the FechaVersionTP action, shared by both call forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/FechaVersionTP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionTP() As Date
            ' The reply is deserialised into a Date.
            Dim results() As Object = Me.Invoke("FechaVersionTP", New Object(-1) {})
            ' The Date returned is never Nothing.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub FechaVersionTPAsync()
            Me.FechaVersionTPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The Date result comes through FechaVersionTPCompleted.
        ''' </summary>
        Public Overloads Sub FechaVersionTPAsync(ByVal userState As Object)
            If (Me.FechaVersionTPOperationCompleted Is Nothing) Then
                ' The callback is created once.
                Me.FechaVersionTPOperationCompleted = AddressOf Me.OnFechaVersionTPOperationCompleted
            End If
            ' The name string must match the blocking function.
            Me.InvokeAsync("FechaVersionTP", New Object(-1) {}, Me.FechaVersionTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionTPOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden field for FechaVersionTPCompleted.
            If (Not (Me.FechaVersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boxed Date is passed on in Results.
                RaiseEvent FechaVersionTPCompleted(Me, New FechaVersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the ResumenVersionTP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/ResumenVersionTP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionTP() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("ResumenVersionTP", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub ResumenVersionTPAsync()
            Me.ResumenVersionTPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply comes through ResumenVersionTPCompleted.
        ''' </summary>
        Public Overloads Sub ResumenVersionTPAsync(ByVal userState As Object)
            If (Me.ResumenVersionTPOperationCompleted Is Nothing) Then
                ' The delegate is created on first use.
                Me.ResumenVersionTPOperationCompleted = AddressOf Me.OnResumenVersionTPOperationCompleted
            End If
            ' The userState given here returns as UserState.
            Me.InvokeAsync("ResumenVersionTP", New Object(-1) {}, Me.ResumenVersionTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionTPOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.ResumenVersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run synchronously inside this callback.
                RaiseEvent ResumenVersionTPCompleted(Me, New ResumenVersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the NAMEInstaladorTP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/NAMEInstaladorTP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorTP() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("NAMEInstaladorTP", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing for userState.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorTPAsync()
            Me.NAMEInstaladorTPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The reply arrives through NAMEInstaladorTPCompleted.
        ''' </summary>
        Public Overloads Sub NAMEInstaladorTPAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorTPOperationCompleted Is Nothing) Then
                ' The callback is cached after creation.
                Me.NAMEInstaladorTPOperationCompleted = AddressOf Me.OnNAMEInstaladorTPOperationCompleted
            End If
            ' The operation name must equal the blocking function's name.
            Me.InvokeAsync("NAMEInstaladorTP", New Object(-1) {}, Me.NAMEInstaladorTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorTPOperationCompleted(ByVal arg As Object)
            ' Tests VB's hidden field for NAMEInstaladorTPCompleted.
            If (Not (Me.NAMEInstaladorTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion values unchanged.
                RaiseEvent NAMEInstaladorTPCompleted(Me, New NAMEInstaladorTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute gives the PATHTInstaladorTP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/WebServiceMelrilia/PATHTInstaladorTP", RequestNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", ResponseNamespace:="http://www.melrilia.com.ar/WebServiceMelrilia/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorTP() As String
            ' A blocking call with no parameters.
            Dim results() As Object = Me.Invoke("PATHTInstaladorTP", New Object(-1) {})
            ' A Nothing reply stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Parameterless form; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorTPAsync()
            Me.PATHTInstaladorTPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the Url current at the start of the call.
        ''' </summary>
        Public Overloads Sub PATHTInstaladorTPAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorTPOperationCompleted Is Nothing) Then
                ' The callback is created once.
                Me.PATHTInstaladorTPOperationCompleted = AddressOf Me.OnPATHTInstaladorTPOperationCompleted
            End If
            ' Sends an empty argument array.
            Me.InvokeAsync("PATHTInstaladorTP", New Object(-1) {}, Me.PATHTInstaladorTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorTPOperationCompleted(ByVal arg As Object)
            ' Nothing is done without subscribers.
            If (Not (Me.PATHTInstaladorTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive this proxy as the sender.
                RaiseEvent PATHTInstaladorTPCompleted(Me, New PATHTInstaladorTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels only the pending call that was started with this same userState object. A
        ''' cancelled call still raises its Completed event, with Cancelled set to True, if a
        ''' handler is attached.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Only forwards to the base method, so a call through either reference type reaches
            ' the same cancellation logic.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address points at a service on this machine. Only such an address
        ''' gets the machine's default credentials automatically. The constructor and the Url setter
        ''' both depend on this test.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing or empty address counts as not local. It returns here before reaching the
            ' Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address. A bad
            ' address from settings therefore fails inside the constructor. Because the Url setter
            ' tests both the old and the new value, assigning a bad address also throws, before
            ' anything is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The test needs both a port of 1024 or above and the host text localhost in any
            ' letter case. An address with no port uses the scheme default, 80 for http or 443 for
            ' https, so it fails. A numeric loopback host also fails, because only the host text
            ' is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' A True here is what makes the constructor switch default credentials on.
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, counts as not local.
            Return false
        End Function
    End Class
    
End Namespace
