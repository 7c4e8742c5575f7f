''' <summary>
''' Drives the main window the way a user would and checks its grid, status text and the files on
''' disk. Each test writes UrlToCoverArt.dat through StartMainWindow, clicks a button or raises a
''' control event, then compares the Rows output, which joins music path and cover path with " &gt;
''' ". Dialogs and message boxes are answered by handlers armed before the click that opens them,
''' because that click blocks until they close. The base class gives each test an emptied Art Cache,
''' a new random music folder and reset settings.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartListsTheEntriesOfTheDatFileInMusicPathOrder()
        ' The entries are given out of order and a Hashtable keeps no order, yet the grid is
        ' expected to come out sorted by music path.
        Dim Form = StartMainWindow(New Hashtable From {{"/m/B/1.mp3", "/m/B/Folder.jpg"}, {"/m/A/2.mp3", "NoAlbumArtFound!"}, {"/m/A/1.mp3", "NoAlbumArtFound!"}})
        Assert.Equal({"/m/A/1.mp3 > NoAlbumArtFound!", "/m/A/2.mp3 > NoAlbumArtFound!", "/m/B/1.mp3 > /m/B/Folder.jpg"}, Rows(Form))
        Assert.Equal("3 entries added from DAT file", Form.StatusLabel.Text)
    End Sub

    <Fact>
    Public Sub StartWithoutDatFileShowsTheErrorAndCloses()
        Dim Message = NextMessage()
        Dim Form = Forms.AlbumArtForm
        Form.Show()
        ' DoEvents lets the load-time message box show and be closed, and lets the form close
        ' itself.
        Application.DoEvents()
        Assert.StartsWith("The UrlToCoverArt.dat file does not exist.", Message())
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OpenFillsTheGridFromTheChosenDatFile()
        Dim Form = StartMainWindow(New Hashtable)
        Dim Backup As String = IO.Path.Combine(ArtCache, "UrlToCoverArt_Backup.dat")
        WriteDat(Backup, New Hashtable From {{"/m/A/1.mp3", "/m/A/Folder.jpg"}})
        ' Armed before the click, since the file dialog blocks the Open click until it is
        ' answered.
        ChooseFile(Form.OpenDatFileDialog, Backup)
        Form.OpenButton.PerformClick()
        Assert.Equal({"/m/A/1.mp3 > /m/A/Folder.jpg"}, Rows(Form))
    End Sub

    <Fact>
    Public Sub NewListsTheTracksOfTheMusicFolderWithTheirCover()
        ' Only the audio file becomes a row; Folder.jpg and notes.txt are not listed as tracks.
        Dim Track As String = AddFile("Band/Album/1.mp3")
        AddFile("Band/Album/Folder.jpg")
        AddFile("Band/Album/notes.txt")
        Dim Form = StartMainWindow(New Hashtable)
        Form.NewButton.PerformClick()
        Assert.Equal({Track & " > " & IO.Path.GetDirectoryName(Track) & "\Folder.jpg"}, Rows(Form))
        Assert.Equal("1 entries added from music folder", Form.StatusLabel.Text)
    End Sub

    <Fact>
    Public Sub NewTakesTheFirstCoverNameSetThatExistsElseNoAlbumArtFound()
        ' AlbumArtName holds names separated by semicolons, tried in order. A has both files and
        ' gets Cover.jpg, B has only Folder.jpg, and C has neither and gets NoAlbumArtFound!. A
        ' .wma file counts as a track too.
        Settings.AlbumArtName = "Cover.jpg;Folder.jpg"
        Dim Both As String = AddFile("A/1.wma")
        AddFile("A/Folder.jpg")
        AddFile("A/Cover.jpg")
        Dim FolderOnly As String = AddFile("B/1.mp3")
        AddFile("B/Folder.jpg")
        Dim None As String = AddFile("C/1.mp3")
        Dim Form = StartMainWindow(New Hashtable)
        Form.NewButton.PerformClick()
        ' The rows are sorted here, so this test does not depend on the grid's order. AddFile's
        ' paths use "/" and the program adds "\" before the cover name.
        Assert.Equal({Both & " > " & Music & "/A\Cover.jpg", FolderOnly & " > " & Music & "/B\Folder.jpg", None & " > NoAlbumArtFound!"}, Rows(Form).OrderBy(Function(Row) Row).ToArray())
    End Sub

    <Fact>
    Public Sub UpdateDropsTracksOfGoneFoldersAndAddsNewTracksOnce()
        Dim Kept As String = AddFile("A/1.mp3")
        Dim Added As String = AddFile("A/2.mp3")
        ' Kept is in the DAT and on disk, Added only on disk, and Gone only in the DAT. Update
        ' should keep Kept once, add Added and drop the Gone track.
        Dim Form = StartMainWindow(New Hashtable From {{Kept, "NoAlbumArtFound!"}, {Music & "/Gone/1.mp3", "NoAlbumArtFound!"}})
        Form.UpdateButton.PerformClick()
        Assert.Equal({Kept & " > NoAlbumArtFound!", Added & " > NoAlbumArtFound!"}, Rows(Form))
        Assert.True(Form.UpdateButton.Enabled)
    End Sub

    <Fact>
    Public Sub SaveWritesTheGridAsTheHashtableThatTheNextStartReads()
        Dim Form = StartMainWindow(New Hashtable From {{"/m/A/1.mp3", "NoAlbumArtFound!"}})
        ' A row typed straight into the grid is saved too, so Save writes the grid and not the
        ' loaded file.
        Form.AADataGridView.Rows.Add("/m/B/1.mp3", "/m/B/Folder.jpg")
        Form.SaveButton.PerformClick()
        Assert.Equal("2 entries saved to DAT file", Form.StatusLabel.Text)
        ' The backup holds the DAT as it was before this save.
        Assert.Equal(New Hashtable From {{"/m/A/1.mp3", "NoAlbumArtFound!"}}, ReadDat(IO.Path.Combine(ArtCache, "UrlToCoverArt_Backup.dat")))
        Assert.Equal(New Hashtable From {{"/m/A/1.mp3", "NoAlbumArtFound!"}, {"/m/B/1.mp3", "/m/B/Folder.jpg"}}, ReadDat(DatFile))
        Form.Close()
        ' After Close, the default form property gives a new instance, which loads the file that
        ' was just saved.
        Forms.AlbumArtForm.Show()
        Assert.Equal({"/m/A/1.mp3 > NoAlbumArtFound!", "/m/B/1.mp3 > /m/B/Folder.jpg"}, Rows(Forms.AlbumArtForm))
    End Sub

    <Fact>
    Public Sub SaveReplacesTheOldBackupAndKeepsNoneWhenBackupIsOff()
        Dim Backup As String = IO.Path.Combine(ArtCache, "UrlToCoverArt_Backup.dat")
        ' An older backup exists, so the first save has to replace it rather than keep it.
        WriteDat(Backup, New Hashtable From {{"/old.mp3", "NoAlbumArtFound!"}})
        Dim Form = StartMainWindow(New Hashtable From {{"/m/A/1.mp3", "NoAlbumArtFound!"}})
        Form.SaveButton.PerformClick()
        Assert.Equal(New Hashtable From {{"/m/A/1.mp3", "NoAlbumArtFound!"}}, ReadDat(Backup))
        IO.File.Delete(Backup)
        Settings.Backup = False
        Form.SaveButton.PerformClick()
        Assert.False(IO.File.Exists(Backup))
        Assert.True(IO.File.Exists(DatFile))
    End Sub

    <Fact>
    Public Sub CleanDeletesTheAlbumArtFilesOfTheMusicFolderAndTheArtCache()
        ' Three AlbumArt files are set up: one in A, one in its subfolder B, and one in the Art
        ' Cache. Folder.jpg and the DAT must survive the clean.
        AddFile("A/AlbumArt_{1}_Large.jpg")
        AddFile("A/B/AlbumArtSmall.jpg")
        Dim Kept As String = AddFile("A/Folder.jpg")
        IO.File.WriteAllText(IO.Path.Combine(ArtCache, "AlbumArt_{2}_Small.jpg"), "")
        Dim Form = StartMainWindow(New Hashtable)
        Form.CleanButton.PerformClick()
        Assert.Equal("3 file(s) deleted", Form.StatusLabel.Text)
        Assert.Equal({Kept}, IO.Directory.GetFiles(Music, "*.jpg", IO.SearchOption.AllDirectories))
        Assert.Equal({DatFile}, IO.Directory.GetFiles(ArtCache))
    End Sub

    <Fact>
    Public Sub HideMarksEachCoverOfTheGridOnce()
        Dim Cover As String = AddFile("A/Folder.jpg")
        ' Two rows share one cover and one row has none, so exactly one file is changed: a
        ' repeated cover counts once and NoAlbumArtFound! is skipped.
        Dim Form = StartMainWindow(New Hashtable From {{"/m/A/1.mp3", Cover}, {"/m/A/2.mp3", Cover}, {"/m/B/1.mp3", "NoAlbumArtFound!"}})
        Form.HideButton.PerformClick()
        Assert.Equal("1 file attributes changed", Form.StatusLabel.Text)
        Assert.True(IO.File.GetAttributes(Cover).HasFlag(IO.FileAttributes.ReadOnly))
    End Sub

    <Fact>
    Public Sub AnEditedCoverThatDoesNotExistGetsItsOldValueBack()
        Dim Cover As String = AddFile("A/Folder.jpg")
        Dim Form = StartMainWindow(New Hashtable From {{"/m/A/1.mp3", Cover}})
        Dim Message = NextMessage()
        ' Column 1 is the cover path. Going through the editing control and EndEdit runs the
        ' program's check the same way typing would.
        Form.AADataGridView.CurrentCell = Form.AADataGridView(1, 0)
        Form.AADataGridView.BeginEdit(False)
        Form.AADataGridView.EditingControl.Text = "/nowhere/Folder.jpg"
        Form.AADataGridView.EndEdit()
        Assert.Equal("File does not exist", Message())
        Assert.Equal(Cover, Form.AADataGridView(1, 0).Value)
    End Sub

    <Fact>
    Public Sub TheButtonCellPicksACoverFileForTheRow()
        Dim Track As String = AddFile("A/1.mp3")
        Dim Cover As String = AddFile("A/Front.jpg")
        Dim Form = StartMainWindow(New Hashtable From {{Track, "NoAlbumArtFound!"}})
        ChooseFile(Form.SelectAADialog, Cover)
        ' Column 2 holds the button cell. The SelectAADialog answer is armed first because the
        ' click opens that dialog modally.
        Raise(Form.AADataGridView, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
        Assert.Equal(Cover, Form.AADataGridView(1, 0).Value)
    End Sub

    <Fact>
    Public Sub RightClickOpensTheRowMenuWhoseDeleteRowRemovesThatRow()
        Dim Form = StartMainWindow(New Hashtable From {{"/m/A/1.mp3", "NoAlbumArtFound!"}, {"/m/B/1.mp3", "NoAlbumArtFound!"}, {"/m/C/1.mp3", "NoAlbumArtFound!"}})
        ' Targets row 1, the second row, five pixels inside its first cell.
        Dim Cell As Drawing.Rectangle = Form.AADataGridView.GetCellDisplayRectangle(0, 1, False)
        Raise(Form.AADataGridView, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, Cell.X + 5, Cell.Y + 5, 0))
        Assert.True(Form.RowContextMenuStrip.Visible)
        Form.DeleteRow.PerformClick()
        Assert.Equal({"/m/A/1.mp3 > NoAlbumArtFound!", "/m/C/1.mp3 > NoAlbumArtFound!"}, Rows(Form))
        ' The menu opened again with no cell right-clicked, as over the column header, has no row to delete
        Form.DeleteRow.PerformClick()
        Assert.Equal({"/m/A/1.mp3 > NoAlbumArtFound!", "/m/C/1.mp3 > NoAlbumArtFound!"}, Rows(Form))
    End Sub

    <Fact>
    Public Sub DonateHandsTheDonationPageToXdgOpenAndKeepsRunning()
        Dim Bin As String = IO.Path.Combine(Music, "bin")
        Dim Handed As String = IO.Path.Combine(Bin, "handed.txt")
        IO.Directory.CreateDirectory(Bin)
        ' A script named xdg-open, put first on PATH, writes its first argument to handed.txt. The
        ' test can then see the URL the program hands on without opening a browser.
        IO.File.WriteAllText(IO.Path.Combine(Bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & Handed & "'" & vbLf)
        Process.Start("chmod", "+x """ & IO.Path.Combine(Bin, "xdg-open") & """").WaitForExit()
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Bin & ":" & OldPath)
        Try
            Dim Form = StartMainWindow(New Hashtable)
            Form.DonateButton.PerformClick()
            ' The script runs as a separate process, so the test waits until the file holds text.
            WaitFor(Function() IO.File.Exists(Handed) AndAlso IO.File.ReadAllText(Handed) <> "")
            Assert.StartsWith("https://www.paypal.com/cgi-bin/webscr?cmd=_donations", IO.File.ReadAllText(Handed))
            Assert.True(Form.Visible)
        Finally
            ' PATH is restored even when an assertion fails, so later tests in this process no
            ' longer find the script.
            Environment.SetEnvironmentVariable("PATH", OldPath)
        End Try
    End Sub
End Class
