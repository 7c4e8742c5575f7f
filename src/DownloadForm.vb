''' <summary>
''' Lets the user find and save a cover image for each album folder that the main grid marks as
''' having none. On load, the folders to handle are gathered from AlbumArtForm's grid. Choosing a
''' folder fills a search text from its path, and the search fills up to five picture boxes with
''' image links that the boxes then fetch themselves, reporting progress and size in the matching
''' labels. Clicking a loaded box marks it with a Fixed3D border, which is the only selection state;
''' the download step saves the marked box's image as Folder.jpg in the folder, updates the grid,
''' drops the folder from the list and resets the form.
''' </summary>
Public Class DownloadForm
    ''' <summary>
    ''' Set once in Load from AABox1's designer image so ResetDownloadForm can put the same
    ''' placeholder back into all five boxes.
    ''' </summary>
    Private DefaultImage As Image
    Private Sub DownloadForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'reset labels, textbox & buttons
        AALabel1.Text = Nothing
        AALabel2.Text = Nothing
        AALabel3.Text = Nothing
        AALabel4.Text = Nothing
        AALabel5.Text = Nothing
        SearchTextBox.Text = Nothing
        SearchTextBox.Enabled = False
        SearchButton.Enabled = False
        DownloadButton.Enabled = False
        'load checkbox setting
        HideCheckBox.Checked = My.Settings.HideDownload
        DefaultImage = AABox1.Image
        'grab only 1 path per album
        Dim strLastParentFolder As String = Nothing
        For Each rowAAForm As DataGridViewRow In AlbumArtForm.AADataGridView.Rows
            ' Column 0 holds a file path and column 1 either a cover path or this marker; only
            ' marked rows give folders to work on.
            If rowAAForm.Cells(1).Value = "NoAlbumArtFound!" Then
                If Not strLastParentFolder = FileIO.FileSystem.GetParentPath(rowAAForm.Cells(0).Value) Then
                    AlbumArtListBox.Items.Add(FileIO.FileSystem.GetParentPath(rowAAForm.Cells(0).Value))
                    strLastParentFolder = FileIO.FileSystem.GetParentPath(rowAAForm.Cells(0).Value)
                End If
            End If
        Next
    End Sub

    Private Sub AlbumArtListBox_Click(sender As System.Object, e As System.EventArgs) Handles AlbumArtListBox.Click
        'enable downloadform controls
        If Not AlbumArtListBox.SelectedItem = Nothing Then
            SearchTextBox.Enabled = True
            SearchButton.Enabled = True
            ' GetSearchParameters turns the folder path into album and artist words, which the
            ' user may still edit before searching.
            SearchTextBox.Text = GetSearchParameters(AlbumArtListBox.SelectedItem)
            ' A cover chosen for the folder selected before must be chosen again for this one.
            DownloadButton.Enabled = False
        End If
    End Sub

    Private Sub SearchButton_Click(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
        'diable search button & change cursor
        SearchButton.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        'empty images
        AABox1.ImageLocation = Nothing
        AABox2.ImageLocation = Nothing
        AABox3.ImageLocation = Nothing
        AABox4.ImageLocation = Nothing
        AABox5.ImageLocation = Nothing
        'execute search
        Using service As New net.bing.api.BingService
            Try
                Dim request As New net.bing.api.SearchRequest
                With request
                    ' The suffix steers the image search towards cover pictures.
                    .Query = SearchTextBox.Text & " cover jpg"
                    .AppId = "YOUR_BING_APP_ID" 'ADD BING APP ID HERE!
                    .Sources = New net.bing.api.SourceType() {net.bing.api.SourceType.Image}
                    .Image = New net.bing.api.ImageRequest()
                    With .Image
                        ' Five results, one for each picture box; the fill loop ignores any beyond
                        ' the fifth.
                        .Count = 5
                        .CountSpecified = True
                        .Offset = 0
                        .OffsetSpecified = True
                    End With
                End With
                Dim response As net.bing.api.SearchResponse = service.Search(request)
                ' Setting ImageLocation does not download here; each box fetches its link on its
                ' own and raises LoadProgressChanged and LoadCompleted.
                For Each result As net.bing.api.ImageResult In response.Image.Results
                    If AABox1.ImageLocation = Nothing Then
                        AABox1.ImageLocation = result.MediaUrl
                    ElseIf AABox2.ImageLocation = Nothing Then
                        AABox2.ImageLocation = result.MediaUrl
                    ElseIf AABox3.ImageLocation = Nothing Then
                        AABox3.ImageLocation = result.MediaUrl
                    ElseIf AABox4.ImageLocation = Nothing Then
                        AABox4.ImageLocation = result.MediaUrl
                    ElseIf AABox5.ImageLocation = Nothing Then
                        AABox5.ImageLocation = result.MediaUrl
                    End If
                Next
            Catch ex As System.Web.Services.Protocols.SoapException
                ' A service fault shows its own message; a network failure and any other failure
                ' get fixed messages, and the last one returns focus to the search text for a new
                ' attempt.
                MsgBox(ex.Message, MsgBoxStyle.Information)
            Catch ex As System.Net.WebException
                MsgBox("No internet connection!", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("No AlbumArt found!", MsgBoxStyle.Information)
                SearchTextBox.Focus()
            End Try
        End Using
        ' Reached after every caught failure as well, so the search button is enabled again and
        ' the wait cursor cleared.
        SearchButton.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Splits on backslashes and, when there are more than three pieces, joins the last two:
    ''' C:\Music\Artist\Album gives four pieces and the text "Album Artist", while C:\Music\Album
    ''' gives three pieces and only "Album".
    ''' </summary>
    Private Function GetSearchParameters(ByVal FolderPath As String) As String
        Dim strSplit = Split(FolderPath, "\", -1, CompareMethod.Text)
        Dim Arrsize As Integer = strSplit.Length
        Dim SearchParameters As String
        If Arrsize > 3 Then
            SearchParameters = strSplit(Arrsize - 1) & " " & strSplit(Arrsize - 2)
        Else
            SearchParameters = strSplit(Arrsize - 1)
        End If
        Return SearchParameters
    End Function

    Private Sub AABox_Click(sender As System.Object, e As System.EventArgs) Handles AABox1.Click, AABox2.Click, AABox3.Click, AABox4.Click, AABox5.Click
        Dim PictureBox As PictureBox = sender
        ' A box without a location shows the placeholder or an error image, so nothing can be
        ' downloaded from it; the borders are left as they were.
        If PictureBox.ImageLocation = Nothing Then
            DownloadButton.Enabled = False
        Else
            DownloadButton.Enabled = True
            ' Exactly one box gets the Fixed3D border; DownloadAAButton_Click reads that border to
            ' know which image to save.
            Select Case PictureBox.Name
                Case "AABox1"
                    AABox1.BorderStyle = BorderStyle.Fixed3D
                    AABox2.BorderStyle = BorderStyle.None
                    AABox3.BorderStyle = BorderStyle.None
                    AABox4.BorderStyle = BorderStyle.None
                    AABox5.BorderStyle = BorderStyle.None
                Case "AABox2"
                    AABox1.BorderStyle = BorderStyle.None
                    AABox2.BorderStyle = BorderStyle.Fixed3D
                    AABox3.BorderStyle = BorderStyle.None
                    AABox4.BorderStyle = BorderStyle.None
                    AABox5.BorderStyle = BorderStyle.None
                Case "AABox3"
                    AABox1.BorderStyle = BorderStyle.None
                    AABox2.BorderStyle = BorderStyle.None
                    AABox3.BorderStyle = BorderStyle.Fixed3D
                    AABox4.BorderStyle = BorderStyle.None
                    AABox5.BorderStyle = BorderStyle.None
                Case "AABox4"
                    AABox1.BorderStyle = BorderStyle.None
                    AABox2.BorderStyle = BorderStyle.None
                    AABox3.BorderStyle = BorderStyle.None
                    AABox4.BorderStyle = BorderStyle.Fixed3D
                    AABox5.BorderStyle = BorderStyle.None
                Case "AABox5"
                    AABox1.BorderStyle = BorderStyle.None
                    AABox2.BorderStyle = BorderStyle.None
                    AABox3.BorderStyle = BorderStyle.None
                    AABox4.BorderStyle = BorderStyle.None
                    AABox5.BorderStyle = BorderStyle.Fixed3D
            End Select
        End If
    End Sub

    Private Sub AABox_LoadProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles AABox1.LoadProgressChanged, AABox2.LoadProgressChanged, AABox3.LoadProgressChanged, AABox4.LoadProgressChanged, AABox5.LoadProgressChanged
        ' The sender's control name picks the label under the box that raised the event.
        Select Case CType(sender, PictureBox).Name
            Case "AABox1"
                AALabel1.Text = "Loading: " & e.ProgressPercentage & "%"
            Case "AABox2"
                AALabel2.Text = "Loading: " & e.ProgressPercentage & "%"
            Case "AABox3"
                AALabel3.Text = "Loading: " & e.ProgressPercentage & "%"
            Case "AABox4"
                AALabel4.Text = "Loading: " & e.ProgressPercentage & "%"
            Case "AABox5"
                AALabel5.Text = "Loading: " & e.ProgressPercentage & "%"
        End Select
    End Sub

    Private Sub AABox_LoadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles AABox1.LoadCompleted, AABox2.LoadCompleted, AABox3.LoadCompleted, AABox4.LoadCompleted, AABox5.LoadCompleted
        ' A link that failed to load leaves the error image, which is no cover: it gets no size and,
        ' with its location cleared, can't be chosen.
        If e.Error IsNot Nothing Then
            Dim Box As PictureBox = sender
            Box.ImageLocation = Nothing
            Box.Image = Box.ErrorImage
            Exit Sub
        End If
        ' On success the label switches from the loading percentage to the image's width and
        ' height, for example "600 x 600 pixel".
        Select Case CType(sender, PictureBox).Name
            Case "AABox1"
                AALabel1.Text = AABox1.Image.Width & " x " & AABox1.Image.Height & " pixel"
            Case "AABox2"
                AALabel2.Text = AABox2.Image.Width & " x " & AABox2.Image.Height & " pixel"
            Case "AABox3"
                AALabel3.Text = AABox3.Image.Width & " x " & AABox3.Image.Height & " pixel"
            Case "AABox4"
                AALabel4.Text = AABox4.Image.Width & " x " & AABox4.Image.Height & " pixel"
            Case "AABox5"
                AALabel5.Text = AABox5.Image.Width & " x " & AABox5.Image.Height & " pixel"
        End Select
    End Sub

    Private Sub HideCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles HideCheckBox.CheckedChanged
        ' Only the setting is written here; it is read when a cover is saved, not when the box is
        ' ticked.
        If HideCheckBox.Checked Then
            My.Settings.HideDownload = True
        Else
            My.Settings.HideDownload = False
        End If
    End Sub

    Private Sub DownloadAAButton_Click(sender As System.Object, e As System.EventArgs) Handles DownloadButton.Click
        ' The listed folder path is where the file is written and is also matched against the grid
        ' rows below.
        Dim DestFolder As String = AlbumArtListBox.SelectedItem
        Me.Cursor = Cursors.WaitCursor
        ' The first box found with the Fixed3D border is saved; if none has it, nothing is
        ' written.
        If AABox1.BorderStyle = BorderStyle.Fixed3D Then
            AABox1.Image.Save(FileIO.FileSystem.CombinePath(DestFolder, "Folder.jpg"))
        ElseIf AABox2.BorderStyle = BorderStyle.Fixed3D Then
            AABox2.Image.Save(FileIO.FileSystem.CombinePath(DestFolder, "Folder.jpg"))
        ElseIf AABox3.BorderStyle = BorderStyle.Fixed3D Then
            AABox3.Image.Save(FileIO.FileSystem.CombinePath(DestFolder, "Folder.jpg"))
        ElseIf AABox4.BorderStyle = BorderStyle.Fixed3D Then
            AABox4.Image.Save(FileIO.FileSystem.CombinePath(DestFolder, "Folder.jpg"))
        ElseIf AABox5.BorderStyle = BorderStyle.Fixed3D Then
            AABox5.Image.Save(FileIO.FileSystem.CombinePath(DestFolder, "Folder.jpg"))
        End If
        'check if hide is enabled
        If My.Settings.HideDownload Then
            ' The three attribute values are separate bits (1, 2 and 4), so adding them gives 7,
            ' the same as combining them with Or.
            FileSystem.SetAttr(DestFolder & "\Folder.jpg", FileAttribute.ReadOnly + FileAttribute.Hidden + FileAttribute.System)
        End If
        'update mainform paths
        For Each rowAAForm As DataGridViewRow In AlbumArtForm.AADataGridView.Rows
            If FileIO.FileSystem.GetParentPath(rowAAForm.Cells(0).Value) = DestFolder Then
                rowAAForm.Cells(1).Value = DestFolder & "\Folder.jpg"
            End If
        Next
        'remove downloaded folder from listbox
        AlbumArtListBox.Items.RemoveAt(AlbumArtListBox.SelectedIndex)
        'reset downloadform
        ResetDownloadForm()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        ' Emptying the list lets the next Load fill it from the grid without adding to old
        ' entries.
        AlbumArtListBox.Items.Clear()
        ResetDownloadForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by the download and close steps; Load does its own partial reset and captures
    ''' DefaultImage, so this method needs Load to have run first.
    ''' </summary>
    Private Sub ResetDownloadForm()
        'reset textbox & buttons
        SearchTextBox.Text = Nothing
        SearchTextBox.Enabled = False
        SearchButton.Enabled = False
        DownloadButton.Enabled = False
        'reset pictureboxes
        AABox1.BorderStyle = BorderStyle.None
        AABox2.BorderStyle = BorderStyle.None
        AABox3.BorderStyle = BorderStyle.None
        AABox4.BorderStyle = BorderStyle.None
        AABox5.BorderStyle = BorderStyle.None
        ' The location is cleared before the placeholder is set, so the box holds no link and a
        ' click on it keeps Download disabled.
        AABox1.ImageLocation = Nothing
        AABox1.Image = DefaultImage
        AABox2.ImageLocation = Nothing
        AABox2.Image = DefaultImage
        AABox3.ImageLocation = Nothing
        AABox3.Image = DefaultImage
        AABox4.ImageLocation = Nothing
        AABox4.Image = DefaultImage
        AABox5.ImageLocation = Nothing
        AABox5.Image = DefaultImage
        'reset labels
        AALabel1.Text = Nothing
        AALabel2.Text = Nothing
        AALabel3.Text = Nothing
        AALabel4.Text = Nothing
        AALabel5.Text = Nothing
    End Sub

End Class
