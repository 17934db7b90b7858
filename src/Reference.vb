Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="PMIWSSoap", [Namespace]:="http://supplier.example/PMIWS/PMIWS")>  _
Partial Public Class PMIWS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Holds the credentials header. Every service method below names the AuthHeaderVBValue
    ''' property in its SoapHeader attribute, so the object stored here when a call starts is
    ''' serialized into that request's SOAP header. Set it before calling, and replace it to change
    ''' credentials for later calls.
    ''' </summary>
    Private authHeaderVBValueField As AuthHeaderVB
    
    ''' <summary>
    ''' Completion delegates, one per operation. Each is created on the first asynchronous call of
    ''' its operation and reused for every later call of that operation.
    ''' </summary>
    Private ReturnERPCustomerInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ReturnERPCustomerInfoNewOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ReturnERPCustomerAddressesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ReturnItemStockAndPricesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ReturnObvoRiaPricingCalcsOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Records whether a caller chose UseDefaultCredentials. The Url setter reads it so that it
    ''' only turns off default credentials that the constructor switched on by itself.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' The endpoint comes from application settings. For a localhost endpoint on a port of 1024 or
    ''' higher, default credentials are switched on automatically.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Assigning through Me.Url rather than MyBase.Url runs the shadowed setter and its
        ' credential check.
        Me.Url = Global.ZenmeVo.MireLix.My.MySettings.Default.ZenmeVo_MireLix_PMIWS
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' The shadowed UseDefaultCredentials setter marks the flag as explicit. The next line
            ' must come after this one to clear the flag again, so the automatic choice is not
            ' mistaken for a caller's.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Exposed under the member name that the SoapHeader attributes refer to. Renaming it without
    ''' updating those attributes would stop the header from being sent.
    ''' </summary>
    Public Property AuthHeaderVBValue() As AuthHeaderVB
        Get
            Return Me.authHeaderVBValueField
        End Get
        Set
            Me.authHeaderVBValueField = value
        End Set
    End Property
    
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writing to MyBase skips the shadowed setter, so the explicit flag stays false.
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
            ' Any assignment by a caller, even one that keeps the current value, marks the setting
            ' as explicit. From then on, later Url changes leave it alone.
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Raised through the OnXxxOperationCompleted handlers after the matching Async call finishes.
    ''' The event's Result throws if the call failed or was cancelled.
    ''' </summary>
    Public Event ReturnERPCustomerInfoCompleted As ReturnERPCustomerInfoCompletedEventHandler
    
    Public Event ReturnERPCustomerInfoNewCompleted As ReturnERPCustomerInfoNewCompletedEventHandler
    
    Public Event ReturnERPCustomerAddressesCompleted As ReturnERPCustomerAddressesCompletedEventHandler
    
    Public Event ReturnItemStockAndPricesCompleted As ReturnItemStockAndPricesCompletedEventHandler
    
    Public Event ReturnObvoRiaPricingCalcsCompleted As ReturnObvoRiaPricingCalcsCompletedEventHandler
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderVBValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://supplier.example/PMIWS/PMIWS/ReturnERPCustomerInfo", RequestNamespace:="http://supplier.example/PMIWS/PMIWS", ResponseNamespace:="http://supplier.example/PMIWS/PMIWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReturnERPCustomerInfo(ByVal custID As String) As System.Data.DataSet
        ' Invoke sends a request synchronously, building it from this method's attributes and the
        ' argument array in parameter order. It returns the response's values with the return
        ' value first, and a SOAP fault surfaces as an exception.
        Dim results() As Object = Me.Invoke("ReturnERPCustomerInfo", New Object() {custID})
        ' CType passes Nothing through unchanged, so an empty response element yields Nothing
        ' rather than an error.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ReturnERPCustomerInfoAsync(ByVal custID As String)
        ' Passing Nothing as userState means the call cannot be told apart from others of the same
        ' operation when cancelling.
        Me.ReturnERPCustomerInfoAsync(custID, Nothing)
    End Sub
    
    Public Overloads Sub ReturnERPCustomerInfoAsync(ByVal custID As String, ByVal userState As Object)
        If (Me.ReturnERPCustomerInfoOperationCompleted Is Nothing) Then
            ' The delegate is stored once so repeated calls do not allocate a new one.
            Me.ReturnERPCustomerInfoOperationCompleted = AddressOf Me.OnReturnERPCustomerInfoOperationCompleted
        End If
        ' InvokeAsync returns at once. Completion is posted through the stored SendOrPostCallback,
        ' and userState is the key that CancelAsync uses to find this call.
        Me.InvokeAsync("ReturnERPCustomerInfo", New Object() {custID}, Me.ReturnERPCustomerInfoOperationCompleted, userState)
    End Sub
    
    Private Sub OnReturnERPCustomerInfoOperationCompleted(ByVal arg As Object)
        ' VB's hidden ReturnERPCustomerInfoCompletedEvent field is Nothing when no handler is
        ' attached. In that case the result, including any error, is dropped without notice.
        If (Not (Me.ReturnERPCustomerInfoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results array is handed over as is. The args class reads the return value
            ' only when Result is read.
            RaiseEvent ReturnERPCustomerInfoCompleted(Me, New ReturnERPCustomerInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderVBValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://supplier.example/PMIWS/PMIWS/ReturnERPCustomerInfoNew", RequestNamespace:="http://supplier.example/PMIWS/PMIWS", ResponseNamespace:="http://supplier.example/PMIWS/PMIWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReturnERPCustomerInfoNew(ByVal custID As String, ByVal billERPAddrID As Integer, ByVal shipERPAddrID As Integer) As System.Data.DataSet
        ' The two integer address IDs travel as separate wrapped elements after custID, in this
        ' order. Reordering the array would send the values under the wrong parameters.
        Dim results() As Object = Me.Invoke("ReturnERPCustomerInfoNew", New Object() {custID, billERPAddrID, shipERPAddrID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ReturnERPCustomerInfoNewAsync(ByVal custID As String, ByVal billERPAddrID As Integer, ByVal shipERPAddrID As Integer)
        ' Forwards with no userState, like the other short Async overloads.
        Me.ReturnERPCustomerInfoNewAsync(custID, billERPAddrID, shipERPAddrID, Nothing)
    End Sub
    
    Public Overloads Sub ReturnERPCustomerInfoNewAsync(ByVal custID As String, ByVal billERPAddrID As Integer, ByVal shipERPAddrID As Integer, ByVal userState As Object)
        If (Me.ReturnERPCustomerInfoNewOperationCompleted Is Nothing) Then
            Me.ReturnERPCustomerInfoNewOperationCompleted = AddressOf Me.OnReturnERPCustomerInfoNewOperationCompleted
        End If
        Me.InvokeAsync("ReturnERPCustomerInfoNew", New Object() {custID, billERPAddrID, shipERPAddrID}, Me.ReturnERPCustomerInfoNewOperationCompleted, userState)
    End Sub
    
    Private Sub OnReturnERPCustomerInfoNewOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the completion is ignored, as with the other operations.
        If (Not (Me.ReturnERPCustomerInfoNewCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ReturnERPCustomerInfoNewCompleted(Me, New ReturnERPCustomerInfoNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderVBValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://supplier.example/PMIWS/PMIWS/ReturnERPCustomerAddresses", RequestNamespace:="http://supplier.example/PMIWS/PMIWS", ResponseNamespace:="http://supplier.example/PMIWS/PMIWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReturnERPCustomerAddresses(ByVal custID As String) As System.Data.DataSet
        ' Same request shape as ReturnERPCustomerInfo, with custID as the only argument, but it
        ' calls the addresses operation.
        Dim results() As Object = Me.Invoke("ReturnERPCustomerAddresses", New Object() {custID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ReturnERPCustomerAddressesAsync(ByVal custID As String)
        Me.ReturnERPCustomerAddressesAsync(custID, Nothing)
    End Sub
    
    Public Overloads Sub ReturnERPCustomerAddressesAsync(ByVal custID As String, ByVal userState As Object)
        If (Me.ReturnERPCustomerAddressesOperationCompleted Is Nothing) Then
            Me.ReturnERPCustomerAddressesOperationCompleted = AddressOf Me.OnReturnERPCustomerAddressesOperationCompleted
        End If
        Me.InvokeAsync("ReturnERPCustomerAddresses", New Object() {custID}, Me.ReturnERPCustomerAddressesOperationCompleted, userState)
    End Sub
    
    Private Sub OnReturnERPCustomerAddressesOperationCompleted(ByVal arg As Object)
        If (Not (Me.ReturnERPCustomerAddressesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ReturnERPCustomerAddressesCompleted(Me, New ReturnERPCustomerAddressesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderVBValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://supplier.example/PMIWS/PMIWS/ReturnItemStockAndPrices", RequestNamespace:="http://supplier.example/PMIWS/PMIWS", ResponseNamespace:="http://supplier.example/PMIWS/PMIWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReturnItemStockAndPrices(ByVal custID As String, ByVal productList() As String) As System.Data.DataSet
        ' productList is serialized as one array element holding a child element for each string.
        ' An empty array and Nothing are both accepted by the serializer but need not mean the
        ' same to the service.
        Dim results() As Object = Me.Invoke("ReturnItemStockAndPrices", New Object() {custID, productList})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ReturnItemStockAndPricesAsync(ByVal custID As String, ByVal productList() As String)
        Me.ReturnItemStockAndPricesAsync(custID, productList, Nothing)
    End Sub
    
    Public Overloads Sub ReturnItemStockAndPricesAsync(ByVal custID As String, ByVal productList() As String, ByVal userState As Object)
        If (Me.ReturnItemStockAndPricesOperationCompleted Is Nothing) Then
            Me.ReturnItemStockAndPricesOperationCompleted = AddressOf Me.OnReturnItemStockAndPricesOperationCompleted
        End If
        ' The array is captured in the argument list now, but serialized later. Changing its
        ' contents before the request goes out can change what is sent.
        Me.InvokeAsync("ReturnItemStockAndPrices", New Object() {custID, productList}, Me.ReturnItemStockAndPricesOperationCompleted, userState)
    End Sub
    
    Private Sub OnReturnItemStockAndPricesOperationCompleted(ByVal arg As Object)
        If (Not (Me.ReturnItemStockAndPricesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ReturnItemStockAndPricesCompleted(Me, New ReturnItemStockAndPricesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderVBValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://supplier.example/PMIWS/PMIWS/ReturnObvoRiaPricingCalcs", RequestNamespace:="http://supplier.example/PMIWS/PMIWS", ResponseNamespace:="http://supplier.example/PMIWS/PMIWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReturnObvoRiaPricingCalcs(ByVal custID As String, ByVal erpPricingList As System.Data.DataSet) As System.Data.DataSet
        ' The DataSet argument is written out as XML, with its schema and data, inside the
        ' request. The result comes back the same way as a new DataSet.
        Dim results() As Object = Me.Invoke("ReturnObvoRiaPricingCalcs", New Object() {custID, erpPricingList})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ReturnObvoRiaPricingCalcsAsync(ByVal custID As String, ByVal erpPricingList As System.Data.DataSet)
        Me.ReturnObvoRiaPricingCalcsAsync(custID, erpPricingList, Nothing)
    End Sub
    
    Public Overloads Sub ReturnObvoRiaPricingCalcsAsync(ByVal custID As String, ByVal erpPricingList As System.Data.DataSet, ByVal userState As Object)
        If (Me.ReturnObvoRiaPricingCalcsOperationCompleted Is Nothing) Then
            Me.ReturnObvoRiaPricingCalcsOperationCompleted = AddressOf Me.OnReturnObvoRiaPricingCalcsOperationCompleted
        End If
        ' As with productList, the DataSet is read when the request is serialized, not when this
        ' method returns.
        Me.InvokeAsync("ReturnObvoRiaPricingCalcs", New Object() {custID, erpPricingList}, Me.ReturnObvoRiaPricingCalcsOperationCompleted, userState)
    End Sub
    
    Private Sub OnReturnObvoRiaPricingCalcsOperationCompleted(ByVal arg As Object)
        ' The completion argument is always an InvokeCompletedEventArgs from the protocol base, so
        ' the cast holds for every operation.
        If (Not (Me.ReturnObvoRiaPricingCalcsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ReturnObvoRiaPricingCalcsCompleted(Me, New ReturnObvoRiaPricingCalcsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The base CancelAsync is protected. Shadowing it here makes it callable by users of this
    ''' proxy, which can cancel a pending call by passing the same userState given to the Async
    ''' method.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Is compares references, so only the String.Empty instance itself matches here. Other
        ' empty strings go on to the Uri constructor.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' The Uri constructor throws on a relative or malformed URL, so such a value fails here
        ' instead of returning false.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5485"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://supplier.example/PMIWS/PMIWS"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://supplier.example/PMIWS/PMIWS", IsNullable:=false)>  _
Partial Public Class AuthHeaderVB
    Inherits System.Web.Services.Protocols.SoapHeader
    
    ''' <summary>
    ''' Serialized as the Username element of the header. The property name is the element name
    ''' unless an attribute overrides it.
    ''' </summary>
    Private usernameField As String
    
    ''' <summary>
    ''' Serialized as the Password element, as plain header content within the SOAP message.
    ''' </summary>
    Private passwordField As String
    
    Public Property Username() As String
        Get
            Return Me.usernameField
        End Get
        Set
            Me.usernameField = value
        End Set
    End Property
    
    Public Property Password() As String
        Get
            Return Me.passwordField
        End Get
        Set
            Me.passwordField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class ReturnERPCustomerInfoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw values from the call. Index 0 holds the returned DataSet when the call succeeded.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class keeps the error, the cancel flag and userState, and those decide whether
        ' Result may be read.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Throws InvalidOperationException if the call was cancelled, or
            ' TargetInvocationException wrapping Error if it failed. Either way, the results array
            ' is never touched after a failure.
            Me.RaiseExceptionIfNecessary
            ' Reached only after a successful call, when the protocol has filled index 0.
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class ReturnERPCustomerInfoNewCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same layout as the other args classes, and filled from the ReturnERPCustomerInfoNew
    ''' completion.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Check Error or Cancelled first, or catch the exception this throws, before reading
            ' the DataSet.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class ReturnERPCustomerAddressesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the results of the addresses call. Index 0 is the returned DataSet.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Reading Result after a failed or cancelled call throws, as in the other args
            ' classes.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class ReturnItemStockAndPricesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the results of the stock and prices call. Index 0 is the returned DataSet.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Read Result only inside the completion handler after checking Error, since a failure
            ' makes this throw.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class ReturnObvoRiaPricingCalcsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the results of the pricing calculation call. Index 0 is the returned DataSet.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only the proxy in this assembly creates these args, from
    ''' InvokeCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Rethrows the stored failure the same way as the other Result properties before
            ' indexing the array.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class
