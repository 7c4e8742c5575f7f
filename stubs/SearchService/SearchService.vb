' Stand-in for the image-search SOAP service that net.bing.api.BingService calls. An HTTP server on
' 127.0.0.1 that answers the Search request by searching a folder of images, and serves the images
' that it finds. Usage: SearchService.exe <port> <image folder>
Module SearchService
    Private ReadOnly SearchNamespace As XNamespace = "http://schemas.microsoft.com/LiveSearch/2008/03/Search"
    Private ReadOnly SoapNamespace As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Sub Main(ByVal Args() As String)
        Dim ImageFolder As String = IO.Path.GetFullPath(Args(1))
        Dim Listener As New Net.HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Args(0) & "/")
        Listener.Start()
        Console.WriteLine("Searching " & ImageFolder & " at http://127.0.0.1:" & Args(0) & "/soap.asmx")
        Do
            Dim Context As Net.HttpListenerContext = Listener.GetContext()
            Try
                ' The SOAP request is posted; the images found are fetched by name
                If Context.Request.HttpMethod = "POST" Then
                    Search(Context, ImageFolder)
                Else
                    ServeImage(Context, ImageFolder)
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                Context.Response.StatusCode = 500
            End Try
            Context.Response.Close()
        Loop
    End Sub

    Private Sub Search(ByVal Context As Net.HttpListenerContext, ByVal ImageFolder As String)
        Dim Request As XDocument = XDocument.Load(Context.Request.InputStream)
        ' Only Query, and Count and Offset under Image, are read. Any AppId in the request is
        ' ignored, whereas the public search service answered a request without a valid AppId with
        ' a fault.
        Dim Words = Text.RegularExpressions.Regex.Split(Request.Descendants(SearchNamespace + "Query").First().Value.ToLowerInvariant(), "\W+").Where(Function(Word) Word <> "").Distinct()
        Dim Count As Integer = 10
        Dim Offset As Integer = 0
        For Each Element In Request.Descendants(SearchNamespace + "Image").Elements()
            If Element.Name = SearchNamespace + "Count" Then Count = CInt(Element.Value)
            If Element.Name = SearchNamespace + "Offset" Then Offset = CInt(Element.Value)
        Next
        ' An image scores the number of the query's words that its file name holds; best first
        Dim Matches = From ImageFile In IO.Directory.GetFiles(ImageFolder)
                      Let NameWords = Text.RegularExpressions.Regex.Split(IO.Path.GetFileNameWithoutExtension(ImageFile).ToLowerInvariant(), "\W+")
                      Let Score = Words.Count(Function(Word) NameWords.Contains(Word))
                      Where Score > 0
                      Order By Score Descending, ImageFile
                      Select ImageFile
        Dim Results = Matches.Skip(Offset).Take(Count).Select(Function(ImageFile) New XElement(SearchNamespace + "ImageResult",
            New XElement(SearchNamespace + "MediaUrl", "http://" & Context.Request.Url.Authority & "/" & Uri.EscapeDataString(IO.Path.GetFileName(ImageFile))))).ToList()
        ' With no match, Image holds no Results
        Dim ImageResponse As New XElement(SearchNamespace + "Image")
        If Results.Count > 0 Then ImageResponse.Add(New XElement(SearchNamespace + "Results", Results))
        Dim Response As New XElement(SoapNamespace + "Envelope", New XElement(SoapNamespace + "Body",
            New XElement(SearchNamespace + "SearchResponse", New XElement(SearchNamespace + "parameters", ImageResponse))))
        Context.Response.ContentType = "text/xml; charset=utf-8"
        Response.Save(Context.Response.OutputStream)
    End Sub

    Private Sub ServeImage(ByVal Context As Net.HttpListenerContext, ByVal ImageFolder As String)
        Dim ImageFile As String = IO.Path.Combine(ImageFolder, IO.Path.GetFileName(Uri.UnescapeDataString(Context.Request.Url.AbsolutePath)))
        If IO.File.Exists(ImageFile) Then
            Dim Bytes() As Byte = IO.File.ReadAllBytes(ImageFile)
            Context.Response.ContentType = "image/" & IO.Path.GetExtension(ImageFile).TrimStart("."c)
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Else
            Context.Response.StatusCode = 404
        End If
    End Sub
End Module
