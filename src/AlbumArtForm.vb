' Builds, edits and saves a table that pairs music files with album art image paths, stored in a
' DAT file as a binary-serialized Hashtable. The grid fills from three sources: the DAT file read
' at startup or picked with Open, a fresh scan of the music folder, or an Update that prunes rows
' and rescans. Column 0 holds the music path, column 1 the art path (or the "NoAlbumArtFound!"
' placeholder), and column 2 a button that picks an art file. Save serializes the grid back to the
' DAT file, with an optional backup and copies to extender profiles. UpdateButton.Enabled is
' shared state: while it is False, AddToDataGridView skips music paths already in the grid.
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports System.Web.Services

Public Class AlbumArtForm
    ' Global variables
    Private UrlToCoverArt As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Microsoft\eHome\Art Cache\UrlToCoverArt.dat"
    ''' <summary>
    ''' Holds the cell value captured when an edit begins, so CellEndEdit can put it back if the
    ''' typed path is not an existing file.
    ''' </summary>
    Private AlbumArtPath As String
    ''' <summary>
    ''' Set by a right-click on a cell and read by DeleteRow_Click, so it can point at a row that
    ''' has since been removed.
    ''' </summary>
    Private clickedCell As DataGridViewCell

    ''' <summary>
    ''' Closes the form when the DAT file is missing; otherwise resets the music folder setting to
    ''' My Music when it is empty or no longer exists.
    ''' </summary>
    Private Sub AlbumArtForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' To make sure that the UrlToCoverArt.dat file exists when the program loads
        If FileSystem.FileExists(UrlToCoverArt) = False Then
            MsgBox("The UrlToCoverArt.dat file does not exist." & vbCr & "Please make sure that Windows Media Center" & vbCr & "is installed and configured properly." & vbCr & vbCr & "Run the configuration of Windows Media Center again," & vbCr & "and restart this application.", MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        Else
            ' Check path to music files
            If My.Settings.MusicFolder = Nothing Then
                My.Settings.MusicFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
                Exit Sub
            End If
            If FileSystem.DirectoryExists(My.Settings.MusicFolder) = False Then
                My.Settings.MusicFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load, so the music folder setting is settled before the DAT file is read into an
    ''' emptied grid.
    ''' </summary>
    Private Sub AlbumArtForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Load UrlToCoverArt.dat file at startup
        ' Load has closed the form when the file is missing, but Mono still raises Shown then.
        If FileSystem.FileExists(UrlToCoverArt) = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        AADataGridView.Rows.Clear()
        StatusHeaderLabel.Text = "Working..." 'Indicate to the user what state the program is in
        StatusLabel.Text = Nothing
        ' Repaints the labels now, because the synchronous work below blocks the UI thread until
        ' it finishes.
        Me.Update()
        Deserialize(UrlToCoverArt)
        StatusHeaderLabel.Text = "Done:"
        StatusLabel.Text = AADataGridView.Rows.Count & " entries added from DAT file"
        Me.Cursor = Cursors.Default
    End Sub

#Region "AlbumArt DataGridView"

    ''' <summary>
    ''' Replaces the grid with the contents of a DAT file chosen by the user; Save still writes to
    ''' the default DAT path, not the opened one.
    ''' </summary>
    Private Sub OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        ' Search for old UrlToCoverArt.dat file
        OpenDatFileDialog.InitialDirectory = FileSystem.GetParentPath(UrlToCoverArt)
        If OpenDatFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor
            AADataGridView.Rows.Clear()
            StatusHeaderLabel.Text = "Working..." 'Indicate to the user what state the program is in
            StatusLabel.Text = Nothing
            Me.Update()
            Deserialize(OpenDatFileDialog.FileName)
            StatusHeaderLabel.Text = "Done:"
            StatusLabel.Text = AADataGridView.Rows.Count & " entries added from DAT file"
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from an empty state by scanning the music folder; UpdateButton stays
    ''' enabled, so AddToDataGridView adds rows without checking for duplicates.
    ''' </summary>
    Private Sub NewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click
        ' "New" the DataGridView from scratch
        Me.Cursor = Cursors.WaitCursor
        NewButton.Enabled = False
        AADataGridView.Rows.Clear()
        StatusHeaderLabel.Text = "Working..." 'Indicate to the user what state the program is in
        StatusLabel.Text = Nothing
        Me.Update()
        SearchForAlbumArt()
        StatusHeaderLabel.Text = "Done:"
        StatusLabel.Text = AADataGridView.Rows.Count & " entries added from music folder"
        NewButton.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        ' Update DataGridView with missing AlbumArt in the background
        Me.Cursor = Cursors.WaitCursor
        ' Disabling this button also switches AddToDataGridView into duplicate-checking mode, so
        ' the rescan below only adds music files not already in the grid.
        UpdateButton.Enabled = False
        StatusHeaderLabel.Text = "Working..." 'Indicate to the user what state the program is in
        StatusLabel.Text = Nothing
        Me.Update()
        ' Rows whose music file's folder is gone are dropped first; going from the last index down
        ' means a removal only shifts rows already visited, e.g. removing row 3 of 0..4 moves row
        ' 4 to index 3 after it was checked.
        For count As Integer = AADataGridView.RowCount - 1 To 0 Step -1
            ' Use Loop in To This Order So It Works - Do Not Use For Each
            ' Loop Through The DataGridView In REVERSE Order Watching The Index Count
            If FileSystem.DirectoryExists(FileSystem.GetParentPath(AADataGridView.Rows(count).Cells(0).Value)) = False Then
                AADataGridView.Rows.RemoveAt(count)
            End If
        Next
        SearchForAlbumArt()
        StatusHeaderLabel.Text = "Done:"
        StatusLabel.Text = AADataGridView.Rows.Count & " entries updated from music folder"
        UpdateButton.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For each extension in the FileType setting, walks every matching file under the music folder
    ''' and looks in that file's own folder for the art names in the AlbumArtName setting, in listed
    ''' order; the first one found wins, e.g. with "folder.jpg;cover.jpg" a folder holding both uses
    ''' folder.jpg.
    ''' </summary>
    Private Sub SearchForAlbumArt()
        ' Search for missing AlbumArt
        For Each FileType As String In Split(My.Settings.FileType, ";", -1, CompareMethod.Text)
            Dim AlbumArt() As String = Split(My.Settings.AlbumArtName, ";", -1, CompareMethod.Text)
            For Each FileName In FileSystem.GetFiles(My.Settings.MusicFolder, FileIO.SearchOption.SearchAllSubDirectories, "*." & FileType)
                ' A Dim without an initializer inside a loop keeps its value from the previous
                ' pass, which is why the inner loop sets it explicitly.
                Dim UsedAA As Boolean
                For Each AlbumArtName In AlbumArt
                    If FileSystem.FileExists(FileSystem.GetParentPath(FileName) & "\" & AlbumArtName) = True Then
                        ' AlbumArt found!
                        AddToDataGridView(FileName, FileSystem.GetParentPath(FileName) & "\" & AlbumArtName)
                        UsedAA = True
                        Exit For
                    End If
                    ' Reset after each name that does not match, so a True left from the previous
                    ' music file does not hide a missing image.
                    UsedAA = False
                Next
                If UsedAA = False Then
                    ' This placeholder text is what DownloadButton_Click searches column 1 for.
                    AddToDataGridView(FileName, "NoAlbumArtFound!")
                End If
            Next
        Next
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Save AlbumArt and path to UrlToCoverArt.dat file when "Save" button is clicked
        Me.Cursor = Cursors.WaitCursor
        SaveButton.Enabled = False
        ' With backups on, any older backup is deleted and the current DAT file is renamed to take
        ' its place before the new file is written. RenameFile takes a bare file name, not a path.
        If My.Settings.Backup = True Then
            If FileSystem.FileExists(FileSystem.GetParentPath(UrlToCoverArt) & "\UrlToCoverArt_Backup.dat") = True Then
                FileSystem.DeleteFile(FileSystem.GetParentPath(UrlToCoverArt) & "\UrlToCoverArt_Backup.dat")
            End If
            FileSystem.RenameFile(UrlToCoverArt, "UrlToCoverArt_Backup.dat")
        End If
        StatusHeaderLabel.Text = "Saving:"
        StatusLabel.Text = Nothing
        Me.Update()
        ' Every grid row becomes one Hashtable entry written to the default DAT path, even if the
        ' grid was loaded from another file.
        Serialize(UrlToCoverArt)

        ' Check to see if Media Center Extender exists, and transfer the UrlToCoverArt.dat file to the Microsoft folder - no backup though
        If My.Settings.UseExtender = True Then
            Dim EndOfPath As String = "\AppData\Local\Microsoft\eHome\Art Cache\UrlToCoverArt.dat"
            ' Keeps the first two characters of the Windows folder, e.g. "C:\Windows" gives "C:",
            ' so the profiles are searched under "C:\Users".
            Dim UsersFolder As String = LSet(System.Environment.GetFolderPath(Environment.SpecialFolder.Windows), 2)
            ' Only top-level profile folders whose names start with "mcx" are treated as extender
            ' accounts.
            For Each ExtenderFolder As String In FileSystem.GetDirectories(UsersFolder & "\Users",
                                                                       SearchOption.SearchTopLevelOnly, "mcx*")
                If FileSystem.FileExists(ExtenderFolder & EndOfPath) = True Then
                    ' The existing copy is deleted first because FileSystem.CopyFile without an
                    ' overwrite flag throws when the target already exists.
                    FileSystem.DeleteFile(ExtenderFolder & EndOfPath)
                End If
                FileSystem.CopyFile(UrlToCoverArt, ExtenderFolder & EndOfPath)
            Next
        End If
        StatusHeaderLabel.Text = "Done:"
        StatusLabel.Text = AADataGridView.Rows.Count & " entries saved to DAT file"
        SaveButton.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes every "AlbumArt*.jpg" file in three places: the whole music folder tree, the top
    ''' level of the local art cache, and the art cache of each extender profile when extenders are
    ''' enabled. The status shows the total count.
    ''' </summary>
    Private Sub CleanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanButton.Click
        ' Delete AlbumArt files created by WMC
        Me.Cursor = Cursors.WaitCursor
        StatusHeaderLabel.Text = "Working..."
        StatusLabel.Text = Nothing
        Me.Update()
        Dim FileDeleted As Integer = 0
        ' Delete "AlbumArt*.jpg" in the music folder
        For Each jg In FileSystem.GetFiles(My.Settings.MusicFolder, FileIO.SearchOption.SearchAllSubDirectories, "AlbumArt*.jpg")
            FileSystem.DeleteFile(jg)
            FileDeleted += 1
        Next
        ' Delete "AlbumArt*.jpg" in the WMC folder
        For Each jg2 In FileSystem.GetFiles(FileSystem.GetParentPath(UrlToCoverArt), FileIO.SearchOption.SearchTopLevelOnly, "AlbumArt*.jpg")
            FileSystem.DeleteFile(jg2)
            FileDeleted += 1
        Next

        ' Check to see if Media Center Extender exists, and delete "AlbumArt*.jpg" from the Microsoft folder
        If My.Settings.UseExtender = True Then
            Dim EndOfPath As String = "\AppData\Local\Microsoft\eHome\Art Cache"
            Dim UsersFolder As String = LSet(System.Environment.GetFolderPath(Environment.SpecialFolder.Windows), 2)
            For Each ExtenderFolder As String In FileSystem.GetDirectories(UsersFolder & "\Users",
                                                               SearchOption.SearchTopLevelOnly, "mcx*")
                If FileSystem.DirectoryExists(ExtenderFolder & EndOfPath) = True Then
                    For Each jg3 In FileSystem.GetFiles(ExtenderFolder & EndOfPath,
                                        SearchOption.SearchTopLevelOnly, "AlbumArt*.jpg")
                        FileSystem.DeleteFile(jg3)
                        FileDeleted += 1
                    Next
                End If
            Next
        End If
        StatusHeaderLabel.Text = "Done:"
        StatusLabel.Text = FileDeleted & " file(s) deleted"
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks each existing art file in column 1 as hidden, read-only and system.
    ''' </summary>
    Private Sub HideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideButton.Click
        ' Hide AlbumArt from "Pictures" in WMC
        Me.Cursor = Cursors.WaitCursor
        StatusHeaderLabel.Text = "Working..."
        StatusLabel.Text = Nothing
        Me.Update()
        Dim HideFiles As Integer = 0
        Dim HideCheck As String = Nothing
        For Each AARow As DataGridViewRow In AADataGridView.Rows
            If FileSystem.FileExists(AARow.Cells(1).Value) = True Then
                ' Only compares with the previous row's path, so a run of adjacent rows sharing
                ' one image (a sorted folder of tracks) is changed and counted once; the same
                ' image on rows that are not adjacent is set and counted again.
                If Not HideCheck = AARow.Cells(1).Value Then
                    SetAttr(AARow.Cells(1).Value, vbHidden + vbReadOnly + vbSystem)
                    HideFiles += 1
                    HideCheck = AARow.Cells(1).Value
                End If
            End If
        Next
        StatusHeaderLabel.Text = "Done:"
        StatusLabel.Text = HideFiles & " file attributes changed"
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the download dialog only when at least one row still holds the "NoAlbumArtFound!"
    ''' placeholder; the scan stops at the first one.
    ''' </summary>
    Private Sub DownloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        Dim NoAlbumArt As Boolean = False
        ' Search for missing AlbumArt in DataGridView
        For Each AARow As DataGridViewRow In AADataGridView.Rows
            If AARow.Cells(1).Value = "NoAlbumArtFound!" Then
                NoAlbumArt = True
                Exit For
            End If
        Next
        If NoAlbumArt = True Then
            DownloadForm.ShowDialog()
        Else
            MsgBox("No missing AlbumArt!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub SettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsButton.Click
        SettingsForm.ShowDialog()
    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Button.Click
        HelpForm.ShowDialog()
    End Sub

    Private Sub AboutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutButton.Click
        AboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the donation page in the default browser, calling xdg-open directly when running on
    ''' Mono.
    ''' </summary>
    Private Sub DonateButton_Click(sender As Object, e As EventArgs) Handles DonateButton.Click
        Dim DonatePage As String = "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_BUSINESS_ID&lc=DK&item_name=WMC%20%2d%20AlbumArt%20Utility&currency_code=EUR&bn=PP%2dDonationsBF%3abtn_donate_SM%2egif%3aNonHosted"
        ' Mono hands no web address to the browser itself, so it goes to xdg-open there.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Process.Start("xdg-open", DonatePage)
        Else
            Process.Start(DonatePage)
        End If
    End Sub

    Private Sub DataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles AADataGridView.CellBeginEdit
        ' Fires before any change, so the value stored here is the one to restore on a bad edit.
        AlbumArtPath = AADataGridView.Item(e.ColumnIndex, e.RowIndex).Value
    End Sub

    Private Sub DataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles AADataGridView.CellEndEdit
        ' Check if file path exists
        If FileSystem.FileExists(AADataGridView.Item(e.ColumnIndex, e.RowIndex).Value) = False Then
            MsgBox("File does not exist", vbCritical, "Error")
            With AADataGridView.Item(e.ColumnIndex, e.RowIndex)
                .Value = AlbumArtPath
            End With
        End If
    End Sub

    Private Sub DataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles AADataGridView.CellContentClick
        ' Column 2 is the picker button; the dialog starts in the music file's folder when it
        ' exists, otherwise in the music folder.
        If e.ColumnIndex = 2 Then
            If FileSystem.DirectoryExists(FileSystem.GetParentPath(AADataGridView.Item(0, e.RowIndex).Value)) Then
                SelectAADialog.InitialDirectory = FileSystem.GetParentPath(AADataGridView.Item(0, e.RowIndex).Value)
            Else
                SelectAADialog.InitialDirectory = My.Settings.MusicFolder
            End If
            If SelectAADialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen image path is written into the column just left of the button, i.e.
                ' column 1.
                AADataGridView.Item(e.ColumnIndex - 1, e.RowIndex).Value = SelectAADialog.FileName
            End If
        End If
    End Sub

    Private Sub AADataGridView_MouseDown(sender As Object, e As MouseEventArgs) Handles AADataGridView.MouseDown
        ' Get the object that was clicked
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = AADataGridView.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' Determine the cell that was clicked
                clickedCell = AADataGridView.Rows(hti.RowIndex).Cells(hti.ColumnIndex)
                AADataGridView.CurrentCell = clickedCell
                ' Mono's DataGridView shows no column ContextMenuStrip, so it is opened here.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then RowContextMenuStrip.Show(AADataGridView, e.Location)
            End If
        End If
    End Sub

    Private Sub DeleteRow_Click(sender As Object, e As EventArgs) Handles DeleteRow.Click
        ' Delete row from DataGridView. A cell whose row is already gone belongs to no grid.
        If clickedCell IsNot Nothing AndAlso clickedCell.DataGridView IsNot Nothing Then
            AADataGridView.Rows.RemoveAt(clickedCell.RowIndex)
        End If
    End Sub

    Private Sub Deserialize(ByVal FileName As String)
        ' The DAT file is a binary-serialized Hashtable: music file path -> AlbumArt file path
        Dim CoverArt As Hashtable
        ' Opened read-only; a missing or non-Hashtable file makes Deserialize throw, which is not
        ' caught here.
        Using DatStream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            CoverArt = Formatter.Deserialize(DatStream)
        End Using
        ' Sorted by music path, so the tracks of a folder sit together as a scan adds them
        Dim MusicFiles(CoverArt.Count - 1) As String
        CoverArt.Keys.CopyTo(MusicFiles, 0)
        Array.Sort(MusicFiles, StringComparer.OrdinalIgnoreCase)
        For Each MusicFile In MusicFiles
            ' Rows go through AddToDataGridView, which during Open and startup runs without the
            ' duplicate check because UpdateButton is enabled.
            AddToDataGridView(MusicFile, CoverArt(MusicFile))
        Next
    End Sub

    Private Sub Serialize(ByVal FileName As String)
        ' Every row of the DataGridView becomes one entry of the Hashtable
        Dim CoverArt As New Hashtable
        For Each AARow As DataGridViewRow In AADataGridView.Rows
            ' Column 0 is the key, so two rows with the same music path produce one entry holding
            ' the later row's art path.
            CoverArt(AARow.Cells(0).Value) = AARow.Cells(1).Value
        Next
        ' FileMode.Create truncates an existing file, so the previous contents are replaced rather
        ' than appended to.
        Using DatStream As New IO.FileStream(FileName, IO.FileMode.Create)
            Dim Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Formatter.Serialize(DatStream, CoverArt)
        End Using
    End Sub

    ''' <summary>
    ''' Adds one row and shows its music path as progress text. While UpdateButton is disabled, a
    ''' music path already in column 0 is skipped, matched case-insensitively, e.g. "C:\Music\A.mp3"
    ''' against "c:\music\a.MP3"; this check scans every row for each addition.
    ''' </summary>
    Private Sub AddToDataGridView(ByVal MusicFile As String, ByVal AlbumArtFile As String)
        If UpdateButton.Enabled = False Then
            Dim Doublicates As Boolean
            For Each MusicFileCheck As DataGridViewRow In AADataGridView.Rows
                If StrComp(MusicFile, MusicFileCheck.Cells(0).Value, CompareMethod.Text) = 0 Then
                    Doublicates = True
                    Exit For
                End If
                ' Reset after each non-matching row so a True from the previous call cannot carry
                ' over, since this Dim has no initializer.
                Doublicates = False
            Next
            If Doublicates = False Then
                AADataGridView.Rows.Add(MusicFile, AlbumArtFile)
                StatusLabel.Text = MusicFile
            End If
        Else
            ' Add to DataGridView without checking for Doublicates (faster)
            AADataGridView.Rows.Add(MusicFile, AlbumArtFile)
            StatusLabel.Text = MusicFile
        End If
    End Sub

#End Region
End Class
