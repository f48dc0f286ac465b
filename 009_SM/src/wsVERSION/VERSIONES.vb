' Acts as a client for a SOAP web service reached over HTTP, with one set of members for each
' remote operation. Each blocking function passes the operation name and an argument array to the
' base class Invoke and casts element zero of the reply. Each pair of Async overloads calls
' InvokeAsync with a completion delegate cached in a private field, and that delegate's handler
' raises the operation's Completed event. The endpoint comes from application settings, and Url
' and UseDefaultCredentials share a flag that turns off automatically enabled default credentials
' once Url leaves a local endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsVERSION
    
    ''' <summary>
    ''' Derives from SoapHttpClientProtocol, which does the HTTP transport, the XML serialization
    ''' and the bookkeeping for pending async calls. The binding attribute names the VERSIONESSoap
    ''' binding in the service namespace, and the method attributes below attach their action URIs
    ''' to that binding. DebuggerStepThrough makes the debugger step over these members, and the
    ''' designer category stops design tools from treating the class as a visual component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="VERSIONESSoap", [Namespace]:="http://www.melrilia.com.ar/ws/")>  _
    Public Class VERSIONES
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate that HelloWorldAsync hands to InvokeAsync. It is Nothing until the
        ''' first async call, then it is created once and reused for every later call on this
        ''' instance. Every other OperationCompleted field below follows the same lifecycle for its
        ''' own operation, and each is assigned only its own handler.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dummyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private URLInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        Private USERInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PASSWORDInstaladoresOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FechaVersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResumenVersionCPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Serves one of the two operations here that send an argument. The delegate does not carry
        ''' that argument; it travels in the array passed to InvokeAsync.
        ''' </summary>
        Private ResumenVersionCPPrecisoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NAMEInstaladorCPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PATHTInstaladorCPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FechaVersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResumenVersionGTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NAMEInstaladorGTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PATHTInstaladorGTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResumenVersionGTPrecisoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FechaVersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResumenVersionSMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PATHTInstaladorSMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NAMEInstaladorSMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FechaVersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResumenVersionTPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NAMEInstaladorTPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PATHTInstaladorTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only in the state the constructor leaves after it enabled default credentials
        ''' itself for a local endpoint, and any write through the shadowed UseDefaultCredentials
        ''' property makes it True. The Url setter reads it to separate automatic credentials, which
        ''' it may turn off, from credentials a caller chose, which it never touches.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds a client aimed at the configured endpoint. No request is sent until an operation
        ''' method is called.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter, so its credential check already
            ' runs here. The address comes from the SM_wsVERSION_VERSIONES application setting, so
            ' the endpoint can change through configuration without editing this class.
            Me.Url = My.MySettings.Default.SM_wsVERSION_VERSIONES
            ' Local means the host name localhost with a port of 1024 or more. For example,
            ' localhost on port 8080 qualifies, and localhost on port 80 does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The write goes through the shadowed property, whose setter marks the flag True,
                ' so the next line has to run after this one.
                Me.UseDefaultCredentials = true
                ' Resets the flag to False so the credentials just enabled count as automatic. If
                ' this line ran before the previous one, the flag would end up True and the Url
                ' setter would never turn these credentials off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the base class's credential setting is left as it is
                ' and the flag is True. Later Url changes on this instance therefore never alter
                ' UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that writes made through a VERSIONES reference run the
        ''' credential check first. A write through a SoapHttpClientProtocol or other base-typed
        ''' reference reaches the base property directly and skips the check. Reads are passed
        ''' straight to the base class.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the constructor
                ' rather than a caller enabled the credentials, and the new address is not local.
                ' Example: moving from localhost port 8080 to a host named server turns the
                ' credentials off. Moving from localhost 8080 to localhost 9090 keeps them, and so
                ' does any move made after a caller has set UseDefaultCredentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Nothing in this
                    ' class turns default credentials back on if Url later returns to a local
                    ' address.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check reads the old
                ' address through MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment records that the caller chose the
        ''' credentials, even one that repeats the current value or sets False. From then on the Url
        ''' setter leaves the credentials as they are.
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
        ''' Raised only by OnHelloWorldOperationCompleted, after a HelloWorldAsync call succeeds,
        ''' fails or is cancelled; the synchronous HelloWorld function never raises it. The same
        ''' holds for each Completed event below and its own Async method.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event dummyCompleted As dummyCompletedEventHandler
        
        Public Event URLInstaladoresCompleted As URLInstaladoresCompletedEventHandler
        
        Public Event USERInstaladoresCompleted As USERInstaladoresCompletedEventHandler
        
        Public Event PASSWORDInstaladoresCompleted As PASSWORDInstaladoresCompletedEventHandler
        
        ''' <summary>
        ''' A handler attached after VersionCPAsync has started still receives that call's outcome,
        ''' because the subscriber list is read only when the completion handler runs.
        ''' </summary>
        Public Event VersionCPCompleted As VersionCPCompletedEventHandler
        
        Public Event FechaVersionCPCompleted As FechaVersionCPCompletedEventHandler
        
        Public Event ResumenVersionCPCompleted As ResumenVersionCPCompletedEventHandler
        
        Public Event ResumenVersionCPPrecisoCompleted As ResumenVersionCPPrecisoCompletedEventHandler
        
        Public Event NAMEInstaladorCPCompleted As NAMEInstaladorCPCompletedEventHandler
        
        Public Event PATHTInstaladorCPCompleted As PATHTInstaladorCPCompletedEventHandler
        
        Public Event VersionGTCompleted As VersionGTCompletedEventHandler
        
        Public Event FechaVersionGTCompleted As FechaVersionGTCompletedEventHandler
        
        Public Event ResumenVersionGTCompleted As ResumenVersionGTCompletedEventHandler
        
        Public Event NAMEInstaladorGTCompleted As NAMEInstaladorGTCompletedEventHandler
        
        Public Event PATHTInstaladorGTCompleted As PATHTInstaladorGTCompletedEventHandler
        
        Public Event ResumenVersionGTPrecisoCompleted As ResumenVersionGTPrecisoCompletedEventHandler
        
        Public Event VersionSMCompleted As VersionSMCompletedEventHandler
        
        Public Event FechaVersionSMCompleted As FechaVersionSMCompletedEventHandler
        
        Public Event ResumenVersionSMCompleted As ResumenVersionSMCompletedEventHandler
        
        Public Event PATHTInstaladorSMCompleted As PATHTInstaladorSMCompletedEventHandler
        
        Public Event NAMEInstaladorSMCompleted As NAMEInstaladorSMCompletedEventHandler
        
        Public Event VersionTPCompleted As VersionTPCompletedEventHandler
        
        Public Event FechaVersionTPCompleted As FechaVersionTPCompletedEventHandler
        
        Public Event ResumenVersionTPCompleted As ResumenVersionTPCompletedEventHandler
        
        Public Event NAMEInstaladorTPCompleted As NAMEInstaladorTPCompletedEventHandler
        
        ''' <summary>
        ''' Each event is tied only to its own operation; no event here fires for another
        ''' operation's reply.
        ''' </summary>
        Public Event PATHTInstaladorTPCompleted As PATHTInstaladorTPCompletedEventHandler
        
        ''' <summary>
        ''' Uses document/literal wrapped style: the request body is one element named after the
        ''' operation, with the parameters as child elements, and the reply is unwrapped the same
        ''' way. The first argument is the SOAP action sent with the request. Each operation below
        ''' carries the same settings with its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/HelloWorld", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke finds this method's serialization metadata by the name passed, so the string
            ' must match the function name exactly. New Object(-1) {} is a zero-length array
            ' because its upper bound is -1, which fits a method with no parameters. The call
            ' blocks until the reply is parsed, and a SOAP fault or a transport failure is thrown
            ' to the caller as an exception rather than returned.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Element zero of the reply array holds the return value. With Option Strict Off the
            ' CType converts the Object at run time, and a Nothing result is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the state object. As a result, handlers of
        ''' HelloWorldCompleted cannot tell two concurrent calls apart by UserState.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once, and the reply arrives later through HelloWorldCompleted. userState
        ''' comes back unchanged in the event args, so the caller can match a reply to its request
        ''' or cancel the call with CancelAsync.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Creates the completion delegate on first use. Reusing one instance means later calls
            ' do not allocate a new delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' The base class ties the call to the synchronization context that is current when the
            ' call starts. In a Windows Forms or WPF program that starts the call from the UI
            ' thread, the completion handler therefore runs back on that thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's InvokeCompletedEventArgs typed as Object, as
        ''' SendOrPostCallback requires, and converts it back before use.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate field that Visual Basic creates for
            ' the HelloWorldCompleted event. When nothing is subscribed it is Nothing, and both
            ' the cast and the creation of the event args are skipped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are not thrown here. They travel in the Error and
                ' Cancelled arguments, so a handler has to check them itself.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent with its own action URI under the same binding, which lets the server tell dummy
        ''' apart from HelloWorld even though neither sends arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/dummy", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dummy() As String
            ' With no arguments, the request body carries only the empty dummy wrapper element.
            Dim results() As Object = Me.Invoke("dummy", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Chains to the two-argument overload, so both paths share one delegate field and one
        ''' InvokeAsync call.
        ''' </summary>
        Public Overloads Sub dummyAsync()
            Me.dummyAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Several dummyAsync calls may be pending at once. The base class rejects a new call whose
        ''' non-Nothing userState matches one still pending, so each concurrent call needs its own
        ''' state object.
        ''' </summary>
        Public Overloads Sub dummyAsync(ByVal userState As Object)
            If (Me.dummyOperationCompleted Is Nothing) Then
                Me.dummyOperationCompleted = AddressOf Me.OndummyOperationCompleted
            End If
            Me.InvokeAsync("dummy", New Object(-1) {}, Me.dummyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each dummyAsync call, whatever its outcome, because the base class posts
        ''' this callback for success, failure and cancellation alike.
        ''' </summary>
        Private Sub OndummyOperationCompleted(ByVal arg As Object)
            If (Not (Me.dummyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent dummyCompleted(Me, New dummyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/URLInstaladores", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function URLInstaladores() As String
            ' Like every parameterless operation here, the request has no payload, so the reply
            ' depends only on the server's state when the call is made.
            Dim results() As Object = Me.Invoke("URLInstaladores", New Object(-1) {})
            ' The string is handed back as received. No trimming, parsing or checking happens here
            ' or in any other operation of this class.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub URLInstaladoresAsync()
            Me.URLInstaladoresAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' A call that is still pending can be stopped through CancelAsync with the same userState
        ''' passed here.
        ''' </summary>
        Public Overloads Sub URLInstaladoresAsync(ByVal userState As Object)
            If (Me.URLInstaladoresOperationCompleted Is Nothing) Then
                Me.URLInstaladoresOperationCompleted = AddressOf Me.OnURLInstaladoresOperationCompleted
            End If
            Me.InvokeAsync("URLInstaladores", New Object(-1) {}, Me.URLInstaladoresOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds new URLInstaladoresCompletedEventArgs for each completion, so a handler never
        ''' sees the args of an earlier call.
        ''' </summary>
        Private Sub OnURLInstaladoresOperationCompleted(ByVal arg As Object)
            If (Not (Me.URLInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent URLInstaladoresCompleted(Me, New URLInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/USERInstaladores", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function USERInstaladores() As String
            ' Each call makes its own round trip to the server, and this class caches none of the
            ' values it reads.
            Dim results() As Object = Me.Invoke("USERInstaladores", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub USERInstaladoresAsync()
            Me.USERInstaladoresAsync(Nothing)
        End Sub
        
        Public Overloads Sub USERInstaladoresAsync(ByVal userState As Object)
            If (Me.USERInstaladoresOperationCompleted Is Nothing) Then
                Me.USERInstaladoresOperationCompleted = AddressOf Me.OnUSERInstaladoresOperationCompleted
            End If
            Me.InvokeAsync("USERInstaladores", New Object(-1) {}, Me.USERInstaladoresOperationCompleted, userState)
        End Sub
        
        Private Sub OnUSERInstaladoresOperationCompleted(ByVal arg As Object)
            If (Not (Me.USERInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent USERInstaladoresCompleted(Me, New USERInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/PASSWORDInstaladores", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PASSWORDInstaladores() As String
            ' The returned string is not kept by this class; every field here holds either a
            ' completion delegate or the credentials flag, never a reply.
            Dim results() As Object = Me.Invoke("PASSWORDInstaladores", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PASSWORDInstaladoresAsync()
            Me.PASSWORDInstaladoresAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Pending calls are tracked by state object across every operation on this instance, not
        ''' per operation. Reusing a state object that another pending call on this instance still
        ''' holds is rejected, even if that call is for a different operation.
        ''' </summary>
        Public Overloads Sub PASSWORDInstaladoresAsync(ByVal userState As Object)
            If (Me.PASSWORDInstaladoresOperationCompleted Is Nothing) Then
                Me.PASSWORDInstaladoresOperationCompleted = AddressOf Me.OnPASSWORDInstaladoresOperationCompleted
            End If
            Me.InvokeAsync("PASSWORDInstaladores", New Object(-1) {}, Me.PASSWORDInstaladoresOperationCompleted, userState)
        End Sub
        
        Private Sub OnPASSWORDInstaladoresOperationCompleted(ByVal arg As Object)
            If (Not (Me.PASSWORDInstaladoresCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PASSWORDInstaladoresCompleted(Me, New PASSWORDInstaladoresCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/VersionCP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCP() As String
            ' The value is returned exactly as the server formats it. Any comparison with another
            ' version is left to the callers.
            Dim results() As Object = Me.Invoke("VersionCP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub VersionCPAsync()
            Me.VersionCPAsync(Nothing)
        End Sub
        
        Public Overloads Sub VersionCPAsync(ByVal userState As Object)
            If (Me.VersionCPOperationCompleted Is Nothing) Then
                Me.VersionCPOperationCompleted = AddressOf Me.OnVersionCPOperationCompleted
            End If
            Me.InvokeAsync("VersionCP", New Object(-1) {}, Me.VersionCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionCPOperationCompleted(ByVal arg As Object)
            If (Not (Me.VersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersionCPCompleted(Me, New VersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/FechaVersionCP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionCP() As Date
            ' Invoke deserializes the reply into a Date because this method is declared to return
            ' one, so element zero already holds a Date when it arrives here.
            Dim results() As Object = Me.Invoke("FechaVersionCP", New Object(-1) {})
            ' CType to Date turns a Nothing element into the default Date value, the same as
            ' Date.MinValue, instead of failing. A caller cannot tell a missing value from that
            ' value.
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub FechaVersionCPAsync()
            Me.FechaVersionCPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The Date result is not returned from this method; it is delivered later through
        ''' FechaVersionCPCompleted.
        ''' </summary>
        Public Overloads Sub FechaVersionCPAsync(ByVal userState As Object)
            If (Me.FechaVersionCPOperationCompleted Is Nothing) Then
                Me.FechaVersionCPOperationCompleted = AddressOf Me.OnFechaVersionCPOperationCompleted
            End If
            Me.InvokeAsync("FechaVersionCP", New Object(-1) {}, Me.FechaVersionCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionCPOperationCompleted(ByVal arg As Object)
            If (Not (Me.FechaVersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FechaVersionCPCompleted(Me, New FechaVersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/ResumenVersionCP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionCP() As String
            Dim results() As Object = Me.Invoke("ResumenVersionCP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ResumenVersionCPAsync()
            Me.ResumenVersionCPAsync(Nothing)
        End Sub
        
        Public Overloads Sub ResumenVersionCPAsync(ByVal userState As Object)
            If (Me.ResumenVersionCPOperationCompleted Is Nothing) Then
                Me.ResumenVersionCPOperationCompleted = AddressOf Me.OnResumenVersionCPOperationCompleted
            End If
            Me.InvokeAsync("ResumenVersionCP", New Object(-1) {}, Me.ResumenVersionCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionCPOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResumenVersionCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResumenVersionCPCompleted(Me, New ResumenVersionCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only CP operation that takes an argument. version_instalada becomes a child element
        ''' of the request wrapper under that same name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/ResumenVersionCPPreciso", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionCPPreciso(ByVal version_instalada As String) As String()
            ' The argument array must list the values in the declared parameter order, which here
            ' means just version_instalada.
            Dim results() As Object = Me.Invoke("ResumenVersionCPPreciso", New Object() {version_instalada})
            ' The reply is cast to a String array, and a Nothing reply stays Nothing. Callers
            ' therefore need to check the reply before reading Length or indexing into it.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Convenience overload that uses Nothing as the state object and forwards the argument
        ''' unchanged.
        ''' </summary>
        Public Overloads Sub ResumenVersionCPPrecisoAsync(ByVal version_instalada As String)
            Me.ResumenVersionCPPrecisoAsync(version_instalada, Nothing)
        End Sub
        
        Public Overloads Sub ResumenVersionCPPrecisoAsync(ByVal version_instalada As String, ByVal userState As Object)
            If (Me.ResumenVersionCPPrecisoOperationCompleted Is Nothing) Then
                Me.ResumenVersionCPPrecisoOperationCompleted = AddressOf Me.OnResumenVersionCPPrecisoOperationCompleted
            End If
            ' The argument is placed into the array when this method runs, so the request uses the
            ' value that version_instalada had at that moment.
            Me.InvokeAsync("ResumenVersionCPPreciso", New Object() {version_instalada}, Me.ResumenVersionCPPrecisoOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionCPPrecisoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResumenVersionCPPrecisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResumenVersionCPPrecisoCompleted(Me, New ResumenVersionCPPrecisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The function name, the action URI and the string passed to Invoke all use
        ''' NAMEInstaladorCP exactly as written. Renaming the function without changing the string
        ''' breaks the Invoke lookup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/NAMEInstaladorCP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorCP() As String
            Dim results() As Object = Me.Invoke("NAMEInstaladorCP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub NAMEInstaladorCPAsync()
            Me.NAMEInstaladorCPAsync(Nothing)
        End Sub
        
        Public Overloads Sub NAMEInstaladorCPAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorCPOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorCPOperationCompleted = AddressOf Me.OnNAMEInstaladorCPOperationCompleted
            End If
            Me.InvokeAsync("NAMEInstaladorCP", New Object(-1) {}, Me.NAMEInstaladorCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorCPOperationCompleted(ByVal arg As Object)
            If (Not (Me.NAMEInstaladorCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NAMEInstaladorCPCompleted(Me, New NAMEInstaladorCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/PATHTInstaladorCP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorCP() As String
            Dim results() As Object = Me.Invoke("PATHTInstaladorCP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PATHTInstaladorCPAsync()
            Me.PATHTInstaladorCPAsync(Nothing)
        End Sub
        
        Public Overloads Sub PATHTInstaladorCPAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorCPOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorCPOperationCompleted = AddressOf Me.OnPATHTInstaladorCPOperationCompleted
            End If
            ' Nothing stops PATHTInstaladorCPAsync and NAMEInstaladorCPAsync from running at the
            ' same time. Their replies may arrive in either order, and each arrives through its
            ' own event.
            Me.InvokeAsync("PATHTInstaladorCP", New Object(-1) {}, Me.PATHTInstaladorCPOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorCPOperationCompleted(ByVal arg As Object)
            If (Not (Me.PATHTInstaladorCPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PATHTInstaladorCPCompleted(Me, New PATHTInstaladorCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/VersionGT", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionGT() As String
            ' Calls to VersionGT and FechaVersionGT are two independent requests. Nothing in this
            ' class guarantees that the two answers describe the same server state.
            Dim results() As Object = Me.Invoke("VersionGT", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub VersionGTAsync()
            Me.VersionGTAsync(Nothing)
        End Sub
        
        Public Overloads Sub VersionGTAsync(ByVal userState As Object)
            If (Me.VersionGTOperationCompleted Is Nothing) Then
                Me.VersionGTOperationCompleted = AddressOf Me.OnVersionGTOperationCompleted
            End If
            Me.InvokeAsync("VersionGT", New Object(-1) {}, Me.VersionGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionGTOperationCompleted(ByVal arg As Object)
            If (Not (Me.VersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersionGTCompleted(Me, New VersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/FechaVersionGT", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionGT() As Date
            Dim results() As Object = Me.Invoke("FechaVersionGT", New Object(-1) {})
            ' Any time zone handling is whatever XML deserialization applied to the reply; this
            ' line only unboxes the value.
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub FechaVersionGTAsync()
            Me.FechaVersionGTAsync(Nothing)
        End Sub
        
        Public Overloads Sub FechaVersionGTAsync(ByVal userState As Object)
            If (Me.FechaVersionGTOperationCompleted Is Nothing) Then
                Me.FechaVersionGTOperationCompleted = AddressOf Me.OnFechaVersionGTOperationCompleted
            End If
            Me.InvokeAsync("FechaVersionGT", New Object(-1) {}, Me.FechaVersionGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionGTOperationCompleted(ByVal arg As Object)
            If (Not (Me.FechaVersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FechaVersionGTCompleted(Me, New FechaVersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/ResumenVersionGT", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionGT() As String
            Dim results() As Object = Me.Invoke("ResumenVersionGT", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ResumenVersionGTAsync()
            Me.ResumenVersionGTAsync(Nothing)
        End Sub
        
        Public Overloads Sub ResumenVersionGTAsync(ByVal userState As Object)
            If (Me.ResumenVersionGTOperationCompleted Is Nothing) Then
                Me.ResumenVersionGTOperationCompleted = AddressOf Me.OnResumenVersionGTOperationCompleted
            End If
            Me.InvokeAsync("ResumenVersionGT", New Object(-1) {}, Me.ResumenVersionGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionGTOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResumenVersionGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RaiseEvent calls the handlers one after another on the current thread. An
                ' exception from one handler stops the remaining handlers and leaves this method.
                RaiseEvent ResumenVersionGTCompleted(Me, New ResumenVersionGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/NAMEInstaladorGT", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorGT() As String
            Dim results() As Object = Me.Invoke("NAMEInstaladorGT", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub NAMEInstaladorGTAsync()
            Me.NAMEInstaladorGTAsync(Nothing)
        End Sub
        
        Public Overloads Sub NAMEInstaladorGTAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorGTOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorGTOperationCompleted = AddressOf Me.OnNAMEInstaladorGTOperationCompleted
            End If
            Me.InvokeAsync("NAMEInstaladorGT", New Object(-1) {}, Me.NAMEInstaladorGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorGTOperationCompleted(ByVal arg As Object)
            If (Not (Me.NAMEInstaladorGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NAMEInstaladorGTCompleted(Me, New NAMEInstaladorGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/PATHTInstaladorGT", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorGT() As String
            Dim results() As Object = Me.Invoke("PATHTInstaladorGT", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PATHTInstaladorGTAsync()
            Me.PATHTInstaladorGTAsync(Nothing)
        End Sub
        
        Public Overloads Sub PATHTInstaladorGTAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorGTOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorGTOperationCompleted = AddressOf Me.OnPATHTInstaladorGTOperationCompleted
            End If
            Me.InvokeAsync("PATHTInstaladorGT", New Object(-1) {}, Me.PATHTInstaladorGTOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorGTOperationCompleted(ByVal arg As Object)
            If (Not (Me.PATHTInstaladorGTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PATHTInstaladorGTCompleted(Me, New PATHTInstaladorGTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as ResumenVersionCPPreciso but its own action and operation name, so
        ''' the server receives the two as separate operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/ResumenVersionGTPreciso", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionGTPreciso(ByVal version_instalada As String) As String()
            Dim results() As Object = Me.Invoke("ResumenVersionGTPreciso", New Object() {version_instalada})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub ResumenVersionGTPrecisoAsync(ByVal version_instalada As String)
            Me.ResumenVersionGTPrecisoAsync(version_instalada, Nothing)
        End Sub
        
        Public Overloads Sub ResumenVersionGTPrecisoAsync(ByVal version_instalada As String, ByVal userState As Object)
            If (Me.ResumenVersionGTPrecisoOperationCompleted Is Nothing) Then
                Me.ResumenVersionGTPrecisoOperationCompleted = AddressOf Me.OnResumenVersionGTPrecisoOperationCompleted
            End If
            ' As with every Async method here, the only links between this call and the
            ' ResumenVersionGTPrecisoCompleted event it later raises are the delegate field and
            ' the state object.
            Me.InvokeAsync("ResumenVersionGTPreciso", New Object() {version_instalada}, Me.ResumenVersionGTPrecisoOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionGTPrecisoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResumenVersionGTPrecisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResumenVersionGTPrecisoCompleted(Me, New ResumenVersionGTPrecisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/VersionSM", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionSM() As String
            ' This class has no Preciso counterpart for VersionSM, so the SM suffix, unlike CP and
            ' GT, has no call that returns an array. The same holds for TP.
            Dim results() As Object = Me.Invoke("VersionSM", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub VersionSMAsync()
            Me.VersionSMAsync(Nothing)
        End Sub
        
        Public Overloads Sub VersionSMAsync(ByVal userState As Object)
            If (Me.VersionSMOperationCompleted Is Nothing) Then
                Me.VersionSMOperationCompleted = AddressOf Me.OnVersionSMOperationCompleted
            End If
            Me.InvokeAsync("VersionSM", New Object(-1) {}, Me.VersionSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionSMOperationCompleted(ByVal arg As Object)
            If (Not (Me.VersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the whole Results array, not just element zero, so the
                ' CType conversion that VersionSM applies is not done in this method.
                RaiseEvent VersionSMCompleted(Me, New VersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/FechaVersionSM", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionSM() As Date
            ' The FechaVersion functions for CP, GT, SM and TP are the only operations here that
            ' return Date. All the others return String or, for the Preciso ones, a String array.
            Dim results() As Object = Me.Invoke("FechaVersionSM", New Object(-1) {})
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub FechaVersionSMAsync()
            Me.FechaVersionSMAsync(Nothing)
        End Sub
        
        Public Overloads Sub FechaVersionSMAsync(ByVal userState As Object)
            If (Me.FechaVersionSMOperationCompleted Is Nothing) Then
                Me.FechaVersionSMOperationCompleted = AddressOf Me.OnFechaVersionSMOperationCompleted
            End If
            Me.InvokeAsync("FechaVersionSM", New Object(-1) {}, Me.FechaVersionSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionSMOperationCompleted(ByVal arg As Object)
            If (Not (Me.FechaVersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FechaVersionSMCompleted(Me, New FechaVersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/ResumenVersionSM", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionSM() As String
            Dim results() As Object = Me.Invoke("ResumenVersionSM", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ResumenVersionSMAsync()
            Me.ResumenVersionSMAsync(Nothing)
        End Sub
        
        Public Overloads Sub ResumenVersionSMAsync(ByVal userState As Object)
            If (Me.ResumenVersionSMOperationCompleted Is Nothing) Then
                Me.ResumenVersionSMOperationCompleted = AddressOf Me.OnResumenVersionSMOperationCompleted
            End If
            Me.InvokeAsync("ResumenVersionSM", New Object(-1) {}, Me.ResumenVersionSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionSMOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResumenVersionSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResumenVersionSMCompleted(Me, New ResumenVersionSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/PATHTInstaladorSM", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorSM() As String
            ' PATHTInstaladorSM is declared before NAMEInstaladorSM, the reverse of the CP and GT
            ' groups. Member order has no effect on the requests that are sent.
            Dim results() As Object = Me.Invoke("PATHTInstaladorSM", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PATHTInstaladorSMAsync()
            Me.PATHTInstaladorSMAsync(Nothing)
        End Sub
        
        Public Overloads Sub PATHTInstaladorSMAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorSMOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorSMOperationCompleted = AddressOf Me.OnPATHTInstaladorSMOperationCompleted
            End If
            Me.InvokeAsync("PATHTInstaladorSM", New Object(-1) {}, Me.PATHTInstaladorSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorSMOperationCompleted(ByVal arg As Object)
            If (Not (Me.PATHTInstaladorSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PATHTInstaladorSMCompleted(Me, New PATHTInstaladorSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/NAMEInstaladorSM", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorSM() As String
            Dim results() As Object = Me.Invoke("NAMEInstaladorSM", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub NAMEInstaladorSMAsync()
            Me.NAMEInstaladorSMAsync(Nothing)
        End Sub
        
        Public Overloads Sub NAMEInstaladorSMAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorSMOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorSMOperationCompleted = AddressOf Me.OnNAMEInstaladorSMOperationCompleted
            End If
            Me.InvokeAsync("NAMEInstaladorSM", New Object(-1) {}, Me.NAMEInstaladorSMOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorSMOperationCompleted(ByVal arg As Object)
            If (Not (Me.NAMEInstaladorSMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NAMEInstaladorSMCompleted(Me, New NAMEInstaladorSMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/VersionTP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionTP() As String
            Dim results() As Object = Me.Invoke("VersionTP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub VersionTPAsync()
            Me.VersionTPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Blocking and async calls can be mixed on one instance. The synchronous VersionTP neither
        ''' touches this delegate field nor raises VersionTPCompleted.
        ''' </summary>
        Public Overloads Sub VersionTPAsync(ByVal userState As Object)
            If (Me.VersionTPOperationCompleted Is Nothing) Then
                Me.VersionTPOperationCompleted = AddressOf Me.OnVersionTPOperationCompleted
            End If
            Me.InvokeAsync("VersionTP", New Object(-1) {}, Me.VersionTPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when VersionTPAsync started, not necessarily on a worker
        ''' thread. Long work in a VersionTPCompleted handler can therefore hold up that context,
        ''' for example a UI thread.
        ''' </summary>
        Private Sub OnVersionTPOperationCompleted(ByVal arg As Object)
            If (Not (Me.VersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersionTPCompleted(Me, New VersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/FechaVersionTP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FechaVersionTP() As Date
            Dim results() As Object = Me.Invoke("FechaVersionTP", New Object(-1) {})
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub FechaVersionTPAsync()
            Me.FechaVersionTPAsync(Nothing)
        End Sub
        
        Public Overloads Sub FechaVersionTPAsync(ByVal userState As Object)
            If (Me.FechaVersionTPOperationCompleted Is Nothing) Then
                Me.FechaVersionTPOperationCompleted = AddressOf Me.OnFechaVersionTPOperationCompleted
            End If
            ' This class never inspects the state object; it only hands it to the base class,
            ' which returns it in the event args.
            Me.InvokeAsync("FechaVersionTP", New Object(-1) {}, Me.FechaVersionTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnFechaVersionTPOperationCompleted(ByVal arg As Object)
            If (Not (Me.FechaVersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FechaVersionTPCompleted(Me, New FechaVersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/ResumenVersionTP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResumenVersionTP() As String
            ' The ResumenVersion calls without Preciso return a single String, while the Preciso
            ' forms return an array. Callers that switch between them must handle both shapes.
            Dim results() As Object = Me.Invoke("ResumenVersionTP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ResumenVersionTPAsync()
            Me.ResumenVersionTPAsync(Nothing)
        End Sub
        
        Public Overloads Sub ResumenVersionTPAsync(ByVal userState As Object)
            If (Me.ResumenVersionTPOperationCompleted Is Nothing) Then
                Me.ResumenVersionTPOperationCompleted = AddressOf Me.OnResumenVersionTPOperationCompleted
            End If
            Me.InvokeAsync("ResumenVersionTP", New Object(-1) {}, Me.ResumenVersionTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnResumenVersionTPOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResumenVersionTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResumenVersionTPCompleted(Me, New ResumenVersionTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/NAMEInstaladorTP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NAMEInstaladorTP() As String
            Dim results() As Object = Me.Invoke("NAMEInstaladorTP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub NAMEInstaladorTPAsync()
            Me.NAMEInstaladorTPAsync(Nothing)
        End Sub
        
        Public Overloads Sub NAMEInstaladorTPAsync(ByVal userState As Object)
            If (Me.NAMEInstaladorTPOperationCompleted Is Nothing) Then
                Me.NAMEInstaladorTPOperationCompleted = AddressOf Me.OnNAMEInstaladorTPOperationCompleted
            End If
            ' The operation name here must match the synchronous NAMEInstaladorTP function,
            ' because InvokeAsync uses the same name-based metadata lookup as Invoke.
            Me.InvokeAsync("NAMEInstaladorTP", New Object(-1) {}, Me.NAMEInstaladorTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnNAMEInstaladorTPOperationCompleted(ByVal arg As Object)
            ' When no handler is attached to NAMEInstaladorTPCompleted, the reply is received and
            ' then dropped without any error.
            If (Not (Me.NAMEInstaladorTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NAMEInstaladorTPCompleted(Me, New NAMEInstaladorTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.melrilia.com.ar/ws/PATHTInstaladorTP", RequestNamespace:="http://www.melrilia.com.ar/ws/", ResponseNamespace:="http://www.melrilia.com.ar/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PATHTInstaladorTP() As String
            Dim results() As Object = Me.Invoke("PATHTInstaladorTP", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PATHTInstaladorTPAsync()
            Me.PATHTInstaladorTPAsync(Nothing)
        End Sub
        
        Public Overloads Sub PATHTInstaladorTPAsync(ByVal userState As Object)
            If (Me.PATHTInstaladorTPOperationCompleted Is Nothing) Then
                Me.PATHTInstaladorTPOperationCompleted = AddressOf Me.OnPATHTInstaladorTPOperationCompleted
            End If
            Me.InvokeAsync("PATHTInstaladorTP", New Object(-1) {}, Me.PATHTInstaladorTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnPATHTInstaladorTPOperationCompleted(ByVal arg As Object)
            ' This is the last of the per-operation handlers. Adding an operation means adding a
            ' field, an event, a function, two Async overloads and a handler like this one.
            If (Not (Me.PATHTInstaladorTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PATHTInstaladorTPCompleted(Me, New PATHTInstaladorTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which stops the pending call started with this userState.
        ''' That call still completes through its handler with Cancelled set to True, so its
        ''' Completed event fires. Calls made through a base-typed reference reach the base method
        ''' directly, with the same effect.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as a local web service for the credential logic. It
        ''' looks only at the host name and the port, not at the path or the scheme.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local, and the early return keeps it away from New
            ' Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri accepts only an absolute address. A relative or malformed one throws
            ' UriFormatException, which reaches whoever called the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Only this branch returns True; every other address, including any remote host,
                ' falls through to False.
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
