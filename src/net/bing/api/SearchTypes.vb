Namespace net.bing.api
''' <summary>
''' The request and response types of the search SOAP service that Search.vb sends and reads,
''' each with the members that this program uses.
''' </summary>
Public Delegate Sub SearchCompletedEventHandler(ByVal sender As Object, ByVal e As SearchCompletedEventArgs)

''' <summary>
''' Carries the outcome of one asynchronous Search. It holds the results array from the call. The
''' error, the cancel flag and the caller's state are kept by the AsyncCompletedEventArgs base.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SearchCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the call's return values; only index 0, the SearchResponse, is ever read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly can create one.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' The response, as Search returns it; a failed or cancelled call throws here instead.
    ''' </summary>
    Public ReadOnly Property Result() As SearchResponse
        Get
            ' If the call failed, this throws a TargetInvocationException around the stored error;
            ' if it was cancelled, it throws an InvalidOperationException. So results(0) is
            ' reached only after a successful call.
            Me.RaiseExceptionIfNecessary
            ' CType throws InvalidCastException when the first result is not a SearchResponse; a
            ' Nothing first element gives Nothing.
            Return CType(Me.results(0),SearchResponse)
        End Get
    End Property
End Class

''' <summary>
''' The XmlType namespace makes XmlSerializer read and write these values in the service's schema
''' namespace. Off is the only declared value, so an answer holding any other text for this type
''' fails to deserialize.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Enum AdultOption
    Off
End Enum

''' <summary>
''' Declares a single value, like AdultOption, so only DisableLocationDetection can be written or
''' read.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Enum SearchOption
    DisableLocationDetection
End Enum

''' <summary>
''' Image is the only source type that can be named in a request.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Enum SourceType
    Image
End Enum

''' <summary>
''' This class and the five request classes after it have no members, so each instance serializes to
''' an element with no content.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class WebRequest
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class PhonebookRequest
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class VideoRequest
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class NewsRequest
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class MobileWebRequest
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class TranslationRequest
End Class

''' <summary>
''' Paging for an image search. XmlSerializer writes Offset and Count only when the matching
''' ...Specified property is True; left False, the element is left out of the request.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class ImageRequest
    
    ''' <summary>
    ''' Unsigned, so a negative offset or count cannot be set.
    ''' </summary>
    Private offsetField As UInteger
    
    Private offsetFieldSpecified As Boolean
    
    Private countField As UInteger
    
    Private countFieldSpecified As Boolean
    
    Public Property Offset() As UInteger
        Get
            Return Me.offsetField
        End Get
        Set
            Me.offsetField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML, but the serializer still checks it before
    ''' writing Offset. When reading, the serializer sets it to True if Offset is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OffsetSpecified() As Boolean
        Get
            Return Me.offsetFieldSpecified
        End Get
        Set
            Me.offsetFieldSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting Count alone sends nothing: CountSpecified must also be set True, as the download
    ''' test's request does.
    ''' </summary>
    Public Property Count() As UInteger
        Get
            Return Me.countField
        End Get
        Set
            Me.countField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CountSpecified() As Boolean
        Get
            Return Me.countFieldSpecified
        End Get
        Set
            Me.countFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' The answer of Search. Only its Image part is mapped, so XmlSerializer skips any other elements
''' of an answer.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class SearchResponse
    
    Private imageField As ImageResponse
    
    ''' <summary>
    ''' Nothing when the answer holds no Image element.
    ''' </summary>
    Public Property Image() As ImageResponse
        Get
            Return Me.imageField
        End Get
        Set
            Me.imageField = value
        End Set
    End Property
End Class

<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class ImageResponse
    
    ''' <summary>
    ''' Filled from the ImageResult children of the Results element.
    ''' </summary>
    Private resultsField() As ImageResult
    
    ''' <summary>
    ''' Nothing when the search found no image.
    ''' </summary>
    Public Property Results() As ImageResult()
        Get
            Return Me.resultsField
        End Get
        Set
            Me.resultsField = value
        End Set
    End Property
End Class

''' <summary>
''' One found image. The test search service builds MediaUrl from its own host and the escaped file
''' name, and serves the file at that address.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/LiveSearch/2008/03/Search")>  _
Public Class ImageResult
    
    Private mediaUrlField As String
    
    Public Property MediaUrl() As String
        Get
            Return Me.mediaUrlField
        End Get
        Set
            Me.mediaUrlField = value
        End Set
    End Property
End Class
End Namespace
