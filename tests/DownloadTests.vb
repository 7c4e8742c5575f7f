''' <summary>
''' Starts the search stand-in from stubs/ on a free port over stubs/covers for the download tests.
''' </summary>
Public Class SearchServiceFixture
    Implements IDisposable

    ''' <summary>
    ''' The address that tests put in the WMCAAU_net_bing_api setting. The service answers every
    ''' path on the port, choosing only by method, so soap.asmx is simply the path the program is
    ''' given.
    ''' </summary>
    Public ReadOnly Url As String
    Private ReadOnly Service As Process

    ''' <summary>
    ''' Picks a free port and starts the service under mono with the port and the covers folder as
    ''' arguments. It then polls with TCP connects: at most 100 tries, 100 ms apart, about 10
    ''' seconds. After the last try it returns without an error, so a service that never starts
    ''' shows up as failing searches.
    ''' </summary>
    Public Sub New()
        Dim Port As Integer = FreePort()
        Url = "http://127.0.0.1:" & Port & "/soap.asmx"
        ' This is the test output folder. The covers folder is reached four levels above it, so
        ' the build layout has to keep that depth.
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' Paths are quoted so spaces survive. With UseShellExecute False, mono itself is the
        ' started process, which Dispose later kills.
        Service = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Folder, "SearchService.exe") & """ " & Port & " """ & IO.Path.Combine(Folder, "..", "..", "..", "..", "stubs", "covers") & """") With {.UseShellExecute = False})
        For Attempt As Integer = 1 To 100
            Try
                ' A connection that opens means the listener is up; the client is closed at once
                ' and the loop ends.
                Using Client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                    Exit For
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system choose an unused port, which is read and then released.
    ''' The fault test also uses it to get a port where nothing listens.
    ''' </summary>
    Public Shared Function FreePort() As Integer
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        FreePort = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
    End Function

    ''' <summary>
    ''' Runs once, after every test of the class, because xUnit shares one class fixture across
    ''' them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Service.Kill()
    End Sub
End Class

''' <summary>
''' xUnit creates one SearchServiceFixture for the class and passes it to each test's constructor.
''' Each test still gets fresh folders and settings from ProgramTest.
''' </summary>
Public Class DownloadTests
    Inherits ProgramTest
    Implements IClassFixture(Of SearchServiceFixture)

    Public Sub New(ByVal Search As SearchServiceFixture)
        ' The ProgramTest constructor runs first and resets the settings, so the service address
        ' has to be set again for each test.
        Settings("WMCAAU_net_bing_api") = Search.Url
    End Sub

    <Fact>
    Public Sub DownloadSavesTheChosenCoverIntoTheFolderAndPointsItsTracksAtIt()
        Dim Album As String = IO.Path.GetDirectoryName(AddFile("Blue Meadow/Northern Lights/1.mp3"))
        AddFile("Blue Meadow/Northern Lights/2.mp3")
        Dim Other As String = IO.Path.GetDirectoryName(AddFile("Paper Harbour/Tide/1.mp3"))
        ' The DAT starts empty, so New fills the grid from the music folder; none of the three
        ' tracks has a cover file yet.
        Dim Form = StartMainWindow(New Hashtable)
        Form.NewButton.PerformClick()
        Dim Listed As String() = Nothing
        Dim Size As String = Nothing
        Dim Left As String() = Nothing
        ' The answer must be armed before DownloadButton is clicked, because the click shows the
        ' window modally and returns only when it closes. The lambda runs inside that modal loop.
        OnModal("DownloadForm", Sub(Window)
                                    With Forms.DownloadForm
                                        Listed = .AlbumArtListBox.Items.Cast(Of String)().ToArray()
                                        .AlbumArtListBox.SelectedItem = Album
                                        ' Setting SelectedItem raises SelectedIndexChanged but not
                                        ' Click, so OnClick is called directly.
                                        Raise(.AlbumArtListBox, "OnClick", EventArgs.Empty)
                                        ' Checked here, so the saved Folder.jpg is expected to be
                                        ' read-only and HideDownload to be saved as True.
                                        .HideCheckBox.Checked = True
                                        .SearchButton.PerformClick()
                                        ' The results arrive asynchronously, so events are pumped
                                        ' until AALabel3 ends with pixel before AALabel1 is read.
                                        WaitFor(Function() .AALabel3.Text.EndsWith("pixel"))
                                        Size = .AALabel1.Text
                                        ' Clicking AABox1 chooses that result for the folder
                                        ' selected at the moment.
                                        Raise(.AABox1, "OnClick", EventArgs.Empty)
                                        ' Another folder selected: the cover chosen for Album isn't saved there
                                        .AlbumArtListBox.SelectedItem = Other
                                        Raise(.AlbumArtListBox, "OnClick", EventArgs.Empty)
                                        .DownloadButton.PerformClick()
                                        .AlbumArtListBox.SelectedItem = Album
                                        Raise(.AlbumArtListBox, "OnClick", EventArgs.Empty)
                                        Raise(.AABox1, "OnClick", EventArgs.Empty)
                                        .DownloadButton.PerformClick()
                                        ' The folders still listed after the downloads: Album has
                                        ' dropped out and Other remains.
                                        Left = .AlbumArtListBox.Items.Cast(Of String)().ToArray()
                                        .CloseButton.PerformClick()
                                    End With
                                End Sub)
        Form.DownloadButton.PerformClick()
        ' Only folders with a missing cover are listed. Their order is not checked, so both sides
        ' are sorted first.
        Assert.Equal({Album, Other}.OrderBy(Function(Folder) Folder), Listed.OrderBy(Function(Folder) Folder))
        Assert.Equal("300 x 300 pixel", Size)
        Assert.Equal({Other}, Left)
        Assert.False(IO.File.Exists(IO.Path.Combine(Other, "Folder.jpg")))
        Dim Cover As String = IO.Path.Combine(Album, "Folder.jpg")
        Assert.Equal(300, Drawing.Image.FromFile(Cover).Width)
        Assert.True(IO.File.GetAttributes(Cover).HasFlag(IO.FileAttributes.ReadOnly))
        Assert.True(Settings.HideDownload)
        ' Both tracks of Album now point at its new Folder.jpg, whose path the program joins with
        ' a backslash.
        Assert.Equal(2, Rows(Form).Count(Function(Row) Row.EndsWith(" > " & Album & "\Folder.jpg")))
        ' A second opening still lists only Other, which shows the change outlasts the window that
        ' made it.
        OnModal("DownloadForm", Sub(Window)
                                    Left = Forms.DownloadForm.AlbumArtListBox.Items.Cast(Of String)().ToArray()
                                    Forms.DownloadForm.CloseButton.PerformClick()
                                End Sub)
        Form.DownloadButton.PerformClick()
        Assert.Equal({Other}, Left)
    End Sub

    <Fact>
    Public Sub DownloadWithNoTrackMissingACoverSaysSo()
        ' Every track already has a cover. No download window is answered here, so the click can
        ' return only because the program shows just the message box.
        Dim Form = StartMainWindow(New Hashtable From {{"/m/A/1.mp3", "/m/A/Folder.jpg"}})
        ' Armed before the click, because the message box is modal and blocks the click until it
        ' is closed.
        Dim Message = NextMessage()
        Form.DownloadButton.PerformClick()
        Assert.Equal("No missing AlbumArt!", Message())
    End Sub

    <Fact>
    Public Sub ASearchThatMatchesNothingSaysNoAlbumArtFound()
        ' The query is expected to match no cover file name, so the service sends Image with no
        ' Results element.
        Assert.Equal("No AlbumArt found!", SearchMessage("Nothing Like It"))
    End Sub

    <Fact>
    Public Sub ASearchWithTheServiceDownSaysNoInternetConnection()
        ' Nothing listens on a port that FreePort has just released, so the connection is refused.
        Settings("WMCAAU_net_bing_api") = "http://127.0.0.1:" & SearchServiceFixture.FreePort() & "/soap.asmx"
        Assert.Equal("No internet connection!", SearchMessage("Northern Lights"))
    End Sub

    <Fact>
    Public Sub ASearchThatTheServiceFaultsShowsTheFaultsMessage()
        ' A one-shot listener answers with HTTP 500 and a SOAP 1.1 fault. The program is expected
        ' to show the faultstring text as its message.
        Dim Port As Integer = SearchServiceFixture.FreePort()
        Dim Listener As New Net.HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        ' BeginGetContext takes a single request; any second request would go unanswered.
        Listener.BeginGetContext(Sub(Result)
                                     Dim Context = Listener.EndGetContext(Result)
                                     Dim Fault = Text.Encoding.UTF8.GetBytes("<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><soap:Fault><faultcode>soap:Client</faultcode><faultstring>Invalid AppId</faultstring><detail><Error>AppId</Error></detail></soap:Fault></soap:Body></soap:Envelope>")
                                     Context.Response.StatusCode = 500
                                     Context.Response.ContentType = "text/xml; charset=utf-8"
                                     Context.Response.OutputStream.Write(Fault, 0, Fault.Length)
                                     Context.Response.Close()
                                 End Sub, Nothing)
        Settings("WMCAAU_net_bing_api") = "http://127.0.0.1:" & Port & "/soap.asmx"
        Assert.Equal("Invalid AppId", SearchMessage("Northern Lights"))
        Listener.Close()
    End Sub

    ''' <summary>Searches for Text in the download window, as a user would, and returns the message that it shows.</summary>
    Private Function SearchMessage(ByVal Text As String) As String
        ' One track with no cover gives the download list exactly one folder, which index 0 then
        ' selects.
        Dim Form = StartMainWindow(New Hashtable From {{AddFile("A/1.mp3"), "NoAlbumArtFound!"}})
        Dim Message As Func(Of String) = Nothing
        OnModal("DownloadForm", Sub(Window)
                                    With Forms.DownloadForm
                                        .AlbumArtListBox.SelectedIndex = 0
                                        Raise(.AlbumArtListBox, "OnClick", EventArgs.Empty)
                                        .SearchTextBox.Text = Text
                                        ' Armed just before the search, so the box the search
                                        ' raises is the one captured.
                                        Message = NextMessage()
                                        .SearchButton.PerformClick()
                                        .CloseButton.PerformClick()
                                    End With
                                End Sub)
        Form.DownloadButton.PerformClick()
        ' Read after the download window has closed; it stays Nothing if no message box appeared.
        Return Message()
    End Function

    <Fact>
    Public Sub SearchAsyncRaisesSearchCompletedWithTheResponseThatSearchReturns()
        Using Service As New net.bing.api.BingService
            ' CountSpecified True makes Count be sent. The service then returns at most 2 images,
            ' and the length check needs at least two matching covers.
            Dim Request As New net.bing.api.SearchRequest With {.Query = "Northern Lights", .Image = New net.bing.api.ImageRequest With {.Count = 2, .CountSpecified = True}}
            Dim Completed As net.bing.api.SearchCompletedEventArgs = Nothing
            AddHandler Service.SearchCompleted, Sub(Sender, e) Completed = e
            Service.SearchAsync(Request)
            ' WaitFor gives up after 20 seconds. If the event never comes, Completed stays Nothing
            ' and reading its Result throws NullReferenceException.
            WaitFor(Function() Completed IsNot Nothing)
            Dim Urls = Function(Response As net.bing.api.SearchResponse) Response.Image.Results.Select(Function(Result) Result.MediaUrl).ToArray()
            Assert.Equal(Urls(Service.Search(Request)), Urls(Completed.Result))
            Assert.Equal(2, Urls(Completed.Result).Length)
        End Using
    End Sub
End Class
