Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Client for the messenger SOAP service. Each operation has two forms: a blocking one that
''' returns the decoded value, and an event-based asynchronous one that reports through its
''' matching Completed event. SoapHttpClientProtocol supplies the HTTP transport, XML
''' serialization of the argument arrays, timeouts and cancellation. The methods here only pack
''' their arguments in order and unpack the first result. Request and response elements are
''' qualified with the namespaces given in the attributes, so those strings must match what the
''' service expects.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="MessengerWebServiceSoap", [Namespace]:="http://messenger.example/MessengerWebService.asmx")>  _
Public Class MessengerWebService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Cached completion callback for the asynchronous GetConnectServerIp call. It stays
    ''' Nothing until the first asynchronous call creates it, and every later call reuses it.
    ''' The seven fields below follow the same pattern for their own operations.
    ''' </summary>
    Private GetConnectServerIpOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetConnectServerPortOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InsertWebServiceInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private deleteWebserviceInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private updateWebServiceInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private selectWebServiceInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private sendMessageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetImageURLOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller has set UseDefaultCredentials, or whenever the constructor found a
    ''' non-local Url. While it is False, the Url setter may switch default credentials off on
    ''' its own.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' The address comes from the application settings. Assigning through Me.Url runs the
        ' shadowed setter below, which compares against the base Url as it stood before this
        ' assignment.
        Me.Url = Global.WebReference.My.MySettings.Default.FirstEIP_Messenger_WebReference_MessengerWebService
        ' Local means host localhost on port 1024 or above, as tested by
        ' IsLocalFileSystemWebService. Only then are the current Windows credentials sent by
        ' default.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' This assignment goes through the shadowed setter, which marks the flag as
            ' explicitly set. The next line must therefore come after it to undo that mark.
            Me.UseDefaultCredentials = true
            ' Resetting the flag to False marks the credentials as automatic, so a later Url
            ' change to a non-local address can turn them off again. If this line came before
            ' the one above, the flag would end up True.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' A non-local starting Url is treated as though the caller had already decided, so
            ' later Url changes never touch UseDefaultCredentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the inherited Url so that moving the proxy away from a local address also
    ''' withdraws credentials that were switched on automatically.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current base Url is local, the flag shows
            ' the caller did not choose the credentials, and the new value is not local.
            ' Example: built with localhost on 8080 and then pointed at a remote host, the
            ' credentials go off. Pointed at localhost on 9000 instead, they stay on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes MyBase directly so the flag stays False. Going through the shadowed
                ' property would mark the choice as explicit.
                MyBase.UseDefaultCredentials = false
            End If
            ' The new address is stored in every case, after any credential change has been
            ' made.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the inherited property only to record that the caller made a choice. Any
    ''' assignment sets the flag, even one that repeats the current value.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' From here on, the Url setter leaves the credentials alone.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event GetConnectServerIpCompleted As GetConnectServerIpCompletedEventHandler
    
    '''<remarks/>
    Public Event GetConnectServerPortCompleted As GetConnectServerPortCompletedEventHandler
    
    '''<remarks/>
    Public Event InsertWebServiceInfoCompleted As InsertWebServiceInfoCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteWebserviceInfoCompleted As deleteWebserviceInfoCompletedEventHandler
    
    '''<remarks/>
    Public Event updateWebServiceInfoCompleted As updateWebServiceInfoCompletedEventHandler
    
    '''<remarks/>
    Public Event selectWebServiceInfoCompleted As selectWebServiceInfoCompletedEventHandler
    
    '''<remarks/>
    Public Event sendMessageCompleted As sendMessageCompletedEventHandler
    
    '''<remarks/>
    Public Event GetImageURLCompleted As GetImageURLCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/GetConnectServerIp", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetConnectServerIp(ByVal officeId As String, ByVal userId As String) As String
        ' Invoke finds this method by the name string and serializes the array elements in
        ' order as the wrapped request parameters. The string must therefore equal the method
        ' name, and the array order must match the parameter list. The call blocks until the
        ' response arrives; SOAP faults and transport errors surface as exceptions.
        Dim results() As Object = Me.Invoke("GetConnectServerIp", New Object() {officeId, userId})
        ' The response is decoded into an Object array whose first element is the return
        ' value. CType passes Nothing through unchanged, so a Nothing element comes back as
        ' Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetConnectServerIpAsync(ByVal officeId As String, ByVal userId As String)
        ' Forwards with a Nothing state object, so the completion event's UserState is
        ' Nothing.
        Me.GetConnectServerIpAsync(officeId, userId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetConnectServerIpAsync(ByVal officeId As String, ByVal userId As String, ByVal userState As Object)
        ' The callback is created once and kept in the field, so repeated asynchronous calls
        ' share one delegate.
        If (Me.GetConnectServerIpOperationCompleted Is Nothing) Then
            Me.GetConnectServerIpOperationCompleted = AddressOf Me.OnGetConnectServerIpOperationCompleted
        End If
        ' Returns at once while the request runs in the background. The callback is posted
        ' through the synchronization context captured here, so in a Windows Forms app a call
        ' started on the UI thread raises its Completed event on that thread. If a non-Nothing
        ' userState matches a call still pending, the base class rejects it with an exception.
        Me.InvokeAsync("GetConnectServerIp", New Object() {officeId, userId}, Me.GetConnectServerIpOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the captured context when the background call ends, whether it succeeded, failed
    ''' or was cancelled. arg is the InvokeCompletedEventArgs built by the base class.
    ''' </summary>
    Private Sub OnGetConnectServerIpOperationCompleted(ByVal arg As Object)
        ' GetConnectServerIpCompletedEvent is the hidden field Visual Basic declares for the
        ' event. If nobody has subscribed, the outcome is dropped without notice, including
        ' any error.
        If (Not (Me.GetConnectServerIpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the typed event
            ' arguments. Reading Result there rethrows any error, so handlers should check
            ' Error and Cancelled first.
            RaiseEvent GetConnectServerIpCompleted(Me, New GetConnectServerIpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/GetConnectServerPort", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetConnectServerPort(ByVal officeId As String, ByVal userId As String) As String
        ' The port comes back as a String, not a number. Callers must parse it themselves and
        ' deal with text that is not numeric.
        Dim results() As Object = Me.Invoke("GetConnectServerPort", New Object() {officeId, userId})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetConnectServerPortAsync(ByVal officeId As String, ByVal userId As String)
        Me.GetConnectServerPortAsync(officeId, userId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetConnectServerPortAsync(ByVal officeId As String, ByVal userId As String, ByVal userState As Object)
        If (Me.GetConnectServerPortOperationCompleted Is Nothing) Then
            Me.GetConnectServerPortOperationCompleted = AddressOf Me.OnGetConnectServerPortOperationCompleted
        End If
        ' Arguments go in the same order as in the blocking GetConnectServerPort. If the
        ' parameter list changes, both forms must be changed together.
        Me.InvokeAsync("GetConnectServerPort", New Object() {officeId, userId}, Me.GetConnectServerPortOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetConnectServerPortOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetConnectServerPortCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetConnectServerPortCompleted(Me, New GetConnectServerPortCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/InsertWebServiceInfo", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function InsertWebServiceInfo(ByVal officeId As String, ByVal connectServiceIp As String) As Boolean
        ' A False result and a thrown exception are separate outcomes. False arrives in a
        ' normal response, while faults and network errors throw from Invoke.
        Dim results() As Object = Me.Invoke("InsertWebServiceInfo", New Object() {officeId, connectServiceIp})
        ' If the first element is Nothing, CType to Boolean gives False rather than throwing,
        ' so a missing value looks like a False answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub InsertWebServiceInfoAsync(ByVal officeId As String, ByVal connectServiceIp As String)
        Me.InsertWebServiceInfoAsync(officeId, connectServiceIp, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InsertWebServiceInfoAsync(ByVal officeId As String, ByVal connectServiceIp As String, ByVal userState As Object)
        If (Me.InsertWebServiceInfoOperationCompleted Is Nothing) Then
            Me.InsertWebServiceInfoOperationCompleted = AddressOf Me.OnInsertWebServiceInfoOperationCompleted
        End If
        ' The userState given here comes back as UserState in InsertWebServiceInfoCompleted,
        ' which lets a handler tell concurrent inserts apart.
        Me.InvokeAsync("InsertWebServiceInfo", New Object() {officeId, connectServiceIp}, Me.InsertWebServiceInfoOperationCompleted, userState)
    End Sub
    
    Private Sub OnInsertWebServiceInfoOperationCompleted(ByVal arg As Object)
        If (Not (Me.InsertWebServiceInfoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InsertWebServiceInfoCompleted(Me, New InsertWebServiceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/deleteWebserviceInfo", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function deleteWebserviceInfo(ByVal id As String) As Boolean
        ' The name string keeps this method's exact casing, which differs from the other
        ' WebServiceInfo operations. Invoke looks the method up by this string, and the SOAP
        ' action above uses the same spelling.
        Dim results() As Object = Me.Invoke("deleteWebserviceInfo", New Object() {id})
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub deleteWebserviceInfoAsync(ByVal id As String)
        Me.deleteWebserviceInfoAsync(id, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub deleteWebserviceInfoAsync(ByVal id As String, ByVal userState As Object)
        If (Me.deleteWebserviceInfoOperationCompleted Is Nothing) Then
            Me.deleteWebserviceInfoOperationCompleted = AddressOf Me.OndeleteWebserviceInfoOperationCompleted
        End If
        Me.InvokeAsync("deleteWebserviceInfo", New Object() {id}, Me.deleteWebserviceInfoOperationCompleted, userState)
    End Sub
    
    Private Sub OndeleteWebserviceInfoOperationCompleted(ByVal arg As Object)
        If (Not (Me.deleteWebserviceInfoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent deleteWebserviceInfoCompleted(Me, New deleteWebserviceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/updateWebServiceInfo", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function updateWebServiceInfo(ByVal id As String, ByVal officeId As String, ByVal connectServiceIp As String) As Boolean
        ' id goes first, ahead of officeId and connectServiceIp, matching the parameter list.
        ' The asynchronous form below builds the array in the same order.
        Dim results() As Object = Me.Invoke("updateWebServiceInfo", New Object() {id, officeId, connectServiceIp})
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub updateWebServiceInfoAsync(ByVal id As String, ByVal officeId As String, ByVal connectServiceIp As String)
        Me.updateWebServiceInfoAsync(id, officeId, connectServiceIp, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub updateWebServiceInfoAsync(ByVal id As String, ByVal officeId As String, ByVal connectServiceIp As String, ByVal userState As Object)
        If (Me.updateWebServiceInfoOperationCompleted Is Nothing) Then
            Me.updateWebServiceInfoOperationCompleted = AddressOf Me.OnupdateWebServiceInfoOperationCompleted
        End If
        Me.InvokeAsync("updateWebServiceInfo", New Object() {id, officeId, connectServiceIp}, Me.updateWebServiceInfoOperationCompleted, userState)
    End Sub
    
    Private Sub OnupdateWebServiceInfoOperationCompleted(ByVal arg As Object)
        If (Not (Me.updateWebServiceInfoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent updateWebServiceInfoCompleted(Me, New updateWebServiceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/selectWebServiceInfo", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function selectWebServiceInfo(ByVal id As String, ByVal officeId As String, ByVal connectServiceIp As String) As WebServiceInfo()
        ' Takes the same three values as updateWebServiceInfo. How empty or Nothing values
        ' affect which records come back is decided by the service, not here.
        Dim results() As Object = Me.Invoke("selectWebServiceInfo", New Object() {id, officeId, connectServiceIp})
        ' The first element is cast to a WebServiceInfo array. A Nothing element yields
        ' Nothing rather than an empty array, so test for Nothing before iterating.
        Return CType(results(0),WebServiceInfo())
    End Function
    
    '''<remarks/>
    Public Overloads Sub selectWebServiceInfoAsync(ByVal id As String, ByVal officeId As String, ByVal connectServiceIp As String)
        Me.selectWebServiceInfoAsync(id, officeId, connectServiceIp, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub selectWebServiceInfoAsync(ByVal id As String, ByVal officeId As String, ByVal connectServiceIp As String, ByVal userState As Object)
        If (Me.selectWebServiceInfoOperationCompleted Is Nothing) Then
            Me.selectWebServiceInfoOperationCompleted = AddressOf Me.OnselectWebServiceInfoOperationCompleted
        End If
        Me.InvokeAsync("selectWebServiceInfo", New Object() {id, officeId, connectServiceIp}, Me.selectWebServiceInfoOperationCompleted, userState)
    End Sub
    
    Private Sub OnselectWebServiceInfoOperationCompleted(ByVal arg As Object)
        If (Not (Me.selectWebServiceInfoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The array reaches handlers through
            ' selectWebServiceInfoCompletedEventArgs.Result, following the same Nothing rule
            ' as the blocking form.
            RaiseEvent selectWebServiceInfoCompleted(Me, New selectWebServiceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/sendMessage", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function sendMessage(ByVal officeId As String, ByVal receiverId As String, ByVal senderId As String, ByVal memoData As String) As Boolean
        ' Four arguments go out in the order officeId, receiverId, senderId, memoData. Because
        ' all four are Strings, swapping two of them compiles without complaint but sends the
        ' values under the wrong parameter names.
        Dim results() As Object = Me.Invoke("sendMessage", New Object() {officeId, receiverId, senderId, memoData})
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub sendMessageAsync(ByVal officeId As String, ByVal receiverId As String, ByVal senderId As String, ByVal memoData As String)
        Me.sendMessageAsync(officeId, receiverId, senderId, memoData, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub sendMessageAsync(ByVal officeId As String, ByVal receiverId As String, ByVal senderId As String, ByVal memoData As String, ByVal userState As Object)
        If (Me.sendMessageOperationCompleted Is Nothing) Then
            Me.sendMessageOperationCompleted = AddressOf Me.OnsendMessageOperationCompleted
        End If
        Me.InvokeAsync("sendMessage", New Object() {officeId, receiverId, senderId, memoData}, Me.sendMessageOperationCompleted, userState)
    End Sub
    
    Private Sub OnsendMessageOperationCompleted(ByVal arg As Object)
        If (Not (Me.sendMessageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent sendMessageCompleted(Me, New sendMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://messenger.example/MessengerWebService.asmx/GetImageURL", RequestNamespace:="http://messenger.example/MessengerWebService.asmx", ResponseNamespace:="http://messenger.example/MessengerWebService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetImageURL() As String
        ' New Object(-1) {} is a zero-length array, since an upper bound of -1 means no
        ' elements. The request still goes out, just with no parameters.
        Dim results() As Object = Me.Invoke("GetImageURL", New Object(-1) {})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetImageURLAsync()
        Me.GetImageURLAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetImageURLAsync(ByVal userState As Object)
        If (Me.GetImageURLOperationCompleted Is Nothing) Then
            Me.GetImageURLOperationCompleted = AddressOf Me.OnGetImageURLOperationCompleted
        End If
        ' Uses the same zero-length argument array as the blocking GetImageURL.
        Me.InvokeAsync("GetImageURL", New Object(-1) {}, Me.GetImageURLOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetImageURLOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetImageURLCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetImageURLCompleted(Me, New GetImageURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Passes the state object to the base class, which looks up the pending asynchronous
        ' call started with that same userState.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an address points at this machine: the host must be localhost, compared
    ''' without regard to case, on port 1024 or above. This test alone drives the automatic
    ''' credential behaviour in the constructor and the Url setter.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing is treated as not local and is never parsed.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' System.Uri requires an absolute address and throws UriFormatException for anything
        ' else, so a relative or malformed Url fails here.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

'''<remarks/>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1026"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://messenger.example/MessengerWebService.asmx")>  _
Public Class WebServiceInfo
    
    ''' <summary>
    ''' Backing field for id. Together the three fields hold one server record as the XML
    ''' serializer reads it from the selectWebServiceInfo response.
    ''' </summary>
    Private idField As String
    
    Private officeIdField As String
    
    Private connectServerIpField As String
    
    '''<remarks/>
    Public Property id() As String
        Get
            ' Property names become XML element names in the service namespace, so renaming
            ' id, officeId or connectServerIp changes what is read and written on the wire.
            ' The element here is connectServerIp, while the insert, update and select
            ' parameters are named connectServiceIp; each must match its own side.
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property officeId() As String
        Get
            Return Me.officeIdField
        End Get
        Set
            Me.officeIdField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property connectServerIp() As String
        Get
            Return Me.connectServerIpField
        End Get
        Set
            Me.connectServerIpField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetConnectServerIpCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Keeps the response array exactly as the base class delivered it. Only element 0 is ever
    ''' read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Declared Friend, so only code in this assembly, such as
    ''' OnGetConnectServerIpOperationCompleted, can create these arguments.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class keeps the error, cancel flag and user state that its Error, Cancelled
        ' and UserState properties return.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws before returning anything: a TargetInvocationException wrapping Error if
            ' the call failed, or InvalidOperationException if it was cancelled. Checking
            ' Error and Cancelled first avoids the throw.
            Me.RaiseExceptionIfNecessary
            ' After a failure the results array may be Nothing, which is why the check above
            ' must come first.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetConnectServerPortCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Built only by OnGetConnectServerPortOperationCompleted, with the array taken straight
    ''' from the base class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Same guard as the IP result. The port arrives as text, and the handler must
            ' parse it.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class InsertWebServiceInfoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing element becomes False through CType, matching the blocking
            ' InsertWebServiceInfo.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class deleteWebserviceInfoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Follows the same False-on-Nothing rule as the blocking deleteWebserviceInfo.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class updateWebServiceInfoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' Errors and cancellation are raised above, so reaching this line means a normal
            ' response arrived.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class selectWebServiceInfoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As WebServiceInfo()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the array itself, not a copy. A handler that changes its elements
            ' changes what any other handler reading Result sees.
            Return CType(Me.results(0),WebServiceInfo())
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class sendMessageCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' True or False is the service's answer. Errors and cancellation never reach this
            ' line.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetImageURLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' The image address comes back as a plain String, with no URI check made here.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetConnectServerIpCompletedEventHandler(ByVal sender As Object, ByVal e As GetConnectServerIpCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetConnectServerPortCompletedEventHandler(ByVal sender As Object, ByVal e As GetConnectServerPortCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub InsertWebServiceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As InsertWebServiceInfoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub deleteWebserviceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As deleteWebserviceInfoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub updateWebServiceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As updateWebServiceInfoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub selectWebServiceInfoCompletedEventHandler(ByVal sender As Object, ByVal e As selectWebServiceInfoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub sendMessageCompletedEventHandler(ByVal sender As Object, ByVal e As sendMessageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub GetImageURLCompletedEventHandler(ByVal sender As Object, ByVal e As GetImageURLCompletedEventArgs)
