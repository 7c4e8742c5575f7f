<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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


        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.FileTypesGroupBox = New System.Windows.Forms.GroupBox
        Me.FileTypeTextBox = New System.Windows.Forms.TextBox
        Me.MusicFolderGroupBox = New System.Windows.Forms.GroupBox
        Me.SelectFolderButton = New System.Windows.Forms.Button
        Me.MusicFolderTextbox = New System.Windows.Forms.TextBox
        Me.AlbumArtGroupBox = New System.Windows.Forms.GroupBox
        Me.AlbumArtTextBox = New System.Windows.Forms.TextBox
        Me.BackUpCheckBox = New System.Windows.Forms.CheckBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.MusicFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.ExtenderGroupBox = New System.Windows.Forms.GroupBox
        Me.ExtenderCheckBox = New System.Windows.Forms.CheckBox
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.FileTypesGroupBox.SuspendLayout()
        Me.MusicFolderGroupBox.SuspendLayout()
        Me.AlbumArtGroupBox.SuspendLayout()
        Me.ExtenderGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileTypesGroupBox
        '
        Me.FileTypesGroupBox.Controls.Add(Me.FileTypeTextBox)
        Me.FileTypesGroupBox.Location = New System.Drawing.Point(12, 98)
        Me.FileTypesGroupBox.Name = "FileTypesGroupBox"
        Me.FileTypesGroupBox.Size = New System.Drawing.Size(360, 52)
        Me.FileTypesGroupBox.TabIndex = 1
        Me.FileTypesGroupBox.TabStop = False
        Me.FileTypesGroupBox.Text = "File type(s) - [separate with "";""]"
        '
        'FileTypeTextBox
        '
        Me.FileTypeTextBox.Location = New System.Drawing.Point(10, 19)
        Me.FileTypeTextBox.Name = "FileTypeTextBox"
        Me.FileTypeTextBox.Size = New System.Drawing.Size(340, 20)
        Me.FileTypeTextBox.TabIndex = 0
        '
        'MusicFolderGroupBox
        '
        Me.MusicFolderGroupBox.Controls.Add(Me.SelectFolderButton)
        Me.MusicFolderGroupBox.Controls.Add(Me.MusicFolderTextbox)
        Me.MusicFolderGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.MusicFolderGroupBox.Name = "MusicFolderGroupBox"
        Me.MusicFolderGroupBox.Size = New System.Drawing.Size(360, 80)
        Me.MusicFolderGroupBox.TabIndex = 0
        Me.MusicFolderGroupBox.TabStop = False
        Me.MusicFolderGroupBox.Text = "Music folder"
        '
        'SelectFolderButton
        '
        Me.SelectFolderButton.AutoSize = True
        Me.SelectFolderButton.Location = New System.Drawing.Point(10, 45)
        Me.SelectFolderButton.Name = "SelectFolderButton"
        Me.SelectFolderButton.Size = New System.Drawing.Size(93, 23)
        Me.SelectFolderButton.TabIndex = 1
        Me.SelectFolderButton.Text = "Select folder"
        Me.SelectFolderButton.UseVisualStyleBackColor = True
        '
        'MusicFolderTextbox
        '
        Me.MusicFolderTextbox.Location = New System.Drawing.Point(10, 19)
        Me.MusicFolderTextbox.Name = "MusicFolderTextbox"
        Me.MusicFolderTextbox.ReadOnly = True
        Me.MusicFolderTextbox.Size = New System.Drawing.Size(340, 20)
        Me.MusicFolderTextbox.TabIndex = 0
        '
        'AlbumArtGroupBox
        '
        Me.AlbumArtGroupBox.Controls.Add(Me.AlbumArtTextBox)
        Me.AlbumArtGroupBox.Location = New System.Drawing.Point(12, 156)
        Me.AlbumArtGroupBox.Name = "AlbumArtGroupBox"
        Me.AlbumArtGroupBox.Size = New System.Drawing.Size(360, 52)
        Me.AlbumArtGroupBox.TabIndex = 2
        Me.AlbumArtGroupBox.TabStop = False
        Me.AlbumArtGroupBox.Text = "AlbumArt name(s) - [separate with "";""]"
        '
        'AlbumArtTextBox
        '
        Me.AlbumArtTextBox.Location = New System.Drawing.Point(10, 19)
        Me.AlbumArtTextBox.Name = "AlbumArtTextBox"
        Me.AlbumArtTextBox.Size = New System.Drawing.Size(340, 20)
        Me.AlbumArtTextBox.TabIndex = 0
        '
        'BackUpCheckBox
        '
        Me.BackUpCheckBox.AutoSize = True
        Me.BackUpCheckBox.Location = New System.Drawing.Point(22, 273)
        Me.BackUpCheckBox.Name = "BackUpCheckBox"
        Me.BackUpCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackUpCheckBox.Size = New System.Drawing.Size(235, 17)
        Me.BackUpCheckBox.TabIndex = 4
        Me.BackUpCheckBox.Text = "Create backup when saving (recommended)"
        Me.BackUpCheckBox.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(215, 307)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'MusicFolderBrowserDialog
        '
        Me.MusicFolderBrowserDialog.Description = "Select music folder"
        Me.MusicFolderBrowserDialog.ShowNewFolderButton = False
        '
        'ExtenderGroupBox
        '
        Me.ExtenderGroupBox.Controls.Add(Me.ExtenderCheckBox)
        Me.ExtenderGroupBox.Location = New System.Drawing.Point(12, 215)
        Me.ExtenderGroupBox.Name = "ExtenderGroupBox"
        Me.ExtenderGroupBox.Size = New System.Drawing.Size(360, 52)
        Me.ExtenderGroupBox.TabIndex = 3
        Me.ExtenderGroupBox.TabStop = False
        Me.ExtenderGroupBox.Text = "Windows Media Center Extender"
        '
        'ExtenderCheckBox
        '
        Me.ExtenderCheckBox.AutoSize = True
        Me.ExtenderCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.ExtenderCheckBox.Name = "ExtenderCheckBox"
        Me.ExtenderCheckBox.Size = New System.Drawing.Size(183, 17)
        Me.ExtenderCheckBox.TabIndex = 0
        Me.ExtenderCheckBox.Text = "Dublicate AlbumArt to extender(s)"
        Me.ExtenderCheckBox.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Location = New System.Drawing.Point(296, 307)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "&Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 342)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.ExtenderGroupBox)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.BackUpCheckBox)
        Me.Controls.Add(Me.AlbumArtGroupBox)
        Me.Controls.Add(Me.MusicFolderGroupBox)
        Me.Controls.Add(Me.FileTypesGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.FileTypesGroupBox.ResumeLayout(False)
        Me.FileTypesGroupBox.PerformLayout()
        Me.MusicFolderGroupBox.ResumeLayout(False)
        Me.MusicFolderGroupBox.PerformLayout()
        Me.AlbumArtGroupBox.ResumeLayout(False)
        Me.AlbumArtGroupBox.PerformLayout()
        Me.ExtenderGroupBox.ResumeLayout(False)
        Me.ExtenderGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileTypesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MusicFolderGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SelectFolderButton As System.Windows.Forms.Button
    Friend WithEvents MusicFolderTextbox As System.Windows.Forms.TextBox
    Friend WithEvents AlbumArtGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AlbumArtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BackUpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents MusicFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FileTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtenderGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ExtenderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
