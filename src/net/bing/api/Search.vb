' Client proxy for a SOAP search service. BingService sends a SearchRequest in one of two ways:
' synchronously through Search, which blocks and returns the SearchResponse, or through
' SearchAsync, whose completion passes through one cached callback and is raised as the
' SearchCompleted event. The endpoint comes from the application settings. The shadowed Url and
' UseDefaultCredentials properties share a flag, so credentials turned on automatically for a
' localhost endpoint are turned off again when the address moves elsewhere, unless the caller set
' them. SearchRequest carries the query fields, and its paired Specified flags decide which
' optional numeric and enum values are serialized.
Namespace net.bing.api
<System.Web.Services.WebServiceBinding(Name:="BingPortBinding", [Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BingService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Created on the first SearchAsync call and reused for every later one.
    ''' </summary>
    Private SearchOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' False only while default credentials were switched on automatically for a local endpoint;
    ''' any assignment through UseDefaultCredentials sets it True.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        Me.Url = Global.WMC___AlbumArt_Utility.My.MySettings.Default.WMCAAU_net_bing_api
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Assigning through the shadowing property marks the credentials as explicit, so the
            ' next line must come after it to record them as automatic instead.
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
            ' Credentials are dropped only when moving from a localhost endpoint to a non-local
            ' one after they were set automatically. For example, a constructor on a local port
            ' 8080 address followed by assigning a remote address turns them off, but not if the
            ' caller set UseDefaultCredentials in between.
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
            ' Writes the base value directly, bypassing the Url logic, and records the choice so
            ' later Url changes leave it alone.
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    Public Event SearchCompleted As SearchCompletedEventHandler
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/LiveSearch/2008/03/Search/Search", RequestElementName:="SearchRequest", RequestNamespace:="http://schemas.microsoft.com/LiveSearch/2008/03/Search", ResponseNamespace:="http://schemas.microsoft.com/LiveSearch/2008/03/Search", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Search(ByVal parameters As SearchRequest) As <System.Xml.Serialization.XmlElementAttribute("parameters")> SearchResponse
        ' Blocks until the reply arrives; the return value sits in the first element of the result
        ' array, which is cast to the response type.
        Dim results() As Object = Me.Invoke("Search", New Object() {parameters})
        Return CType(results(0),SearchResponse)
    End Function
    
    Public Overloads Sub SearchAsync(ByVal parameters As SearchRequest)
        Me.SearchAsync(parameters, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is handed back in the completion event and is the key that CancelAsync uses to
    ''' cancel this call.
    ''' </summary>
    Public Overloads Sub SearchAsync(ByVal parameters As SearchRequest, ByVal userState As Object)
        If (Me.SearchOperationCompleted Is Nothing) Then
            Me.SearchOperationCompleted = AddressOf Me.OnSearchOperationCompleted
        End If
        ' Returns at once; the base class later calls the cached callback with an
        ' InvokeCompletedEventArgs.
        Me.InvokeAsync("Search", New Object() {parameters}, Me.SearchOperationCompleted, userState)
    End Sub
    
    Private Sub OnSearchOperationCompleted(ByVal arg As Object)
        ' With no subscribers the completion is dropped, including any error or cancellation it
        ' carried.
        If (Not (Me.SearchCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results, error, cancelled flag and user state are copied unchanged into the
            ' event arguments.
            RaiseEvent SearchCompleted(Me, New SearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Treats a URL as local only when its host is localhost, compared ignoring case, and its port
    ''' is 1024 or higher: a localhost address on port 8080 gives True, while the same host on the
    ''' default HTTP port 80 gives False.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A Nothing URL returns False before any Uri is built.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A string that is not an absolute URI makes this constructor throw UriFormatException,
        ' which reaches whoever set Url or constructed the service.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Request message for Search; XmlSerializer maps each property to an element in the service's
''' search namespace.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SearchRequest
    
    Private versionField As String
    
    Private marketField As String
    
    Private uILanguageField As String
    
    Private queryField As String
    
    Private appIdField As String
    
    Private adultField As AdultOption
    
    ''' <summary>
    ''' Adult is an enum value and cannot be Nothing, so XmlSerializer writes it only when
    ''' AdultSpecified is True. The Latitude, Longitude and Radius pairs work the same way, and
    ''' XmlIgnore keeps the flags themselves out of the XML.
    ''' </summary>
    Private adultFieldSpecified As Boolean
    
    Private latitudeField As Double
    
    Private latitudeFieldSpecified As Boolean
    
    Private longitudeField As Double
    
    Private longitudeFieldSpecified As Boolean
    
    Private radiusField As Double
    
    Private radiusFieldSpecified As Boolean
    
    Private optionsField() As SearchOption
    
    Private sourcesField() As SourceType
    
    Private webField As WebRequest
    
    Private imageField As ImageRequest
    
    Private phonebookField As PhonebookRequest
    
    Private videoField As VideoRequest
    
    Private newsField As NewsRequest
    
    Private mobileWebField As MobileWebRequest
    
    Private translationField As TranslationRequest
    
    Public Sub New()
        MyBase.New
        ' Matches the DefaultValue on Version, so XmlSerializer leaves the element out of the
        ' request while it holds this value.
        Me.versionField = "2.2"
    End Sub
    
    <System.ComponentModel.DefaultValueAttribute("2.2")>  _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
    
    Public Property Market() As String
        Get
            Return Me.marketField
        End Get
        Set
            Me.marketField = value
        End Set
    End Property
    
    Public Property UILanguage() As String
        Get
            Return Me.uILanguageField
        End Get
        Set
            Me.uILanguageField = value
        End Set
    End Property
    
    Public Property Query() As String
        Get
            Return Me.queryField
        End Get
        Set
            Me.queryField = value
        End Set
    End Property
    
    Public Property AppId() As String
        Get
            Return Me.appIdField
        End Get
        Set
            Me.appIdField = value
        End Set
    End Property
    
    Public Property Adult() As AdultOption
        Get
            Return Me.adultField
        End Get
        Set
            Me.adultField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AdultSpecified() As Boolean
        Get
            Return Me.adultFieldSpecified
        End Get
        Set
            Me.adultFieldSpecified = value
        End Set
    End Property
    
    Public Property Latitude() As Double
        Get
            Return Me.latitudeField
        End Get
        Set
            Me.latitudeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property LatitudeSpecified() As Boolean
        Get
            Return Me.latitudeFieldSpecified
        End Get
        Set
            Me.latitudeFieldSpecified = value
        End Set
    End Property
    
    Public Property Longitude() As Double
        Get
            Return Me.longitudeField
        End Get
        Set
            Me.longitudeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property LongitudeSpecified() As Boolean
        Get
            Return Me.longitudeFieldSpecified
        End Get
        Set
            Me.longitudeFieldSpecified = value
        End Set
    End Property
    
    Public Property Radius() As Double
        Get
            Return Me.radiusField
        End Get
        Set
            Me.radiusField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property RadiusSpecified() As Boolean
        Get
            Return Me.radiusFieldSpecified
        End Get
        Set
            Me.radiusFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reference-typed members such as these arrays and the per-source requests need no Specified
    ''' flag; a member left as Nothing is simply not written.
    ''' </summary>
    Public Property Options() As SearchOption()
        Get
            Return Me.optionsField
        End Get
        Set
            Me.optionsField = value
        End Set
    End Property
    
    Public Property Sources() As SourceType()
        Get
            Return Me.sourcesField
        End Get
        Set
            Me.sourcesField = value
        End Set
    End Property
    
    Public Property Web() As WebRequest
        Get
            Return Me.webField
        End Get
        Set
            Me.webField = value
        End Set
    End Property
    
    Public Property Image() As ImageRequest
        Get
            Return Me.imageField
        End Get
        Set
            Me.imageField = value
        End Set
    End Property
    
    Public Property Phonebook() As PhonebookRequest
        Get
            Return Me.phonebookField
        End Get
        Set
            Me.phonebookField = value
        End Set
    End Property
    
    Public Property Video() As VideoRequest
        Get
            Return Me.videoField
        End Get
        Set
            Me.videoField = value
        End Set
    End Property
    
    Public Property News() As NewsRequest
        Get
            Return Me.newsField
        End Get
        Set
            Me.newsField = value
        End Set
    End Property
    
    Public Property MobileWeb() As MobileWebRequest
        Get
            Return Me.mobileWebField
        End Get
        Set
            Me.mobileWebField = value
        End Set
    End Property
    
    Public Property Translation() As TranslationRequest
        Get
            Return Me.translationField
        End Get
        Set
            Me.translationField = value
        End Set
    End Property
End Class
End Namespace
