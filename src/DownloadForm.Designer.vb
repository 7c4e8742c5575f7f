<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DownloadForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DownloadForm))
        Me.AABox1 = New System.Windows.Forms.PictureBox()
        Me.AABox2 = New System.Windows.Forms.PictureBox()
        Me.AABox3 = New System.Windows.Forms.PictureBox()
        Me.AABox4 = New System.Windows.Forms.PictureBox()
        Me.AALabel2 = New System.Windows.Forms.Label()
        Me.AALabel3 = New System.Windows.Forms.Label()
        Me.AALabel4 = New System.Windows.Forms.Label()
        Me.AALabel1 = New System.Windows.Forms.Label()
        Me.DownloadButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.AlbumArtListBox = New System.Windows.Forms.ListBox()
        Me.ListBoxHeaderLabel = New System.Windows.Forms.Label()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.AALabel5 = New System.Windows.Forms.Label()
        Me.AABox5 = New System.Windows.Forms.PictureBox()
        Me.HideCheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.AABox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AABox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AABox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AABox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AABox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AABox1
        '
        Me.AABox1.Image = CType(resources.GetObject("AABox1.Image"), System.Drawing.Image)
        Me.AABox1.InitialImage = CType(resources.GetObject("AABox1.InitialImage"), System.Drawing.Image)
        Me.AABox1.Location = New System.Drawing.Point(15, 230)
        Me.AABox1.Name = "AABox1"
        Me.AABox1.Size = New System.Drawing.Size(100, 100)
        Me.AABox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AABox1.TabIndex = 1
        Me.AABox1.TabStop = False
        '
        'AABox2
        '
        Me.AABox2.Image = CType(resources.GetObject("AABox2.Image"), System.Drawing.Image)
        Me.AABox2.InitialImage = CType(resources.GetObject("AABox2.InitialImage"), System.Drawing.Image)
        Me.AABox2.Location = New System.Drawing.Point(131, 230)
        Me.AABox2.Name = "AABox2"
        Me.AABox2.Size = New System.Drawing.Size(100, 100)
        Me.AABox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AABox2.TabIndex = 2
        Me.AABox2.TabStop = False
        '
        'AABox3
        '
        Me.AABox3.Image = CType(resources.GetObject("AABox3.Image"), System.Drawing.Image)
        Me.AABox3.InitialImage = CType(resources.GetObject("AABox3.InitialImage"), System.Drawing.Image)
        Me.AABox3.Location = New System.Drawing.Point(247, 230)
        Me.AABox3.Name = "AABox3"
        Me.AABox3.Size = New System.Drawing.Size(100, 100)
        Me.AABox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AABox3.TabIndex = 3
        Me.AABox3.TabStop = False
        '
        'AABox4
        '
        Me.AABox4.Image = CType(resources.GetObject("AABox4.Image"), System.Drawing.Image)
        Me.AABox4.InitialImage = CType(resources.GetObject("AABox4.InitialImage"), System.Drawing.Image)
        Me.AABox4.Location = New System.Drawing.Point(363, 230)
        Me.AABox4.Name = "AABox4"
        Me.AABox4.Size = New System.Drawing.Size(100, 100)
        Me.AABox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AABox4.TabIndex = 4
        Me.AABox4.TabStop = False
        '
        'AALabel2
        '
        Me.AALabel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AALabel2.Location = New System.Drawing.Point(131, 333)
        Me.AALabel2.Name = "AALabel2"
        Me.AALabel2.Size = New System.Drawing.Size(100, 13)
        Me.AALabel2.TabIndex = 9
        Me.AALabel2.Text = "Label2"
        Me.AALabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AALabel3
        '
        Me.AALabel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AALabel3.Location = New System.Drawing.Point(247, 333)
        Me.AALabel3.Name = "AALabel3"
        Me.AALabel3.Size = New System.Drawing.Size(100, 13)
        Me.AALabel3.TabIndex = 10
        Me.AALabel3.Text = "Label3"
        Me.AALabel3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AALabel4
        '
        Me.AALabel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AALabel4.Location = New System.Drawing.Point(363, 333)
        Me.AALabel4.Name = "AALabel4"
        Me.AALabel4.Size = New System.Drawing.Size(100, 13)
        Me.AALabel4.TabIndex = 11
        Me.AALabel4.Text = "Label4"
        Me.AALabel4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AALabel1
        '
        Me.AALabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AALabel1.Location = New System.Drawing.Point(15, 333)
        Me.AALabel1.Name = "AALabel1"
        Me.AALabel1.Size = New System.Drawing.Size(100, 13)
        Me.AALabel1.TabIndex = 8
        Me.AALabel1.Text = "Label1"
        Me.AALabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DownloadButton
        '
        Me.DownloadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DownloadButton.AutoSize = True
        Me.DownloadButton.Location = New System.Drawing.Point(426, 362)
        Me.DownloadButton.Name = "DownloadButton"
        Me.DownloadButton.Size = New System.Drawing.Size(75, 23)
        Me.DownloadButton.TabIndex = 4
        Me.DownloadButton.Text = "Download"
        Me.DownloadButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Location = New System.Drawing.Point(507, 362)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'AlbumArtListBox
        '
        Me.AlbumArtListBox.FormattingEnabled = True
        Me.AlbumArtListBox.Location = New System.Drawing.Point(15, 25)
        Me.AlbumArtListBox.Name = "AlbumArtListBox"
        Me.AlbumArtListBox.Size = New System.Drawing.Size(567, 134)
        Me.AlbumArtListBox.TabIndex = 0
        '
        'ListBoxHeaderLabel
        '
        Me.ListBoxHeaderLabel.AutoSize = True
        Me.ListBoxHeaderLabel.Location = New System.Drawing.Point(12, 9)
        Me.ListBoxHeaderLabel.Name = "ListBoxHeaderLabel"
        Me.ListBoxHeaderLabel.Size = New System.Drawing.Size(132, 13)
        Me.ListBoxHeaderLabel.TabIndex = 6
        Me.ListBoxHeaderLabel.Text = "Folder(s) without AlbumArt:"
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(15, 191)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(485, 20)
        Me.SearchTextBox.TabIndex = 1
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Location = New System.Drawing.Point(12, 175)
        Me.SearchLabel.Name = "SearchLabel"
        Me.SearchLabel.Size = New System.Drawing.Size(118, 13)
        Me.SearchLabel.TabIndex = 7
        Me.SearchLabel.Text = "Edit search parameters:"
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(506, 189)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 2
        Me.SearchButton.Text = "Search"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'AALabel5
        '
        Me.AALabel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AALabel5.Location = New System.Drawing.Point(481, 333)
        Me.AALabel5.Name = "AALabel5"
        Me.AALabel5.Size = New System.Drawing.Size(100, 13)
        Me.AALabel5.TabIndex = 12
        Me.AALabel5.Text = "Label5"
        Me.AALabel5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AABox5
        '
        Me.AABox5.Image = CType(resources.GetObject("AABox5.Image"), System.Drawing.Image)
        Me.AABox5.InitialImage = CType(resources.GetObject("AABox5.InitialImage"), System.Drawing.Image)
        Me.AABox5.Location = New System.Drawing.Point(481, 230)
        Me.AABox5.Name = "AABox5"
        Me.AABox5.Size = New System.Drawing.Size(100, 100)
        Me.AABox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AABox5.TabIndex = 4
        Me.AABox5.TabStop = False
        '
        'HideCheckBox
        '
        Me.HideCheckBox.AutoSize = True
        Me.HideCheckBox.Location = New System.Drawing.Point(18, 365)
        Me.HideCheckBox.Name = "HideCheckBox"
        Me.HideCheckBox.Size = New System.Drawing.Size(269, 17)
        Me.HideCheckBox.TabIndex = 3
        Me.HideCheckBox.Text = "Hide downloaded AlbumArt from ""Pictures"" in WMC"
        Me.HideCheckBox.UseVisualStyleBackColor = True
        '
        'DownloadForm
        '
        Me.AcceptButton = Me.SearchButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 397)
        Me.Controls.Add(Me.HideCheckBox)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DownloadButton)
        Me.Controls.Add(Me.AABox5)
        Me.Controls.Add(Me.AABox4)
        Me.Controls.Add(Me.AABox3)
        Me.Controls.Add(Me.AABox2)
        Me.Controls.Add(Me.AALabel5)
        Me.Controls.Add(Me.AABox1)
        Me.Controls.Add(Me.AALabel4)
        Me.Controls.Add(Me.AALabel3)
        Me.Controls.Add(Me.AALabel2)
        Me.Controls.Add(Me.ListBoxHeaderLabel)
        Me.Controls.Add(Me.AlbumArtListBox)
        Me.Controls.Add(Me.AALabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DownloadForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download AlbumArt"
        CType(Me.AABox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AABox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AABox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AABox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AABox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AABox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AABox2 As System.Windows.Forms.PictureBox
    Friend WithEvents AABox3 As System.Windows.Forms.PictureBox
    Friend WithEvents AABox4 As System.Windows.Forms.PictureBox
    Friend WithEvents AALabel2 As System.Windows.Forms.Label
    Friend WithEvents AALabel3 As System.Windows.Forms.Label
    Friend WithEvents AALabel4 As System.Windows.Forms.Label
    Friend WithEvents DownloadButton As System.Windows.Forms.Button
    Friend WithEvents AALabel1 As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents AlbumArtListBox As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents AALabel5 As System.Windows.Forms.Label
    Friend WithEvents AABox5 As System.Windows.Forms.PictureBox
    Friend WithEvents HideCheckBox As System.Windows.Forms.CheckBox
End Class
