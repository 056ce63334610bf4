Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    ''' <summary>
    ''' Client proxy for the SOAP service. insert calls the remote insert operation synchronously or
    ''' asynchronously, and the Url and UseDefaultCredentials wrappers keep Windows default
    ''' credentials on only while the target is a local server.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for insertAsync; it is created on first use and reused for later
        ''' calls.
        ''' </summary>
        Private insertOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes true once a caller sets UseDefaultCredentials, or when the constructor finds a
        ''' non-local URL. The Url setter then leaves the credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.WebServiceZeiterfassung_localhost_Service1
            ' For localhost on port 1024 or higher, default credentials are switched on but not
            ' marked as explicit, so a later move to another host can switch them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when moving from a local URL to a non-local
                ' one and nobody set them explicitly. For example, moving from localhost:8080 to
                ' another host turns them off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event insertCompleted As insertCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/insert", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function insert(ByVal BenutzerID As Integer, ByVal grundID As String) As Integer
            ' Invoke sends both arguments in the SOAP request and returns the response values; the
            ' first of these is the service's integer result.
            Dim results() As Object = Me.Invoke("insert", New Object() {BenutzerID, grundID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub insertAsync(ByVal BenutzerID As Integer, ByVal grundID As String)
            Me.insertAsync(BenutzerID, grundID, Nothing)
        End Sub
        
        Public Overloads Sub insertAsync(ByVal BenutzerID As Integer, ByVal grundID As String, ByVal userState As Object)
            If (Me.insertOperationCompleted Is Nothing) Then
                Me.insertOperationCompleted = AddressOf Me.OninsertOperationCompleted
            End If
            ' userState is passed through to insertCompletedEventArgs so that a caller can match
            ' each completion to its call; CancelAsync takes the same object.
            Me.InvokeAsync("insert", New Object() {BenutzerID, grundID}, Me.insertOperationCompleted, userState)
        End Sub
        
        Private Sub OninsertOperationCompleted(ByVal arg As Object)
            ' insertCompletedEvent is the hidden field behind the event. It is Nothing when no
            ' handler is attached, and then no event arguments are built.
            If (Not (Me.insertCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent insertCompleted(Me, New insertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing or empty URL never counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Only host localhost on port 1024 or above counts as local, so localhost on port 80
            ' gives false. A string that is not an absolute URI makes the Uri constructor throw.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class insertCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                ' This throws if the call failed (wrapping the stored error) or was cancelled, so
                ' results(0) is only read after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
End Namespace
