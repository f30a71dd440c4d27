' Wraps a SOAP authentication web service as a client proxy: Service1 turns each of five
' operations into a blocking call through Invoke and a non-blocking call through InvokeAsync, and
' casts the returned object array to the declared result type. Every async call follows the same
' path: a per-operation SendOrPostCallback field is created on first use, the base class calls it
' when the reply arrives, and it raises a matching Completed event whose args class reads the same
' result array. The Url and UseDefaultCredentials properties share a flag, so that credentials
' switched on automatically for a localhost address are switched off again when the URL moves
' elsewhere, unless the caller set them. The application class holds the items that
' getUserApplications returns.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.gartenex.id
    
    ''' <summary>
    ''' Client proxy whose endpoint comes from the application settings; one instance can run
    ''' several async calls, told apart by their userState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_WAS", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for tokenIsValid, left Nothing until the first async call so the
        ''' delegate is built once and then reused.
        ''' </summary>
        Private tokenIsValidOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for getUserApplications, created lazily in the same way as the
        ''' tokenIsValid one.
        ''' </summary>
        Private getUserApplicationsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for requestToken, created lazily in the same way.
        ''' </summary>
        Private requestTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for getUserByToken, created lazily in the same way.
        ''' </summary>
        Private getUserByTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for getMd5Password, created lazily in the same way.
        ''' </summary>
        Private getMd5PasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the starting URL was not
        ''' local; the Url setter reads it to decide whether it may turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter below, so the local-to-remote credential check
            ' already runs here.
            Me.Url = Global.solvirio_service_starter.My.MySettings.Default.solvirioStarter_com_gartenex_id_Service1
            ' A localhost URL on port 1024 or above gets default credentials automatically; any
            ' other URL leaves the base default alone and counts as an explicit choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because the shadowing UseDefaultCredentials
                ' setter has just set the flag to True; clearing it marks the credentials as
                ' automatic, so a later move to a remote URL can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that moving from a local address to a non-local one, while
        ''' credentials were only set automatically, turns default credentials off before the new
        ''' URL is stored. For example, after construction with a localhost URL on port 8080,
        ''' UseDefaultCredentials is True and the flag is False; setting Url to a remote host then
        ''' makes UseDefaultCredentials False.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old address is tested here, so this check has to run before the assignment
                ' below overwrites MyBase.Url.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, not the shadowing one, so the explicit
                    ' flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by a caller is recorded as explicit,
        ''' which stops the Url setter from overriding it later.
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
        ''' Raised when a tokenIsValidAsync call finishes, also on error or cancellation; handlers
        ''' should check Error and Cancelled before they read results.
        ''' </summary>
        Public Event tokenIsValidCompleted As tokenIsValidCompletedEventHandler
        
        Public Event getUserApplicationsCompleted As getUserApplicationsCompletedEventHandler
        
        Public Event requestTokenCompleted As requestTokenCompletedEventHandler
        
        Public Event getUserByTokenCompleted As getUserByTokenCompletedEventHandler
        
        Public Event getMd5PasswordCompleted As getMd5PasswordCompletedEventHandler
        
        ''' <summary>
        ''' Sends token and uniqueID as a wrapped document-literal request and returns two values
        ''' through ByRef: results(0) is the validity flag and results(1) tells whether the reply
        ''' contained it, so False with Specified False means no value came back, not a rejected
        ''' token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WAS/tokenIsValid", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub tokenIsValid(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal uniqueID As String, ByRef tokenIsValidResult As Boolean, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef tokenIsValidResultSpecified As Boolean)
            ' The argument array must follow the parameter order, because Invoke maps its values
            ' onto the parameters by position.
            Dim results() As Object = Me.Invoke("tokenIsValid", New Object() {token, uniqueID})
            tokenIsValidResult = CType(results(0),Boolean)
            tokenIsValidResultSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Overload that passes Nothing as user state; the outcome arrives only through
        ''' tokenIsValidCompleted.
        ''' </summary>
        Public Overloads Sub tokenIsValidAsync(ByVal token As String, ByVal uniqueID As String)
            Me.tokenIsValidAsync(token, uniqueID, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back in the event args and is the key CancelAsync uses to cancel this
        ''' call.
        ''' </summary>
        Public Overloads Sub tokenIsValidAsync(ByVal token As String, ByVal uniqueID As String, ByVal userState As Object)
            If (Me.tokenIsValidOperationCompleted Is Nothing) Then
                Me.tokenIsValidOperationCompleted = AddressOf Me.OntokenIsValidOperationCompleted
            End If
            Me.InvokeAsync("tokenIsValid", New Object() {token, uniqueID}, Me.tokenIsValidOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when the reply arrives, with the InvokeCompletedEventArgs built
        ''' by InvokeAsync; if no handler is attached, the result is dropped.
        ''' </summary>
        Private Sub OntokenIsValidOperationCompleted(ByVal arg As Object)
            ' tokenIsValidCompletedEvent is the backing field Visual Basic creates for the event;
            ' it is Nothing while no handler is attached.
            If (Not (Me.tokenIsValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent tokenIsValidCompleted(Me, New tokenIsValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the applications the service lists for a token; the array element is nullable,
        ''' so the result can be Nothing as well as empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WAS/getUserApplications", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUserApplications(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Web_Authentication_Service"), System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)> application()
            Dim results() As Object = Me.Invoke("getUserApplications", New Object() {token})
            Return CType(results(0),application())
        End Function
        
        ''' <summary>
        ''' Overload with no user state; the outcome arrives through getUserApplicationsCompleted.
        ''' </summary>
        Public Overloads Sub getUserApplicationsAsync(ByVal token As String)
            Me.getUserApplicationsAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Builds the callback once, then queues the call with userState as its cancel key.
        ''' </summary>
        Public Overloads Sub getUserApplicationsAsync(ByVal token As String, ByVal userState As Object)
            If (Me.getUserApplicationsOperationCompleted Is Nothing) Then
                Me.getUserApplicationsOperationCompleted = AddressOf Me.OngetUserApplicationsOperationCompleted
            End If
            Me.InvokeAsync("getUserApplications", New Object() {token}, Me.getUserApplicationsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the completion data as getUserApplicationsCompletedEventArgs, but only when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OngetUserApplicationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getUserApplicationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getUserApplicationsCompleted(Me, New getUserApplicationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends five string fields and returns the service's string reply, which may be Nothing
        ''' because the response element is nullable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WAS/requestToken", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function requestToken(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal email As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal md5password As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal uniqueId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UTCTimeStamp As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal securityHash As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The argument order here must match the parameter order of the SOAP method, because
            ' Invoke serializes the values by position.
            Dim results() As Object = Me.Invoke("requestToken", New Object() {email, md5password, uniqueId, UTCTimeStamp, securityHash})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub requestTokenAsync(ByVal email As String, ByVal md5password As String, ByVal uniqueId As String, ByVal UTCTimeStamp As String, ByVal securityHash As String)
            Me.requestTokenAsync(email, md5password, uniqueId, UTCTimeStamp, securityHash, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern as the other async starters, here for requestToken.
        ''' </summary>
        Public Overloads Sub requestTokenAsync(ByVal email As String, ByVal md5password As String, ByVal uniqueId As String, ByVal UTCTimeStamp As String, ByVal securityHash As String, ByVal userState As Object)
            If (Me.requestTokenOperationCompleted Is Nothing) Then
                Me.requestTokenOperationCompleted = AddressOf Me.OnrequestTokenOperationCompleted
            End If
            Me.InvokeAsync("requestToken", New Object() {email, md5password, uniqueId, UTCTimeStamp, securityHash}, Me.requestTokenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises requestTokenCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnrequestTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.requestTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent requestTokenCompleted(Me, New requestTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up the user string for a token; a nullable response means the result can be
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WAS/getUserByToken", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUserByToken(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("getUserByToken", New Object() {token})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getUserByTokenAsync(ByVal token As String)
            Me.getUserByTokenAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern, for getUserByToken.
        ''' </summary>
        Public Overloads Sub getUserByTokenAsync(ByVal token As String, ByVal userState As Object)
            If (Me.getUserByTokenOperationCompleted Is Nothing) Then
                Me.getUserByTokenOperationCompleted = AddressOf Me.OngetUserByTokenOperationCompleted
            End If
            Me.InvokeAsync("getUserByToken", New Object() {token}, Me.getUserByTokenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getUserByTokenCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OngetUserByTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.getUserByTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getUserByTokenCompleted(Me, New getUserByTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four string fields in the declared order and returns the string reply, which can
        ''' be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WAS/getMd5Password", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getMd5Password(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal mail As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal secret As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UTCTimeStamp As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal securityHash As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("getMd5Password", New Object() {mail, secret, UTCTimeStamp, securityHash})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getMd5PasswordAsync(ByVal mail As String, ByVal secret As String, ByVal UTCTimeStamp As String, ByVal securityHash As String)
            Me.getMd5PasswordAsync(mail, secret, UTCTimeStamp, securityHash, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern, for getMd5Password.
        ''' </summary>
        Public Overloads Sub getMd5PasswordAsync(ByVal mail As String, ByVal secret As String, ByVal UTCTimeStamp As String, ByVal securityHash As String, ByVal userState As Object)
            If (Me.getMd5PasswordOperationCompleted Is Nothing) Then
                Me.getMd5PasswordOperationCompleted = AddressOf Me.OngetMd5PasswordOperationCompleted
            End If
            Me.InvokeAsync("getMd5Password", New Object() {mail, secret, UTCTimeStamp, securityHash}, Me.getMd5PasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getMd5PasswordCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OngetMd5PasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.getMd5PasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getMd5PasswordCompleted(Me, New getMd5PasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call that was started with the same userState; its Completed
        ''' event then reports Cancelled, and reading its Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' One application returned by getUserApplications, mapped by XmlSerializer under the service's
    ''' data contract namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Web_Authentication_Service")>  _
    Public Class application
        
        Private appIdField As Integer
        
        Private appIdFieldSpecified As Boolean
        
        Private nameField As String
        
        Public Property appId() As Integer
            Get
                Return Me.appIdField
            End Get
            Set
                Me.appIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with appId: XmlSerializer sets it to True when the appId element is present and
        ''' writes appId only while it is True, so 0 with Specified False means the element was
        ''' absent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property appIdSpecified() As Boolean
            Get
                Return Me.appIdFieldSpecified
            End Get
            Set
                Me.appIdFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable element, so name can be Nothing when the service sends a nil value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the raw result array of an async tokenIsValid call; both properties call
    ''' RaiseExceptionIfNecessary first, so after an error or cancellation they throw instead of
    ''' returning values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class tokenIsValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these args; results keeps the same index
        ''' layout as the synchronous call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property tokenIsValidResult() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0 is the validity flag, the same position the synchronous tokenIsValid
                ' reads.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property tokenIsValidResultSpecified() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 tells whether the reply contained the flag at all.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for getUserApplicationsAsync; Result throws after an error or cancellation
    ''' and can otherwise be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUserApplicationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As application()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),application())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for requestTokenAsync; Result rethrows the call's error before it returns
    ''' the string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class requestTokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for getUserByTokenAsync, built on the same guarded single-result pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUserByTokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for getMd5PasswordAsync, built on the same guarded single-result pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getMd5PasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signatures for the five Completed events; sender is the Service1 instance that ran
    ''' the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub tokenIsValidCompletedEventHandler(ByVal sender As Object, ByVal e As tokenIsValidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub getUserApplicationsCompletedEventHandler(ByVal sender As Object, ByVal e As getUserApplicationsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub requestTokenCompletedEventHandler(ByVal sender As Object, ByVal e As requestTokenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub getUserByTokenCompletedEventHandler(ByVal sender As Object, ByVal e As getUserByTokenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub getMd5PasswordCompletedEventHandler(ByVal sender As Object, ByVal e As getMd5PasswordCompletedEventArgs)
    
End Namespace
