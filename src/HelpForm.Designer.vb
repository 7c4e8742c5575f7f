<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HelpTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'HelpTextBox
        '
        Me.HelpTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpTextBox.Location = New System.Drawing.Point(0, 0)
        Me.HelpTextBox.Multiline = True
        Me.HelpTextBox.Name = "HelpTextBox"
        Me.HelpTextBox.ReadOnly = True
        Me.HelpTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HelpTextBox.Size = New System.Drawing.Size(484, 312)
        Me.HelpTextBox.TabIndex = 0
        Me.HelpTextBox.TabStop = False
        Me.HelpTextBox.Text = "Open: opens a DAT file, for example UrlToCoverArt_Backup.dat, and lists its entries." & vbCrLf & vbCrLf & _
            "New: scans the music folder for the file types set and lists each track with the first AlbumArt name set that exists in its folder, or NoAlbumArtFound!." & vbCrLf & vbCrLf & _
            "Update: drops the entries whose folder is gone and adds the new tracks of the music folder." & vbCrLf & vbCrLf & _
            "Save: writes the list to UrlToCoverArt.dat, keeps the old file as UrlToCoverArt_Backup.dat when backup is set, and copies it to the Media Center Extenders when that is set." & vbCrLf & vbCrLf & _
            "Tools, Clean: deletes the AlbumArt*.jpg files that Windows Media Center created in the music folder and in its Art Cache folder." & vbCrLf & vbCrLf & _
            "Tools, Hide: makes each AlbumArt file in the list hidden, read-only and system, so that it does not show under ""Pictures"" in Windows Media Center." & vbCrLf & vbCrLf & _
            "Tools, Download: searches the internet for the folders without AlbumArt and saves the chosen image as Folder.jpg in the folder." & vbCrLf & vbCrLf & _
            "Settings: the music folder, the file types, the AlbumArt names, the backup and the extenders." & vbCrLf & vbCrLf & _
            "In the list, edit an AlbumArt file or click ""..."" to choose one; right-click a row to delete it."
        '
        'HelpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 312)
        Me.Controls.Add(Me.HelpTextBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HelpForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpTextBox As System.Windows.Forms.TextBox
End Class
