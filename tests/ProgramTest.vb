''' <summary>
''' What the tests share: a fresh Art Cache and music folder, the program's default form
''' instances, and answers to the modal windows that the program opens while a test waits on them.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly ArtCache As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Microsoft", "eHome", "Art Cache")
    Protected ReadOnly DatFile As String = IO.Path.Combine(ArtCache, "UrlToCoverArt.dat")
    Protected ReadOnly Music As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), IO.Path.GetRandomFileName())
    Friend ReadOnly Forms As WMC___AlbumArt_Utility.My.MyProject.MyForms = WMC___AlbumArt_Utility.My.MyProject.Forms
    Friend ReadOnly Settings As WMC___AlbumArt_Utility.My.MySettings = WMC___AlbumArt_Utility.My.MySettings.Default

    Protected Sub New()
        If IO.Directory.Exists(ArtCache) Then IO.Directory.Delete(ArtCache, True)
        IO.Directory.CreateDirectory(ArtCache)
        IO.Directory.CreateDirectory(Music)
        Settings.Reset()
        Settings.MusicFolder = Music
    End Sub

    Private Shared ReadOnly Tickers As New List(Of Timer)
    Private Shared AnswerFailure As Exception

    Public Sub Dispose() Implements IDisposable.Dispose
        Tickers.ForEach(Sub(Ticker) Ticker.Dispose())
        Tickers.Clear()
        Forms.AlbumArtForm = Nothing
        Forms.DownloadForm = Nothing
        Forms.SettingsForm = Nothing
        Forms.HelpForm = Nothing
        Forms.AboutBox = Nothing
        Dim Failure As Exception = AnswerFailure
        AnswerFailure = Nothing
        If Failure IsNot Nothing Then Throw New Exception("A modal window's answer failed", Failure)
    End Sub

    ''' <summary>Writes an empty file under the music folder, and its folders, and returns its path.</summary>
    Protected Function AddFile(ByVal RelativePath As String) As String
        Dim FilePath As String = IO.Path.Combine(Music, RelativePath)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FilePath))
        IO.File.WriteAllText(FilePath, "")
        Return FilePath
    End Function

    Protected Shared Sub WriteDat(ByVal FileName As String, ByVal Entries As Hashtable)
        Using DatStream As New IO.FileStream(FileName, IO.FileMode.Create)
            Dim Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Formatter.Serialize(DatStream, Entries)
        End Using
    End Sub

    Protected Shared Function ReadDat(ByVal FileName As String) As Hashtable
        Using DatStream As New IO.FileStream(FileName, IO.FileMode.Open)
            Dim Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Return Formatter.Deserialize(DatStream)
        End Using
    End Function

    ''' <summary>Shows the main window as the program starts it, with UrlToCoverArt.dat holding Entries.</summary>
    Protected Function StartMainWindow(ByVal Entries As Hashtable) As AlbumArtForm
        WriteDat(DatFile, Entries)
        Forms.AlbumArtForm.Show()
        Application.DoEvents()
        Return Forms.AlbumArtForm
    End Function

    Protected Shared Function Rows(ByVal Form As AlbumArtForm) As String()
        Return Form.AADataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(Row) CStr(Row.Cells(0).Value & " > " & Row.Cells(1).Value)).ToArray()
    End Function

    ''' <summary>Raises a control's event as a user's click or key would, through its protected On... method.</summary>
    Protected Shared Sub Raise(ByVal Target As Control, ByVal OnMethod As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(OnMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Runs Answer on the next window of the given type that shows while the test waits on it. A
    ''' failing answer closes the window, and the test fails when it ends.
    ''' </summary>
    Protected Shared Sub OnModal(ByVal TypeName As String, ByVal Answer As Action(Of Form))
        Dim Ticker As New Timer With {.Interval = 50}
        AddHandler Ticker.Tick, Sub()
                                    Dim Modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(Window) Window.GetType().Name = TypeName AndAlso Window.Visible)
                                    If Modal IsNot Nothing Then
                                        Ticker.Stop()
                                        Try
                                            Answer(Modal)
                                        Catch ex As Exception
                                            AnswerFailure = ex
                                            Modal.Close()
                                        End Try
                                    End If
                                End Sub
        Tickers.Add(Ticker)
        Ticker.Start()
    End Sub

    ''' <summary>Lets the program's events run until Condition holds, for 20 seconds at most.</summary>
    Protected Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(20)
        Do Until Condition() OrElse Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Closes the next message box; the function returns its text.</summary>
    Protected Shared Function NextMessage() As Func(Of String)
        Dim Text As String = Nothing
        OnModal("MessageBoxForm", Sub(Box)
                                      Text = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Box)
                                      Box.Close()
                                  End Sub)
        Return Function() Text
    End Function

    ''' <summary>Answers the next file dialog with FileName, as typed into it.</summary>
    Protected Shared Sub ChooseFile(ByVal Dialog As FileDialog, ByVal FileName As String)
        OnModal("DialogForm", Sub(Window)
                                  Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Dialog)
                                  CType(Field("fileNameComboBox"), ComboBox).Text = FileName
                                  CType(Field("openSaveButton"), Button).PerformClick()
                              End Sub)
    End Sub
End Class
