''' <summary>
''' Edits the program's user settings: Load copies five values from My.Settings into the controls,
''' OK writes them back from the controls and closes, and Cancel closes without writing. The two
''' name boxes filter characters as they are typed and refill themselves from the saved setting when
''' they are left empty.
''' </summary>
Public Class SettingsForm
    Private TextBoxToolTip As New ToolTip

    Private Sub AlbumArtSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MusicFolderTextbox.Text = My.Settings.MusicFolder
        FileTypeTextBox.Text = My.Settings.FileType
        AlbumArtTextBox.Text = My.Settings.AlbumArtName
        BackUpCheckBox.Checked = My.Settings.Backup
        ExtenderCheckBox.Checked = My.Settings.UseExtender
    End Sub


    ''' <summary>
    ''' Only an OK result replaces the path; cancelling the dialog keeps the current text.
    ''' </summary>
    Private Sub SelectFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectFolderButton.Click
        If MusicFolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MusicFolderTextbox.Text = MusicFolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Shared by both name boxes: each of the nine listed characters jumps to Unsupported, and any
    ''' other key leaves by Exit Sub and is typed as usual.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AlbumArtTextBox.KeyPress, FileTypeTextBox.KeyPress
        Select Case e.KeyChar
            Case "\"c, "/"c, ":"c
                GoTo Unsupported
            Case "*"c, "?"c
                GoTo Unsupported
            Case """"c, "<"c, ">"c
                GoTo Unsupported
            Case "|"c
                GoTo Unsupported
        End Select
        Exit Sub
Unsupported:
        ' Clearing KeyChar keeps the rejected character out of the box; the tooltip then lists the
        ' same characters just below the sending box for 3000 ms.
        e.KeyChar = Nothing
        Dim TextBoxSender As TextBox = sender
        With TextBoxToolTip
            .IsBalloon = False
            .ToolTipIcon = ToolTipIcon.Warning
            .ToolTipTitle = "Unsupported characters"
            .Show(Chr(92) & " / : * ? " & Chr(34) & " < > |", TextBoxSender, New System.Drawing.Point(0, TextBoxSender.Height), 3000)
        End With
    End Sub

    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlbumArtTextBox.Leave, FileTypeTextBox.Leave
        Dim TextBoxSender As TextBox = sender
        ' An empty string equals Nothing in Visual Basic, so a box that is cleared and then left
        ' gets its last saved setting back, chosen by the control's Name.
        If TextBoxSender.Text = Nothing Then
            Select Case TextBoxSender.Name
                Case "FileTypeTextBox"
                    TextBoxSender.Text = My.Settings.FileType
                Case "AlbumArtTextBox"
                    TextBoxSender.Text = My.Settings.AlbumArtName
            End Select
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        My.Settings.MusicFolder = MusicFolderTextbox.Text
        My.Settings.FileType = FileTypeTextBox.Text
        My.Settings.AlbumArtName = AlbumArtTextBox.Text
        My.Settings.Backup = BackUpCheckBox.Checked
        My.Settings.UseExtender = ExtenderCheckBox.Checked
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
