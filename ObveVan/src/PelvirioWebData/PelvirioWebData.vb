' Lets callers run each operation of a remote SOAP service as an ordinary method call. Each
' operation puts its arguments into an Object array in the order the service expects and hands it
' to the base protocol class under the operation's name. The first returned element, plus later
' ones for ByRef outputs, is cast back to the declared type. Asynchronous calls complete through
' one cached callback field per operation, which turns the base class's InvokeCompletedEventArgs
' into that operation's own Completed event. The Url and UseDefaultCredentials properties share a
' flag, so default credentials picked automatically for a local endpoint are dropped when the
' endpoint moves elsewhere, without ever overriding a choice the caller made.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PelvirioWebData
    
    ''' <summary>
    ''' Proxy for the PelvirioWebData SOAP service. Each operation comes as a blocking call, a
    ''' Begin/End pair, and an event-based Async call with a matching Completed event. The binding
    ''' name and namespace must match the service description, or requests are not recognised.
    ''' DebuggerStepThrough makes the debugger step over these members. DesignerCategory("code")
    ''' opens the file as code instead of in the component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PelvirioWebDataSoap", [Namespace]:="http://tempuri.org/PelvirioWebData/PelvirioWebData")>  _
    Public Class PelvirioWebData
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback handed to the base class by GetFlightClassNameAsync. It stays
        ''' Nothing until the first asynchronous call builds it, and that one delegate is then
        ''' reused for every later call.
        ''' </summary>
        Private GetFlightClassNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetFlightClassAndCabinNameAsync. It is built on first use
        ''' and points at OnGetFlightClassAndCabinNameOperationCompleted.
        ''' </summary>
        Private GetFlightClassAndCabinNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCarrierHostAsync. It is created lazily by the null
        ''' check in that method.
        ''' </summary>
        Private GetCarrierHostOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCarrierDecodeAsync. It is Nothing until the first
        ''' asynchronous call for that operation.
        ''' </summary>
        Private GetCarrierDecodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetEquipmentDecodeAsync. It is reused for every
        ''' asynchronous call to that operation.
        ''' </summary>
        Private GetEquipmentDecodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetHotelChainDecodeAsync. It is built once and then
        ''' shared by all its asynchronous calls.
        ''' </summary>
        Private GetHotelChainDecodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCarVendorDecodeAsync. It is created on demand by that
        ''' method.
        ''' </summary>
        Private GetCarVendorDecodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCarTypeDecodeAsync. It is set on the first
        ''' asynchronous call.
        ''' </summary>
        Private GetCarTypeDecodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetTravelPortDecodedAsync. It stays Nothing until needed.
        ''' </summary>
        Private GetTravelPortDecodedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCityPortDecodedAsync. It is built lazily and reused
        ''' afterwards.
        ''' </summary>
        Private GetCityPortDecodedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCityFromTravelPortDecodeAsync. It is created on first
        ''' use.
        ''' </summary>
        Private GetCityFromTravelPortDecodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetCountryCodeFromTravelOrCityPortAsync. It is filled in
        ''' by that method's null check.
        ''' </summary>
        Private GetCountryCodeFromTravelOrCityPortOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for isPCCAuthorisedAsync. It is created the first time that
        ''' method runs.
        ''' </summary>
        Private isPCCAuthorisedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for isPCCAuthorisedWithResponseAsync. It is built once and
        ''' then reused.
        ''' </summary>
        Private isPCCAuthorisedWithResponseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for TrackTelMeFareFinderAsync. It stays Nothing until the
        ''' first asynchronous call.
        ''' </summary>
        Private TrackTelMeFareFinderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for UpdateFlightClassNamesAsync. It is created lazily.
        ''' </summary>
        Private UpdateFlightClassNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for UpdateHostedCarriersAsync. It is set on first use and
        ''' shared afterwards.
        ''' </summary>
        Private UpdateHostedCarriersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials through this class, or when the
        ''' constructor found a non-local endpoint. While it is True the Url setter never changes
        ''' credentials; only while it is False can a move away from a local endpoint switch default
        ''' credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so MyBase.Url still holds its initial unset value
            ' when the Url setter below reads it.
            MyBase.New
            ' This assignment goes through the shadowing Url setter, not straight to the base.
            ' Because the old base Url is unset, IsLocalFileSystemWebService returns false for it,
            ' the first condition fails, and the setter simply stores the value.
            Me.Url = "http://www.webdata.example/webservices/webdata.asmx"
            ' The endpoint is classified after it is stored. For example, a localhost URL on port
            ' 8080 counts as local and takes the first branch, while any other host, or localhost
            ' on port 80, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowing setter, which also sets the explicit flag to
                ' True as a side effect.
                Me.UseDefaultCredentials = true
                ' This must come after the line above, because that setter has just set the flag
                ' to True. Resetting it marks the credentials as chosen automatically, so a later
                ' Url change to a non-local host can turn them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is fixed at True, so the Url setter will never
                ' alter UseDefaultCredentials on its own. Credentials change only when the caller
                ' sets them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This is Shadows, not Overrides, so the credential logic runs only when the call goes
        ''' through a reference typed as this class. A reference typed as SoapHttpClientProtocol
        ''' reaches the base Url directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold, and the first one reads the old URL from MyBase
                ' before it is replaced. Example: the old URL is localhost on port 8080, the
                ' constructor set the credentials automatically, and the new URL names another
                ' host. Then default credentials are switched off; if any condition is false they
                ' are left as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes through MyBase rather than Me, so the explicit flag stays False
                    ' and the change is not recorded as the caller's own choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored only after the check, because the check needs the previous
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every set made through this class is recorded in the
        ''' explicit flag. Sets made through a base-typed reference bypass that record.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any value is passed straight to the base class, including the same value it
                ' already holds.
                MyBase.UseDefaultCredentials = value
                ' Setting the flag on every assignment, even one that repeats the current value,
                ' means the Url setter will leave credentials alone from now on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetFlightClassNameCompleted As GetFlightClassNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetFlightClassAndCabinNameCompleted As GetFlightClassAndCabinNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCarrierHostCompleted As GetCarrierHostCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCarrierDecodeCompleted As GetCarrierDecodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetEquipmentDecodeCompleted As GetEquipmentDecodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetHotelChainDecodeCompleted As GetHotelChainDecodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCarVendorDecodeCompleted As GetCarVendorDecodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCarTypeDecodeCompleted As GetCarTypeDecodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTravelPortDecodedCompleted As GetTravelPortDecodedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCityPortDecodedCompleted As GetCityPortDecodedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCityFromTravelPortDecodeCompleted As GetCityFromTravelPortDecodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCountryCodeFromTravelOrCityPortCompleted As GetCountryCodeFromTravelOrCityPortCompletedEventHandler
        
        '''<remarks/>
        Public Event isPCCAuthorisedCompleted As isPCCAuthorisedCompletedEventHandler
        
        '''<remarks/>
        Public Event isPCCAuthorisedWithResponseCompleted As isPCCAuthorisedWithResponseCompletedEventHandler
        
        '''<remarks/>
        Public Event TrackTelMeFareFinderCompleted As TrackTelMeFareFinderCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateFlightClassNamesCompleted As UpdateFlightClassNamesCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateHostedCarriersCompleted As UpdateHostedCarriersCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetFlightClassName", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFlightClassName(ByVal Carrier As String, ByVal ClassIndicator As String) As String
            ' Invoke blocks until the HTTP response arrives. It finds the SOAP action and
            ' namespaces by looking up the public method whose name equals the first argument, so
            ' that string must match this method's name. A SOAP fault is thrown as a
            ' SoapException, and a transport failure as a WebException.
            Dim results() As Object = Me.Invoke("GetFlightClassName", New Object() {Carrier, ClassIndicator})
            ' Element 0 holds the operation's return value. If the service returns no value, CType
            ' of Nothing to String gives Nothing rather than an exception.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetFlightClassName(ByVal Carrier As String, ByVal ClassIndicator As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once with an IAsyncResult. The callback, if given, runs when the response
            ' is ready, and asyncState comes back in the IAsyncResult. The request is only
            ' finished by passing that same IAsyncResult to EndGetFlightClassName.
            Return Me.BeginInvoke("GetFlightClassName", New Object() {Carrier, ClassIndicator}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetFlightClassName(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the call is still running and rethrows any fault or transport
            ' error from it. Errors from a Begin call therefore surface here, not in
            ' BeginGetFlightClassName.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFlightClassNameAsync(ByVal Carrier As String, ByVal ClassIndicator As String)
            ' Without a state object, handlers of GetFlightClassNameCompleted cannot tell
            ' overlapping calls apart by UserState.
            Me.GetFlightClassNameAsync(Carrier, ClassIndicator, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFlightClassNameAsync(ByVal Carrier As String, ByVal ClassIndicator As String, ByVal userState As Object)
            ' The delegate is built only on the first asynchronous call, and that instance is kept
            ' in the field for every later call.
            If (Me.GetFlightClassNameOperationCompleted Is Nothing) Then
                Me.GetFlightClassNameOperationCompleted = AddressOf Me.OnGetFlightClassNameOperationCompleted
            End If
            ' InvokeAsync returns immediately and captures the caller's synchronization context.
            ' The completion callback is therefore posted back there, for example to the UI thread
            ' of a forms application, and errors arrive through the event arguments instead of
            ' being thrown.
            Me.InvokeAsync("GetFlightClassName", New Object() {Carrier, ClassIndicator}, Me.GetFlightClassNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs through the base class's asynchronous machinery once the call ends, whether it
        ''' succeeded, failed or was cancelled. arg is always the InvokeCompletedEventArgs built by
        ''' the base class.
        ''' </summary>
        Private Sub OnGetFlightClassNameOperationCompleted(ByVal arg As Object)
            ' GetFlightClassNameCompletedEvent is the hidden backing field Visual Basic creates
            ' for the event. When no handler is attached, the result, including any error, is
            ' discarded without being raised.
            If (Not (Me.GetFlightClassNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array, error, cancelled flag and user state are handed unchanged
                ' to the operation-specific event arguments.
                RaiseEvent GetFlightClassNameCompleted(Me, New GetFlightClassNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetFlightClassAndCabinName", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub GetFlightClassAndCabinName(ByVal Carrier As String, ByVal ClassIndicator As String, ByRef flightClassName As String, ByRef cabinName As String)
            ' The current values of the two ByRef parameters are sent in the request along with
            ' the carrier and class indicator, so whatever they hold on entry reaches the service.
            Dim results() As Object = Me.Invoke("GetFlightClassAndCabinName", New Object() {Carrier, ClassIndicator, flightClassName, cabinName})
            ' Because this is a Sub with no return value, element 0 is the first output and maps
            ' to flightClassName.
            flightClassName = CType(results(0),String)
            ' Element 1 maps to cabinName; the outputs come back in the order the ByRef parameters
            ' are declared.
            cabinName = CType(results(1),String)
        End Sub
        
        '''<remarks/>
        Public Function BeginGetFlightClassAndCabinName(ByVal Carrier As String, ByVal ClassIndicator As String, ByVal flightClassName As String, ByVal cabinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Here the two output parameters are ByVal and serve only as request values. The
            ' values that come back reach the caller through EndGetFlightClassAndCabinName.
            Return Me.BeginInvoke("GetFlightClassAndCabinName", New Object() {Carrier, ClassIndicator, flightClassName, cabinName}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndGetFlightClassAndCabinName(ByVal asyncResult As System.IAsyncResult, ByRef flightClassName As String, ByRef cabinName As String)
            ' EndInvoke rethrows any failure before either output is assigned, so on error both
            ' ByRef arguments keep their previous values.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            flightClassName = CType(results(0),String)
            ' Both outputs are written from the same results array, element 0 then element 1,
            ' matching the synchronous version.
            cabinName = CType(results(1),String)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFlightClassAndCabinNameAsync(ByVal Carrier As String, ByVal ClassIndicator As String, ByVal flightClassName As String, ByVal cabinName As String)
            ' Passes Nothing as userState; the two output values are sent only as inputs, and the
            ' completed event arguments carry the results array.
            Me.GetFlightClassAndCabinNameAsync(Carrier, ClassIndicator, flightClassName, cabinName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFlightClassAndCabinNameAsync(ByVal Carrier As String, ByVal ClassIndicator As String, ByVal flightClassName As String, ByVal cabinName As String, ByVal userState As Object)
            ' The callback is created lazily, as for every other operation.
            If (Me.GetFlightClassAndCabinNameOperationCompleted Is Nothing) Then
                Me.GetFlightClassAndCabinNameOperationCompleted = AddressOf Me.OnGetFlightClassAndCabinNameOperationCompleted
            End If
            ' The four-element argument order must match the synchronous call, or the service
            ' would receive the values in the wrong parameters.
            Me.InvokeAsync("GetFlightClassAndCabinName", New Object() {Carrier, ClassIndicator, flightClassName, cabinName}, Me.GetFlightClassAndCabinNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFlightClassAndCabinNameOperationCompleted(ByVal arg As Object)
            ' If nothing is subscribed to GetFlightClassAndCabinNameCompleted, the two output
            ' values are never surfaced.
            If (Not (Me.GetFlightClassAndCabinNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Both outputs remain inside invokeArgs.Results and are passed on whole to the
                ' event arguments.
                RaiseEvent GetFlightClassAndCabinNameCompleted(Me, New GetFlightClassAndCabinNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCarrierHost", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCarrierHost(ByVal Carrier As String) As String
            ' Sends a single carrier argument and blocks for the reply. Faults are thrown to the
            ' caller.
            Dim results() As Object = Me.Invoke("GetCarrierHost", New Object() {Carrier})
            ' The string result comes from element 0, and a missing value becomes Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCarrierHost(ByVal Carrier As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking; EndGetCarrierHost must be called with the
            ' returned IAsyncResult.
            Return Me.BeginInvoke("GetCarrierHost", New Object() {Carrier}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCarrierHost(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows any error from the call and otherwise unpacks element 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCarrierHostAsync(ByVal Carrier As String)
            ' This overload only forwards the call with a Nothing state.
            Me.GetCarrierHostAsync(Carrier, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCarrierHostAsync(ByVal Carrier As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused after that.
            If (Me.GetCarrierHostOperationCompleted Is Nothing) Then
                Me.GetCarrierHostOperationCompleted = AddressOf Me.OnGetCarrierHostOperationCompleted
            End If
            ' Completion is posted to the context captured here and then raised as
            ' GetCarrierHostCompleted.
            Me.InvokeAsync("GetCarrierHost", New Object() {Carrier}, Me.GetCarrierHostOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCarrierHostOperationCompleted(ByVal arg As Object)
            ' Raises the event only if at least one handler is attached.
            If (Not (Me.GetCarrierHostCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The base class's results, error, cancellation flag and user state are wrapped in
                ' the operation's own event arguments.
                RaiseEvent GetCarrierHostCompleted(Me, New GetCarrierHostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCarrierDecode", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCarrierDecode(ByVal Carrier As String) As String
            ' A one-argument request carrying the carrier string. The call blocks until the
            ' service replies.
            Dim results() As Object = Me.Invoke("GetCarrierDecode", New Object() {Carrier})
            ' Returns element 0 of the response as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCarrierDecode(ByVal Carrier As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This non-blocking start must be paired with EndGetCarrierDecode.
            Return Me.BeginInvoke("GetCarrierDecode", New Object() {Carrier}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCarrierDecode(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors raised while the call was pending come out here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCarrierDecodeAsync(ByVal Carrier As String)
            ' Uses Nothing as the user state.
            Me.GetCarrierDecodeAsync(Carrier, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCarrierDecodeAsync(ByVal Carrier As String, ByVal userState As Object)
            ' Lazily caches the completion delegate.
            If (Me.GetCarrierDecodeOperationCompleted Is Nothing) Then
                Me.GetCarrierDecodeOperationCompleted = AddressOf Me.OnGetCarrierDecodeOperationCompleted
            End If
            ' Returns at once; the result later arrives through GetCarrierDecodeCompleted.
            Me.InvokeAsync("GetCarrierDecode", New Object() {Carrier}, Me.GetCarrierDecodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCarrierDecodeOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the completed call is dropped silently.
            If (Not (Me.GetCarrierDecodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base results unchanged into GetCarrierDecodeCompletedEventArgs.
                RaiseEvent GetCarrierDecodeCompleted(Me, New GetCarrierDecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetEquipmentDecode", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEquipmentDecode(ByVal Code As String) As String
            ' The service receives the Code argument as its only value.
            Dim results() As Object = Me.Invoke("GetEquipmentDecode", New Object() {Code})
            ' The string response is taken from element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetEquipmentDecode(ByVal Code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins the request; the IAsyncResult is needed later by EndGetEquipmentDecode.
            Return Me.BeginInvoke("GetEquipmentDecode", New Object() {Code}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetEquipmentDecode(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits if needed, rethrows failures, and then unpacks the string.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetEquipmentDecodeAsync(ByVal Code As String)
            ' Convenience overload with no state object.
            Me.GetEquipmentDecodeAsync(Code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetEquipmentDecodeAsync(ByVal Code As String, ByVal userState As Object)
            ' Builds the callback only once for this proxy instance.
            If (Me.GetEquipmentDecodeOperationCompleted Is Nothing) Then
                Me.GetEquipmentDecodeOperationCompleted = AddressOf Me.OnGetEquipmentDecodeOperationCompleted
            End If
            ' The single-element argument array must keep the same shape as in the synchronous
            ' call.
            Me.InvokeAsync("GetEquipmentDecode", New Object() {Code}, Me.GetEquipmentDecodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEquipmentDecodeOperationCompleted(ByVal arg As Object)
            ' Checks the hidden event field before doing any work.
            If (Not (Me.GetEquipmentDecodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetEquipmentDecodeCompleted with the raw base-class results.
                RaiseEvent GetEquipmentDecodeCompleted(Me, New GetEquipmentDecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetHotelChainDecode", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHotelChainDecode(ByVal Code As String, ByVal LongName As Boolean) As String
            ' The Boolean LongName is boxed into the Object array and serialised as the second
            ' request value after Code.
            Dim results() As Object = Me.Invoke("GetHotelChainDecode", New Object() {Code, LongName})
            ' The service's string result is in element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetHotelChainDecode(ByVal Code As String, ByVal LongName As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same two-value argument order, Code then LongName, as the blocking call.
            Return Me.BeginInvoke("GetHotelChainDecode", New Object() {Code, LongName}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetHotelChainDecode(ByVal asyncResult As System.IAsyncResult) As String
            ' Surfaces any call error and otherwise returns element 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetHotelChainDecodeAsync(ByVal Code As String, ByVal LongName As Boolean)
            ' Forwards with Nothing as the state.
            Me.GetHotelChainDecodeAsync(Code, LongName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetHotelChainDecodeAsync(ByVal Code As String, ByVal LongName As Boolean, ByVal userState As Object)
            ' Creates the completion delegate the first time it is needed.
            If (Me.GetHotelChainDecodeOperationCompleted Is Nothing) Then
                Me.GetHotelChainDecodeOperationCompleted = AddressOf Me.OnGetHotelChainDecodeOperationCompleted
            End If
            ' Completion is delivered asynchronously through GetHotelChainDecodeCompleted.
            Me.InvokeAsync("GetHotelChainDecode", New Object() {Code, LongName}, Me.GetHotelChainDecodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetHotelChainDecodeOperationCompleted(ByVal arg As Object)
            ' The event is raised only when it has at least one handler.
            If (Not (Me.GetHotelChainDecodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results, error, cancellation flag and state in the event arguments.
                RaiseEvent GetHotelChainDecodeCompleted(Me, New GetHotelChainDecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCarVendorDecode", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCarVendorDecode(ByVal Code As String, ByVal LongName As Boolean) As String
            ' Has the same Code-then-LongName argument shape as the hotel chain operation but a
            ' different operation name, so the two cannot be swapped.
            Dim results() As Object = Me.Invoke("GetCarVendorDecode", New Object() {Code, LongName})
            ' Element 0 carries the string result.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCarVendorDecode(ByVal Code As String, ByVal LongName As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the call; EndGetCarVendorDecode finishes it.
            Return Me.BeginInvoke("GetCarVendorDecode", New Object() {Code, LongName}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCarVendorDecode(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows errors from the pending call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCarVendorDecodeAsync(ByVal Code As String, ByVal LongName As Boolean)
            ' Overload that supplies no user state.
            Me.GetCarVendorDecodeAsync(Code, LongName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCarVendorDecodeAsync(ByVal Code As String, ByVal LongName As Boolean, ByVal userState As Object)
            ' The completion delegate is cached after first use.
            If (Me.GetCarVendorDecodeOperationCompleted Is Nothing) Then
                Me.GetCarVendorDecodeOperationCompleted = AddressOf Me.OnGetCarVendorDecodeOperationCompleted
            End If
            ' Returns immediately; the outcome arrives through GetCarVendorDecodeCompleted.
            Me.InvokeAsync("GetCarVendorDecode", New Object() {Code, LongName}, Me.GetCarVendorDecodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCarVendorDecodeOperationCompleted(ByVal arg As Object)
            ' If no handler is subscribed, nothing further happens.
            If (Not (Me.GetCarVendorDecodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base-class completion data through unchanged.
                RaiseEvent GetCarVendorDecodeCompleted(Me, New GetCarVendorDecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCarTypeDecode", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCarTypeDecode(ByVal Code As String, ByVal Type As String) As String
            ' Both Code and Type are strings, sent in that order.
            Dim results() As Object = Me.Invoke("GetCarTypeDecode", New Object() {Code, Type})
            ' Returns element 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCarTypeDecode(ByVal Code As String, ByVal Type As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous start keeps the Code, Type argument order.
            Return Me.BeginInvoke("GetCarTypeDecode", New Object() {Code, Type}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCarTypeDecode(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits for completion and rethrows any fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCarTypeDecodeAsync(ByVal Code As String, ByVal Type As String)
            ' Forwards with no state object.
            Me.GetCarTypeDecodeAsync(Code, Type, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCarTypeDecodeAsync(ByVal Code As String, ByVal Type As String, ByVal userState As Object)
            ' Lazily creates and caches the callback.
            If (Me.GetCarTypeDecodeOperationCompleted Is Nothing) Then
                Me.GetCarTypeDecodeOperationCompleted = AddressOf Me.OnGetCarTypeDecodeOperationCompleted
            End If
            ' Completion is posted to the captured context and raised as
            ' GetCarTypeDecodeCompleted.
            Me.InvokeAsync("GetCarTypeDecode", New Object() {Code, Type}, Me.GetCarTypeDecodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCarTypeDecodeOperationCompleted(ByVal arg As Object)
            ' Skips the event when no one listens.
            If (Not (Me.GetCarTypeDecodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raw results go unchanged into GetCarTypeDecodeCompletedEventArgs.
                RaiseEvent GetCarTypeDecodeCompleted(Me, New GetCarTypeDecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetTravelPortDecoded", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTravelPortDecoded(ByVal Code As String) As String
            ' A single Code value is sent, and the call blocks.
            Dim results() As Object = Me.Invoke("GetTravelPortDecoded", New Object() {Code})
            ' The string result comes from element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTravelPortDecoded(ByVal Code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the call without waiting.
            Return Me.BeginInvoke("GetTravelPortDecoded", New Object() {Code}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTravelPortDecoded(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows errors and then unpacks element 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTravelPortDecodedAsync(ByVal Code As String)
            ' Uses Nothing as the state.
            Me.GetTravelPortDecodedAsync(Code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTravelPortDecodedAsync(ByVal Code As String, ByVal userState As Object)
            ' The delegate is created only once.
            If (Me.GetTravelPortDecodedOperationCompleted Is Nothing) Then
                Me.GetTravelPortDecodedOperationCompleted = AddressOf Me.OnGetTravelPortDecodedOperationCompleted
            End If
            ' Returns at once; the result comes through GetTravelPortDecodedCompleted.
            Me.InvokeAsync("GetTravelPortDecoded", New Object() {Code}, Me.GetTravelPortDecodedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTravelPortDecodedOperationCompleted(ByVal arg As Object)
            ' Tests the hidden backing field before raising.
            If (Not (Me.GetTravelPortDecodedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the base results to the operation's event arguments.
                RaiseEvent GetTravelPortDecodedCompleted(Me, New GetTravelPortDecodedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCityPortDecoded", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCityPortDecoded(ByVal Code As String) As String
            ' Sends Code as the only argument.
            Dim results() As Object = Me.Invoke("GetCityPortDecoded", New Object() {Code})
            ' Casts element 0 to String; Nothing passes through as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCityPortDecoded(ByVal Code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start, finished by EndGetCityPortDecoded.
            Return Me.BeginInvoke("GetCityPortDecoded", New Object() {Code}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCityPortDecoded(ByVal asyncResult As System.IAsyncResult) As String
            ' Failures of the pending call are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCityPortDecodedAsync(ByVal Code As String)
            ' Supplies no state object.
            Me.GetCityPortDecodedAsync(Code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCityPortDecodedAsync(ByVal Code As String, ByVal userState As Object)
            ' Caches the completion delegate on first use.
            If (Me.GetCityPortDecodedOperationCompleted Is Nothing) Then
                Me.GetCityPortDecodedOperationCompleted = AddressOf Me.OnGetCityPortDecodedOperationCompleted
            End If
            ' The result is delivered later through GetCityPortDecodedCompleted.
            Me.InvokeAsync("GetCityPortDecoded", New Object() {Code}, Me.GetCityPortDecodedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCityPortDecodedOperationCompleted(ByVal arg As Object)
            ' The event is raised only when handlers exist.
            If (Not (Me.GetCityPortDecodedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data unchanged.
                RaiseEvent GetCityPortDecodedCompleted(Me, New GetCityPortDecodedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCityFromTravelPortDecode", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCityFromTravelPortDecode(ByVal Code As String) As String
            ' One string argument is sent, and the call blocks for the reply.
            Dim results() As Object = Me.Invoke("GetCityFromTravelPortDecode", New Object() {Code})
            ' Returns element 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCityFromTravelPortDecode(ByVal Code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins the request; keep the IAsyncResult for EndGetCityFromTravelPortDecode.
            Return Me.BeginInvoke("GetCityFromTravelPortDecode", New Object() {Code}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCityFromTravelPortDecode(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows any error before unpacking.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCityFromTravelPortDecodeAsync(ByVal Code As String)
            ' Overload with a Nothing state.
            Me.GetCityFromTravelPortDecodeAsync(Code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCityFromTravelPortDecodeAsync(ByVal Code As String, ByVal userState As Object)
            ' Builds the callback once per proxy.
            If (Me.GetCityFromTravelPortDecodeOperationCompleted Is Nothing) Then
                Me.GetCityFromTravelPortDecodeOperationCompleted = AddressOf Me.OnGetCityFromTravelPortDecodeOperationCompleted
            End If
            ' Completion arrives through GetCityFromTravelPortDecodeCompleted on the captured
            ' context.
            Me.InvokeAsync("GetCityFromTravelPortDecode", New Object() {Code}, Me.GetCityFromTravelPortDecodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCityFromTravelPortDecodeOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without subscribers.
            If (Not (Me.GetCityFromTravelPortDecodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base results as they are.
                RaiseEvent GetCityFromTravelPortDecodeCompleted(Me, New GetCityFromTravelPortDecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/GetCountryCodeFromTravelOrCityPort", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCountryCodeFromTravelOrCityPort(ByVal code As String) As String
            ' The parameter here is lower-case code. The casing must match the element name the
            ' service expects, since wrapped literal style serialises parameter names as element
            ' names.
            Dim results() As Object = Me.Invoke("GetCountryCodeFromTravelOrCityPort", New Object() {code})
            ' Element 0 is the string result.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCountryCodeFromTravelOrCityPort(ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same call asynchronously.
            Return Me.BeginInvoke("GetCountryCodeFromTravelOrCityPort", New Object() {code}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCountryCodeFromTravelOrCityPort(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits and rethrows errors, then returns element 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCountryCodeFromTravelOrCityPortAsync(ByVal code As String)
            ' Forwards with no state.
            Me.GetCountryCodeFromTravelOrCityPortAsync(code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCountryCodeFromTravelOrCityPortAsync(ByVal code As String, ByVal userState As Object)
            ' The delegate is created only on the first call.
            If (Me.GetCountryCodeFromTravelOrCityPortOperationCompleted Is Nothing) Then
                Me.GetCountryCodeFromTravelOrCityPortOperationCompleted = AddressOf Me.OnGetCountryCodeFromTravelOrCityPortOperationCompleted
            End If
            ' Returns at once; the outcome comes through
            ' GetCountryCodeFromTravelOrCityPortCompleted.
            Me.InvokeAsync("GetCountryCodeFromTravelOrCityPort", New Object() {code}, Me.GetCountryCodeFromTravelOrCityPortOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCountryCodeFromTravelOrCityPortOperationCompleted(ByVal arg As Object)
            ' Raises only when at least one handler is attached.
            If (Not (Me.GetCountryCodeFromTravelOrCityPortCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data unchanged.
                RaiseEvent GetCountryCodeFromTravelOrCityPortCompleted(Me, New GetCountryCodeFromTravelOrCityPortCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/isPCCAuthorised", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isPCCAuthorised(ByVal pcc As String, ByVal product As String) As String
            ' Sends pcc then product. The declared result is a String, not a Boolean, so callers
            ' must interpret the returned text themselves.
            Dim results() As Object = Me.Invoke("isPCCAuthorised", New Object() {pcc, product})
            ' Returns element 0 as text.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginisPCCAuthorised(ByVal pcc As String, ByVal product As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start with the same pcc, product order.
            Return Me.BeginInvoke("isPCCAuthorised", New Object() {pcc, product}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndisPCCAuthorised(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows failures and returns the string from element 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub isPCCAuthorisedAsync(ByVal pcc As String, ByVal product As String)
            ' Uses Nothing as the state.
            Me.isPCCAuthorisedAsync(pcc, product, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub isPCCAuthorisedAsync(ByVal pcc As String, ByVal product As String, ByVal userState As Object)
            ' Caches the completion delegate.
            If (Me.isPCCAuthorisedOperationCompleted Is Nothing) Then
                Me.isPCCAuthorisedOperationCompleted = AddressOf Me.OnisPCCAuthorisedOperationCompleted
            End If
            ' The result arrives through isPCCAuthorisedCompleted.
            Me.InvokeAsync("isPCCAuthorised", New Object() {pcc, product}, Me.isPCCAuthorisedOperationCompleted, userState)
        End Sub
        
        Private Sub OnisPCCAuthorisedOperationCompleted(ByVal arg As Object)
            ' Skips raising when there are no subscribers.
            If (Not (Me.isPCCAuthorisedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base results in isPCCAuthorisedCompletedEventArgs.
                RaiseEvent isPCCAuthorisedCompleted(Me, New isPCCAuthorisedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/isPCCAuthorisedWithResponse", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isPCCAuthorisedWithResponse(ByVal pcc As String, ByVal product As String) As String
            ' Takes the same pcc and product inputs as isPCCAuthorised, but calls a separate
            ' operation with its own SOAP action.
            Dim results() As Object = Me.Invoke("isPCCAuthorisedWithResponse", New Object() {pcc, product})
            ' Returns element 0 of the reply as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginisPCCAuthorisedWithResponse(ByVal pcc As String, ByVal product As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the request asynchronously.
            Return Me.BeginInvoke("isPCCAuthorisedWithResponse", New Object() {pcc, product}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndisPCCAuthorisedWithResponse(ByVal asyncResult As System.IAsyncResult) As String
            ' Surfaces errors, then unpacks the string.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub isPCCAuthorisedWithResponseAsync(ByVal pcc As String, ByVal product As String)
            ' Forwards with no state object.
            Me.isPCCAuthorisedWithResponseAsync(pcc, product, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub isPCCAuthorisedWithResponseAsync(ByVal pcc As String, ByVal product As String, ByVal userState As Object)
            ' Creates the callback once.
            If (Me.isPCCAuthorisedWithResponseOperationCompleted Is Nothing) Then
                Me.isPCCAuthorisedWithResponseOperationCompleted = AddressOf Me.OnisPCCAuthorisedWithResponseOperationCompleted
            End If
            ' Completion is reported through isPCCAuthorisedWithResponseCompleted.
            Me.InvokeAsync("isPCCAuthorisedWithResponse", New Object() {pcc, product}, Me.isPCCAuthorisedWithResponseOperationCompleted, userState)
        End Sub
        
        Private Sub OnisPCCAuthorisedWithResponseOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without handlers.
            If (Not (Me.isPCCAuthorisedWithResponseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raw results are passed on unchanged.
                RaiseEvent isPCCAuthorisedWithResponseCompleted(Me, New isPCCAuthorisedWithResponseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/TrackTelMeFareFinder", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TrackTelMeFareFinder(ByVal pcc As String, ByVal recloc As String, ByVal currency As String, ByVal storedFare As Decimal, ByVal bestFareSameFlight As Decimal, ByVal bestFareSameDay As Decimal) As Boolean
            ' Sends six values in a fixed order, three strings then the three Decimals storedFare,
            ' bestFareSameFlight and bestFareSameDay. Swapping any two fare arguments would send a
            ' valid request with the wrong meaning.
            Dim results() As Object = Me.Invoke("TrackTelMeFareFinder", New Object() {pcc, recloc, currency, storedFare, bestFareSameFlight, bestFareSameDay})
            ' The result is cast to Boolean. With Option Strict Off, a Nothing in element 0 would
            ' become False rather than raise an error.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginTrackTelMeFareFinder(ByVal pcc As String, ByVal recloc As String, ByVal currency As String, ByVal storedFare As Decimal, ByVal bestFareSameFlight As Decimal, ByVal bestFareSameDay As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous start must keep the same six-value order as the blocking call.
            Return Me.BeginInvoke("TrackTelMeFareFinder", New Object() {pcc, recloc, currency, storedFare, bestFareSameFlight, bestFareSameDay}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndTrackTelMeFareFinder(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Rethrows any fault and then converts element 0 to Boolean.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TrackTelMeFareFinderAsync(ByVal pcc As String, ByVal recloc As String, ByVal currency As String, ByVal storedFare As Decimal, ByVal bestFareSameFlight As Decimal, ByVal bestFareSameDay As Decimal)
            ' Forwards all six values with a Nothing state.
            Me.TrackTelMeFareFinderAsync(pcc, recloc, currency, storedFare, bestFareSameFlight, bestFareSameDay, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TrackTelMeFareFinderAsync(ByVal pcc As String, ByVal recloc As String, ByVal currency As String, ByVal storedFare As Decimal, ByVal bestFareSameFlight As Decimal, ByVal bestFareSameDay As Decimal, ByVal userState As Object)
            ' Builds the completion delegate the first time it is needed.
            If (Me.TrackTelMeFareFinderOperationCompleted Is Nothing) Then
                Me.TrackTelMeFareFinderOperationCompleted = AddressOf Me.OnTrackTelMeFareFinderOperationCompleted
            End If
            ' The Decimal arguments are boxed into the array; the Boolean result comes back
            ' through TrackTelMeFareFinderCompleted.
            Me.InvokeAsync("TrackTelMeFareFinder", New Object() {pcc, recloc, currency, storedFare, bestFareSameFlight, bestFareSameDay}, Me.TrackTelMeFareFinderOperationCompleted, userState)
        End Sub
        
        Private Sub OnTrackTelMeFareFinderOperationCompleted(ByVal arg As Object)
            ' Raises only if a handler is subscribed.
            If (Not (Me.TrackTelMeFareFinderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean stays inside invokeArgs.Results, and the event arguments receive the
                ' whole array.
                RaiseEvent TrackTelMeFareFinderCompleted(Me, New TrackTelMeFareFinderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/UpdateFlightClassNames", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateFlightClassNames(ByVal xml As String) As String
            ' The whole xml argument travels as one string element, so any markup inside it is
            ' escaped as text rather than sent as nested XML.
            Dim results() As Object = Me.Invoke("UpdateFlightClassNames", New Object() {xml})
            ' Element 0 is the service's string reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginUpdateFlightClassNames(ByVal xml As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the upload without blocking.
            Return Me.BeginInvoke("UpdateFlightClassNames", New Object() {xml}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUpdateFlightClassNames(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows failures, then returns element 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateFlightClassNamesAsync(ByVal xml As String)
            ' Uses Nothing as the state.
            Me.UpdateFlightClassNamesAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateFlightClassNamesAsync(ByVal xml As String, ByVal userState As Object)
            ' Caches the completion delegate.
            If (Me.UpdateFlightClassNamesOperationCompleted Is Nothing) Then
                Me.UpdateFlightClassNamesOperationCompleted = AddressOf Me.OnUpdateFlightClassNamesOperationCompleted
            End If
            ' The reply arrives through UpdateFlightClassNamesCompleted.
            Me.InvokeAsync("UpdateFlightClassNames", New Object() {xml}, Me.UpdateFlightClassNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateFlightClassNamesOperationCompleted(ByVal arg As Object)
            ' If nothing listens, the outcome, including errors, is lost.
            If (Not (Me.UpdateFlightClassNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base results unchanged.
                RaiseEvent UpdateFlightClassNamesCompleted(Me, New UpdateFlightClassNamesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PelvirioWebData/PelvirioWebData/UpdateHostedCarriers", RequestNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", ResponseNamespace:="http://tempuri.org/PelvirioWebData/PelvirioWebData", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateHostedCarriers(ByVal xml As String) As String
            ' Same single-string shape as UpdateFlightClassNames, but a different operation name;
            ' the xml text is sent as one element.
            Dim results() As Object = Me.Invoke("UpdateHostedCarriers", New Object() {xml})
            ' Returns element 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginUpdateHostedCarriers(ByVal xml As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins the call asynchronously.
            Return Me.BeginInvoke("UpdateHostedCarriers", New Object() {xml}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUpdateHostedCarriers(ByVal asyncResult As System.IAsyncResult) As String
            ' Rethrows errors from the pending call before unpacking.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateHostedCarriersAsync(ByVal xml As String)
            ' Forwards with no state.
            Me.UpdateHostedCarriersAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateHostedCarriersAsync(ByVal xml As String, ByVal userState As Object)
            ' The delegate is created once and reused afterwards.
            If (Me.UpdateHostedCarriersOperationCompleted Is Nothing) Then
                Me.UpdateHostedCarriersOperationCompleted = AddressOf Me.OnUpdateHostedCarriersOperationCompleted
            End If
            ' Completion is posted to the captured context and raised as
            ' UpdateHostedCarriersCompleted.
            Me.InvokeAsync("UpdateHostedCarriers", New Object() {xml}, Me.UpdateHostedCarriersOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateHostedCarriersOperationCompleted(ByVal arg As Object)
            ' Raises only when there are subscribers.
            If (Not (Me.UpdateHostedCarriersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps results, error, cancellation flag and state unchanged.
                RaiseEvent UpdateHostedCarriersCompleted(Me, New UpdateHostedCarriersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes straight to the base class, which aborts the outstanding *Async call started
            ' with this same userState object. Calls started through the one-argument overloads
            ' used Nothing as their state.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local for the automatic-credentials rule. The
        ''' answer rests only on the host name and port, not on the URL's scheme or path.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL returns false before any parsing, so the Url setter can test the
            ' still-unset base Url during construction without an exception.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Relative or malformed text makes the Uri constructor throw, and that exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port fills in the scheme's default when none is written, so localhost without a
            ' port (80 for http) fails the 1024 test. localhost:8080 passes.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Only the text localhost, in any letter case, matches; a loopback address written
                ' as digits is not treated as local.
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
