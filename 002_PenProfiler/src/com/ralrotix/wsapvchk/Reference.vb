' Client-side SOAP proxy that sends thirteen document/literal requests to one remote web service
' and turns each reply into a typed response object. Each operation has a blocking function that
' calls Invoke and casts the first result, plus two Async overloads that call InvokeAsync with a
' cached completion delegate. That delegate wraps the library's InvokeCompletedEventArgs in an
' operation-specific args object and raises the matching Completed event. The constructor takes
' the endpoint from application settings. The shadowed Url and UseDefaultCredentials properties
' share one flag, so default credentials switched on automatically for a local development host
' are turned off when the URL later moves to another host.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.ralrotix.wsapvchk
    
    ''' <summary>
    ''' Inheriting SoapHttpClientProtocol supplies Invoke, InvokeAsync, CancelAsync, the Url and
    ''' credential properties and the XML serialization of arguments. The WebServiceBinding
    ''' attribute names the binding that the SoapDocumentMethod attributes below belong to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ralroTixCheckVersionApplicationSoap", [Namespace]:="http://ralrotix.example/")>  _
    Public Class ralroTixCheckVersionApplication
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one SendOrPostCallback field like this one. It stays Nothing until
        ''' that operation's Async overload first runs, then holds a delegate to the matching
        ''' private On...OperationCompleted method and is reused for every later call.
        ''' </summary>
        Private CheckVersionApplicationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckUserVersionApplicationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PhotometricDataProductByCodeOrLineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PhotometricDataProductLinesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCertificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetImagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetImages_iMAXIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProductDataByCodeOrLineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProductDataLinesAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccessoriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLampsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCLOLinesOpticsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCLOEvvanixCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the credential setting is the caller's choice. It is False only after
        ''' the constructor has itself turned on default credentials for a local URL. Any assignment
        ''' through the shadowed UseDefaultCredentials property sets it True, and the Url setter
        ''' only clears default credentials while it is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below. That setter's credential check compares
            ' against the URL already stored, so it only has an effect on later reassignments once
            ' a local URL is in place.
            Me.Url = My.MySettings.Default.PenProfiler_com_ralrotix_wsapvchk_ralroTixCheckVersionApplication
            ' A localhost URL on a port of 1024 or above, for example port 8080, counts as local,
            ' and default credentials are then enabled. A malformed or relative settings value
            ' throws UriFormatException here, from the Uri constructor inside the check.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above, because the shadowed
                ' UseDefaultCredentials setter has just marked the flag True. Resetting it to
                ' False records that the choice was automatic, so the Url setter may undo it
                ' later.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the flag is set True at once, so later Url changes never
                ' change UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so the credential logic runs only when the property is
        ''' reached through this class. Code holding a SoapHttpClientProtocol reference sets the
        ''' base Url directly and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three conditions hold: the stored URL
                ' is local, the credentials were enabled automatically rather than by a caller,
                ' and the new URL is not local. Example: an instance built with a localhost URL on
                ' port 8080 and then pointed at a remote host stops sending default credentials,
                ' while pointing it at another local port leaves them on. AndAlso skips parsing
                ' the new value when either earlier test fails.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark the change as the caller's.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check needs the previous URL in
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also shadowed. Setting it through this class counts as an explicit choice, after which
        ''' the Url setter leaves credentials alone for the rest of the object's life, since only
        ''' the constructor ever sets the flag back to False.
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
        
        '''<remarks/>
        Public Event CheckVersionApplicationCompleted As CheckVersionApplicationCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckUserVersionApplicationCompleted As CheckUserVersionApplicationCompletedEventHandler
        
        '''<remarks/>
        Public Event PhotometricDataProductByCodeOrLineCompleted As PhotometricDataProductByCodeOrLineCompletedEventHandler
        
        '''<remarks/>
        Public Event PhotometricDataProductLinesCompleted As PhotometricDataProductLinesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCertificationsCompleted As GetCertificationsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetImagesCompleted As GetImagesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetImages_iMAXICompleted As GetImages_iMAXICompletedEventHandler
        
        '''<remarks/>
        Public Event ProductDataByCodeOrLineCompleted As ProductDataByCodeOrLineCompletedEventHandler
        
        '''<remarks/>
        Public Event ProductDataLinesAllCompleted As ProductDataLinesAllCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAccessoriesCompleted As GetAccessoriesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLampsCompleted As GetLampsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCLOLinesOpticsCompleted As GetCLOLinesOpticsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCLOEvvanixCodeCompleted As GetCLOEvvanixCodeCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/CheckVersionApplication", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersionApplication(ByVal ApplicationName As String) As CheckVersionResponse
            ' Invoke finds this function's SoapDocumentMethod attribute by the name given in the
            ' string, so the string must match the function name exactly. The array entries are
            ' serialized in the order of the parameter list. When the service returns a SOAP error
            ' Invoke throws SoapException, and transport failures surface as WebException, so
            ' nothing is returned in those cases.
            Dim results() As Object = Me.Invoke("CheckVersionApplication", New Object() {ApplicationName})
            ' Element 0 of the results array holds the return value. Later elements would carry
            ' ByRef or out values, which none of these operations declare.
            Return CType(results(0),CheckVersionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckVersionApplicationAsync(ByVal ApplicationName As String)
            ' The state passed here is Nothing, so the completed event's args carry Nothing as
            ' UserState and the call cannot be told apart from others by its state.
            Me.CheckVersionApplicationAsync(ApplicationName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckVersionApplicationAsync(ByVal ApplicationName As String, ByVal userState As Object)
            ' The delegate is built once and cached in its field, and later calls reuse it instead
            ' of allocating a new one.
            If (Me.CheckVersionApplicationOperationCompleted Is Nothing) Then
                Me.CheckVersionApplicationOperationCompleted = AddressOf Me.OnCheckVersionApplicationOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The completion
            ' is posted through the AsyncOperation created for this call, so a handler attached
            ' from a Windows Forms UI thread runs on that thread. userState comes back unchanged
            ' in the event args and is also the key CancelAsync uses to find this call.
            Me.InvokeAsync("CheckVersionApplication", New Object() {ApplicationName}, Me.CheckVersionApplicationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the completion as a plain Object because SendOrPostCallback has that signature.
        ''' The base class passes an InvokeCompletedEventArgs, which the cast below relies on.
        ''' </summary>
        Private Sub OnCheckVersionApplicationOperationCompleted(ByVal arg As Object)
            ' CheckVersionApplicationCompletedEvent is the hidden delegate field Visual Basic
            ' creates for the event. It is Nothing when no handler is attached, and the reply is
            ' then dropped without building any args.
            If (Not (Me.CheckVersionApplicationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed unchanged into the typed
                ' args, so handlers see exactly what the base class reported.
                RaiseEvent CheckVersionApplicationCompleted(Me, New CheckVersionApplicationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/CheckUserVersionApplication", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckUserVersionApplication(ByVal ApplicationName As String, ByVal UserApp As String, ByVal Config As String) As CheckVersionResponse
            ' Three strings are sent in the order ApplicationName, UserApp, Config. Swapping two
            ' array entries would still compile but would send each value under the other
            ' parameter's element name.
            Dim results() As Object = Me.Invoke("CheckUserVersionApplication", New Object() {ApplicationName, UserApp, Config})
            ' Returns the same CheckVersionResponse type as CheckVersionApplication, so both
            ' replies can be handled by the same code.
            Return CType(results(0),CheckVersionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckUserVersionApplicationAsync(ByVal ApplicationName As String, ByVal UserApp As String, ByVal Config As String)
            ' Forwards with a Nothing state, like every single-state overload in this class.
            Me.CheckUserVersionApplicationAsync(ApplicationName, UserApp, Config, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckUserVersionApplicationAsync(ByVal ApplicationName As String, ByVal UserApp As String, ByVal Config As String, ByVal userState As Object)
            ' Has its own cached delegate, separate from CheckVersionApplication's, so each
            ' operation's completions reach only its own event.
            If (Me.CheckUserVersionApplicationOperationCompleted Is Nothing) Then
                Me.CheckUserVersionApplicationOperationCompleted = AddressOf Me.OnCheckUserVersionApplicationOperationCompleted
            End If
            ' If CheckVersionApplication calls are pending at the same time, their completions
            ' still raise only their own event, because each InvokeAsync call carries its own
            ' callback.
            Me.InvokeAsync("CheckUserVersionApplication", New Object() {ApplicationName, UserApp, Config}, Me.CheckUserVersionApplicationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckUserVersionApplicationOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached.
            If (Not (Me.CheckUserVersionApplicationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckUserVersionApplicationCompleted(Me, New CheckUserVersionApplicationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/PhotometricDataProductByCodeOrLine", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PhotometricDataProductByCodeOrLine(ByVal ProductCode As String, ByVal Tipo As String, ByVal Lingua As String, ByVal User As String) As PhotometricDataResponse
            ' The argument order here is ProductCode, Tipo, Lingua, User. In GetCertifications and
            ' similar calls User comes before Lingua, so take the order from this signature, not
            ' from a neighbouring operation.
            Dim results() As Object = Me.Invoke("PhotometricDataProductByCodeOrLine", New Object() {ProductCode, Tipo, Lingua, User})
            ' PhotometricDataResponse is also returned by PhotometricDataProductLines,
            ' ProductDataByCodeOrLine and ProductDataLinesAll.
            Return CType(results(0),PhotometricDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PhotometricDataProductByCodeOrLineAsync(ByVal ProductCode As String, ByVal Tipo As String, ByVal Lingua As String, ByVal User As String)
            ' The four-argument overload supplies Nothing as the state.
            Me.PhotometricDataProductByCodeOrLineAsync(ProductCode, Tipo, Lingua, User, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PhotometricDataProductByCodeOrLineAsync(ByVal ProductCode As String, ByVal Tipo As String, ByVal Lingua As String, ByVal User As String, ByVal userState As Object)
            If (Me.PhotometricDataProductByCodeOrLineOperationCompleted Is Nothing) Then
                Me.PhotometricDataProductByCodeOrLineOperationCompleted = AddressOf Me.OnPhotometricDataProductByCodeOrLineOperationCompleted
            End If
            ' The array passed to InvokeAsync must list the arguments in the same order as the
            ' synchronous call above, since both map them to the same web method parameters.
            Me.InvokeAsync("PhotometricDataProductByCodeOrLine", New Object() {ProductCode, Tipo, Lingua, User}, Me.PhotometricDataProductByCodeOrLineOperationCompleted, userState)
        End Sub
        
        Private Sub OnPhotometricDataProductByCodeOrLineOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion of this request is silently discarded.
            If (Not (Me.PhotometricDataProductByCodeOrLineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PhotometricDataProductByCodeOrLineCompleted(Me, New PhotometricDataProductByCodeOrLineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/PhotometricDataProductLines", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PhotometricDataProductLines(ByVal Lingua As String) As PhotometricDataResponse
            ' Only the language string is sent; no product code or user goes with this request.
            Dim results() As Object = Me.Invoke("PhotometricDataProductLines", New Object() {Lingua})
            Return CType(results(0),PhotometricDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PhotometricDataProductLinesAsync(ByVal Lingua As String)
            Me.PhotometricDataProductLinesAsync(Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PhotometricDataProductLinesAsync(ByVal Lingua As String, ByVal userState As Object)
            If (Me.PhotometricDataProductLinesOperationCompleted Is Nothing) Then
                Me.PhotometricDataProductLinesOperationCompleted = AddressOf Me.OnPhotometricDataProductLinesOperationCompleted
            End If
            ' Works like the other Async overloads: a lazily cached callback, then InvokeAsync
            ' with the single language argument.
            Me.InvokeAsync("PhotometricDataProductLines", New Object() {Lingua}, Me.PhotometricDataProductLinesOperationCompleted, userState)
        End Sub
        
        Private Sub OnPhotometricDataProductLinesOperationCompleted(ByVal arg As Object)
            ' The same guard on the hidden event field applies here.
            If (Not (Me.PhotometricDataProductLinesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PhotometricDataProductLinesCompleted(Me, New PhotometricDataProductLinesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetCertifications", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCertifications(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String) As CertificationsResponse
            ' Sends ProductCode, User, Lingua in that order. GetImages, GetAccessories and
            ' GetLamps share this order, but the photometric calls do not.
            Dim results() As Object = Me.Invoke("GetCertifications", New Object() {ProductCode, User, Lingua})
            ' The cast throws InvalidCastException if the deserialized element is not a
            ' CertificationsResponse.
            Return CType(results(0),CertificationsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCertificationsAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String)
            Me.GetCertificationsAsync(ProductCode, User, Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCertificationsAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String, ByVal userState As Object)
            If (Me.GetCertificationsOperationCompleted Is Nothing) Then
                Me.GetCertificationsOperationCompleted = AddressOf Me.OnGetCertificationsOperationCompleted
            End If
            ' Passes the caller's userState through untouched; to cancel this particular request
            ' later, keep that same object and hand it to CancelAsync.
            Me.InvokeAsync("GetCertifications", New Object() {ProductCode, User, Lingua}, Me.GetCertificationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCertificationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCertificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCertificationsCompleted(Me, New GetCertificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetImages", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetImages(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String) As ImageResponse
            ' Same three arguments and order as GetCertifications, but mapped to a different web
            ' method and response type.
            Dim results() As Object = Me.Invoke("GetImages", New Object() {ProductCode, User, Lingua})
            Return CType(results(0),ImageResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetImagesAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String)
            Me.GetImagesAsync(ProductCode, User, Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetImagesAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String, ByVal userState As Object)
            If (Me.GetImagesOperationCompleted Is Nothing) Then
                Me.GetImagesOperationCompleted = AddressOf Me.OnGetImagesOperationCompleted
            End If
            ' Cached delegate and InvokeAsync, as in the other operations.
            Me.InvokeAsync("GetImages", New Object() {ProductCode, User, Lingua}, Me.GetImagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetImagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetImagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetImagesCompleted(Me, New GetImagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetImages_iMAXI", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetImages_iMAXI(ByVal Cod_Art As String, ByVal ProductCode As String, ByVal ImageStream As Boolean, ByVal User As String, ByVal Lingua As String) As ImageiMAXIResponse
            ' The Boolean ImageStream is boxed into the Object array and serialized as an XML
            ' boolean. Cod_Art and ProductCode travel as separate string elements, in this order.
            Dim results() As Object = Me.Invoke("GetImages_iMAXI", New Object() {Cod_Art, ProductCode, ImageStream, User, Lingua})
            Return CType(results(0),ImageiMAXIResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetImages_iMAXIAsync(ByVal Cod_Art As String, ByVal ProductCode As String, ByVal ImageStream As Boolean, ByVal User As String, ByVal Lingua As String)
            ' Forwards all five arguments plus a Nothing state.
            Me.GetImages_iMAXIAsync(Cod_Art, ProductCode, ImageStream, User, Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetImages_iMAXIAsync(ByVal Cod_Art As String, ByVal ProductCode As String, ByVal ImageStream As Boolean, ByVal User As String, ByVal Lingua As String, ByVal userState As Object)
            If (Me.GetImages_iMAXIOperationCompleted Is Nothing) Then
                Me.GetImages_iMAXIOperationCompleted = AddressOf Me.OnGetImages_iMAXIOperationCompleted
            End If
            ' The five-element array must match the five parameters of the synchronous function,
            ' including the position of the Boolean.
            Me.InvokeAsync("GetImages_iMAXI", New Object() {Cod_Art, ProductCode, ImageStream, User, Lingua}, Me.GetImages_iMAXIOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetImages_iMAXIOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetImages_iMAXICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetImages_iMAXICompleted(Me, New GetImages_iMAXICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/ProductDataByCodeOrLine", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProductDataByCodeOrLine(ByVal ProductCode As String, ByVal Tipo As String, ByVal Lingua As String, ByVal User As String) As PhotometricDataResponse
            ' Same four arguments in the same order as PhotometricDataProductByCodeOrLine and the
            ' same response type; only the SOAP action and method name differ.
            Dim results() As Object = Me.Invoke("ProductDataByCodeOrLine", New Object() {ProductCode, Tipo, Lingua, User})
            Return CType(results(0),PhotometricDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProductDataByCodeOrLineAsync(ByVal ProductCode As String, ByVal Tipo As String, ByVal Lingua As String, ByVal User As String)
            Me.ProductDataByCodeOrLineAsync(ProductCode, Tipo, Lingua, User, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProductDataByCodeOrLineAsync(ByVal ProductCode As String, ByVal Tipo As String, ByVal Lingua As String, ByVal User As String, ByVal userState As Object)
            If (Me.ProductDataByCodeOrLineOperationCompleted Is Nothing) Then
                Me.ProductDataByCodeOrLineOperationCompleted = AddressOf Me.OnProductDataByCodeOrLineOperationCompleted
            End If
            ' Goes to its own web method name, so a reply can never be confused with a
            ' PhotometricDataProductByCodeOrLine completion.
            Me.InvokeAsync("ProductDataByCodeOrLine", New Object() {ProductCode, Tipo, Lingua, User}, Me.ProductDataByCodeOrLineOperationCompleted, userState)
        End Sub
        
        Private Sub OnProductDataByCodeOrLineOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProductDataByCodeOrLineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProductDataByCodeOrLineCompleted(Me, New ProductDataByCodeOrLineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/ProductDataLinesAll", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProductDataLinesAll(ByVal Lingua As String) As PhotometricDataResponse
            ' Takes only a language string, like PhotometricDataProductLines, but calls a
            ' different web method.
            Dim results() As Object = Me.Invoke("ProductDataLinesAll", New Object() {Lingua})
            Return CType(results(0),PhotometricDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProductDataLinesAllAsync(ByVal Lingua As String)
            Me.ProductDataLinesAllAsync(Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProductDataLinesAllAsync(ByVal Lingua As String, ByVal userState As Object)
            If (Me.ProductDataLinesAllOperationCompleted Is Nothing) Then
                Me.ProductDataLinesAllOperationCompleted = AddressOf Me.OnProductDataLinesAllOperationCompleted
            End If
            ' Asynchronous counterpart with the same single argument.
            Me.InvokeAsync("ProductDataLinesAll", New Object() {Lingua}, Me.ProductDataLinesAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnProductDataLinesAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProductDataLinesAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProductDataLinesAllCompleted(Me, New ProductDataLinesAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetAccessories", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAccessories(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String) As AccessoriesResponse
            ' Arguments go in the order ProductCode, User, Lingua.
            Dim results() As Object = Me.Invoke("GetAccessories", New Object() {ProductCode, User, Lingua})
            Return CType(results(0),AccessoriesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAccessoriesAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String)
            Me.GetAccessoriesAsync(ProductCode, User, Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAccessoriesAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String, ByVal userState As Object)
            If (Me.GetAccessoriesOperationCompleted Is Nothing) Then
                Me.GetAccessoriesOperationCompleted = AddressOf Me.OnGetAccessoriesOperationCompleted
            End If
            ' The completion arrives through OnGetAccessoriesOperationCompleted on the context
            ' captured when this call started.
            Me.InvokeAsync("GetAccessories", New Object() {ProductCode, User, Lingua}, Me.GetAccessoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAccessoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAccessoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccessoriesCompleted(Me, New GetAccessoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetLamps", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLamps(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String) As LampsResponse
            ' Same argument order as GetAccessories; the reply is cast to LampsResponse.
            Dim results() As Object = Me.Invoke("GetLamps", New Object() {ProductCode, User, Lingua})
            Return CType(results(0),LampsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLampsAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String)
            Me.GetLampsAsync(ProductCode, User, Lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLampsAsync(ByVal ProductCode As String, ByVal User As String, ByVal Lingua As String, ByVal userState As Object)
            If (Me.GetLampsOperationCompleted Is Nothing) Then
                Me.GetLampsOperationCompleted = AddressOf Me.OnGetLampsOperationCompleted
            End If
            ' Cached delegate reused across calls.
            Me.InvokeAsync("GetLamps", New Object() {ProductCode, User, Lingua}, Me.GetLampsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLampsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLampsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLampsCompleted(Me, New GetLampsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetCLOLinesOptics", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCLOLinesOptics(ByVal Language As Integer) As CLOLinesOpticsResponse
            ' Unlike the other operations, the language here is an Integer rather than a string,
            ' so the value is serialized as an XML integer.
            Dim results() As Object = Me.Invoke("GetCLOLinesOptics", New Object() {Language})
            Return CType(results(0),CLOLinesOpticsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCLOLinesOpticsAsync(ByVal Language As Integer)
            ' Forwards the Integer language with a Nothing state.
            Me.GetCLOLinesOpticsAsync(Language, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCLOLinesOpticsAsync(ByVal Language As Integer, ByVal userState As Object)
            If (Me.GetCLOLinesOpticsOperationCompleted Is Nothing) Then
                Me.GetCLOLinesOpticsOperationCompleted = AddressOf Me.OnGetCLOLinesOpticsOperationCompleted
            End If
            ' The Integer is boxed into the Object array before serialization.
            Me.InvokeAsync("GetCLOLinesOptics", New Object() {Language}, Me.GetCLOLinesOpticsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCLOLinesOpticsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCLOLinesOpticsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCLOLinesOpticsCompleted(Me, New GetCLOLinesOpticsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ralrotix.example/GetCLOEvvanixCode", RequestNamespace:="http://ralrotix.example/", ResponseNamespace:="http://ralrotix.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCLOEvvanixCode(ByVal code As String) As CLOEvvanixCodeResponse
            ' Takes a single string and returns its own CLOEvvanixCodeResponse type.
            Dim results() As Object = Me.Invoke("GetCLOEvvanixCode", New Object() {code})
            ' As with every operation, element 0 carries the deserialized return value.
            Return CType(results(0),CLOEvvanixCodeResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCLOEvvanixCodeAsync(ByVal code As String)
            Me.GetCLOEvvanixCodeAsync(code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCLOEvvanixCodeAsync(ByVal code As String, ByVal userState As Object)
            If (Me.GetCLOEvvanixCodeOperationCompleted Is Nothing) Then
                Me.GetCLOEvvanixCodeOperationCompleted = AddressOf Me.OnGetCLOEvvanixCodeOperationCompleted
            End If
            ' Sends the single code string asynchronously with the cached callback.
            Me.InvokeAsync("GetCLOEvvanixCode", New Object() {code}, Me.GetCLOEvvanixCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCLOEvvanixCodeOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler is attached.
            If (Not (Me.GetCLOEvvanixCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCLOEvvanixCodeCompleted(Me, New GetCLOEvvanixCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base implementation, which cancels the pending InvokeAsync call
            ' started with this same userState object. That call's Completed event then reports
            ' Cancelled as True.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a development server on this machine. Only the host name
        ''' localhost, compared without regard to case, on a port of 1024 or higher counts as local.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the String.Empty instance is treated as not local before any parsing
            ' happens.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws UriFormatException for a relative or malformed string, and nothing here
            ' catches it.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Worked cases: localhost on port 8080 gives True; localhost with no port uses the
            ' http default of 80 and gives False; a loopback IP address or the machine's name
            ' gives False, because only the literal host name localhost is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
