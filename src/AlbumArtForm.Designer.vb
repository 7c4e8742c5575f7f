<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlbumArtForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlbumArtForm))
        Me.ToolStripContainer = New System.Windows.Forms.ToolStripContainer()
        Me.AAStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusHeaderLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.AADataGridView = New System.Windows.Forms.DataGridView()
        Me.tbColMusicFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbColAlbumArtFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnColGetAlbumArt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.AAToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.NewButton = New System.Windows.Forms.ToolStripButton()
        Me.UpdateButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.TSS1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CleanButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsButton = New System.Windows.Forms.ToolStripButton()
        Me.TSS2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InfoButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Help_Button = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateButton = New System.Windows.Forms.ToolStripButton()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.OpenDatFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SelectAADialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripContainer.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer.ContentPanel.SuspendLayout()
        Me.ToolStripContainer.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer.SuspendLayout()
        Me.AAStatusStrip.SuspendLayout()
        CType(Me.AADataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenuStrip.SuspendLayout()
        Me.AAToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer
        '
        '
        'ToolStripContainer.BottomToolStripPanel
        '
        Me.ToolStripContainer.BottomToolStripPanel.Controls.Add(Me.AAStatusStrip)
        '
        'ToolStripContainer.ContentPanel
        '
        Me.ToolStripContainer.ContentPanel.Controls.Add(Me.AADataGridView)
        Me.ToolStripContainer.ContentPanel.Size = New System.Drawing.Size(584, 309)
        Me.ToolStripContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer.LeftToolStripPanelVisible = False
        Me.ToolStripContainer.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer.Name = "ToolStripContainer"
        Me.ToolStripContainer.RightToolStripPanelVisible = False
        Me.ToolStripContainer.Size = New System.Drawing.Size(584, 362)
        Me.ToolStripContainer.TabIndex = 4
        '
        'ToolStripContainer.TopToolStripPanel
        '
        Me.ToolStripContainer.TopToolStripPanel.Controls.Add(Me.AAToolStrip)
        '
        'AAStatusStrip
        '
        Me.AAStatusStrip.AutoSize = False
        Me.AAStatusStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.AAStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusHeaderLabel, Me.StatusLabel})
        Me.AAStatusStrip.Location = New System.Drawing.Point(0, 0)
        Me.AAStatusStrip.Name = "AAStatusStrip"
        Me.AAStatusStrip.Size = New System.Drawing.Size(584, 22)
        Me.AAStatusStrip.SizingGrip = False
        Me.AAStatusStrip.TabIndex = 0
        '
        'StatusHeaderLabel
        '
        Me.StatusHeaderLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.StatusHeaderLabel.Name = "StatusHeaderLabel"
        Me.StatusHeaderLabel.Size = New System.Drawing.Size(73, 22)
        Me.StatusHeaderLabel.Text = "HeaderLabel"
        '
        'StatusLabel
        '
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(67, 22)
        Me.StatusLabel.Text = "StatusLabel"
        '
        'AADataGridView
        '
        Me.AADataGridView.AllowUserToAddRows = False
        Me.AADataGridView.AllowUserToResizeRows = False
        Me.AADataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.AADataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AADataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tbColMusicFile, Me.tbColAlbumArtFile, Me.btnColGetAlbumArt})
        Me.AADataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AADataGridView.Location = New System.Drawing.Point(0, 0)
        Me.AADataGridView.Margin = New System.Windows.Forms.Padding(0)
        Me.AADataGridView.MultiSelect = False
        Me.AADataGridView.Name = "AADataGridView"
        Me.AADataGridView.RowHeadersVisible = False
        Me.AADataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.AADataGridView.ShowCellToolTips = False
        Me.AADataGridView.Size = New System.Drawing.Size(584, 309)
        Me.AADataGridView.TabIndex = 0
        '
        'tbColMusicFile
        '
        Me.tbColMusicFile.ContextMenuStrip = Me.RowContextMenuStrip
        Me.tbColMusicFile.FillWeight = 83.89367!
        Me.tbColMusicFile.HeaderText = "Music file"
        Me.tbColMusicFile.Name = "tbColMusicFile"
        Me.tbColMusicFile.ReadOnly = True
        '
        'RowContextMenuStrip
        '
        Me.RowContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRow})
        Me.RowContextMenuStrip.Name = "DeleteRowContextMenuStrip"
        Me.RowContextMenuStrip.Size = New System.Drawing.Size(131, 26)
        '
        'DeleteRow
        '
        Me.DeleteRow.Image = CType(resources.GetObject("DeleteRow.Image"), System.Drawing.Image)
        Me.DeleteRow.Name = "DeleteRow"
        Me.DeleteRow.Size = New System.Drawing.Size(130, 22)
        Me.DeleteRow.Text = "Delete row"
        '
        'tbColAlbumArtFile
        '
        Me.tbColAlbumArtFile.ContextMenuStrip = Me.RowContextMenuStrip
        Me.tbColAlbumArtFile.FillWeight = 83.89367!
        Me.tbColAlbumArtFile.HeaderText = "AlbumArt file"
        Me.tbColAlbumArtFile.Name = "tbColAlbumArtFile"
        '
        'btnColGetAlbumArt
        '
        Me.btnColGetAlbumArt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.btnColGetAlbumArt.FillWeight = 1.0!
        Me.btnColGetAlbumArt.HeaderText = ""
        Me.btnColGetAlbumArt.Name = "btnColGetAlbumArt"
        Me.btnColGetAlbumArt.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.btnColGetAlbumArt.Text = "..."
        Me.btnColGetAlbumArt.UseColumnTextForButtonValue = True
        Me.btnColGetAlbumArt.Width = 25
        '
        'AAToolStrip
        '
        Me.AAToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.AAToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.AAToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenButton, Me.NewButton, Me.UpdateButton, Me.SaveButton, Me.TSS1, Me.ToolsButton, Me.SettingsButton, Me.TSS2, Me.InfoButton, Me.DonateButton})
        Me.AAToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.AAToolStrip.Name = "AAToolStrip"
        Me.AAToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.AAToolStrip.Size = New System.Drawing.Size(584, 31)
        Me.AAToolStrip.Stretch = True
        Me.AAToolStrip.TabIndex = 0
        '
        'OpenButton
        '
        Me.OpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenButton.Image = CType(resources.GetObject("OpenButton.Image"), System.Drawing.Image)
        Me.OpenButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(28, 28)
        Me.OpenButton.Text = "Open DAT file"
        '
        'NewButton
        '
        Me.NewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewButton.Image = CType(resources.GetObject("NewButton.Image"), System.Drawing.Image)
        Me.NewButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(28, 28)
        Me.NewButton.Text = "New DAT file"
        '
        'UpdateButton
        '
        Me.UpdateButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UpdateButton.Image = CType(resources.GetObject("UpdateButton.Image"), System.Drawing.Image)
        Me.UpdateButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UpdateButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(28, 28)
        Me.UpdateButton.Text = "Update DAT file"
        '
        'SaveButton
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Image = CType(resources.GetObject("SaveButton.Image"), System.Drawing.Image)
        Me.SaveButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(28, 28)
        Me.SaveButton.Text = "Save DAT file"
        '
        'TSS1
        '
        Me.TSS1.Name = "TSS1"
        Me.TSS1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolsButton
        '
        Me.ToolsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolsButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CleanButton, Me.HideButton, Me.DownloadButton})
        Me.ToolsButton.Image = CType(resources.GetObject("ToolsButton.Image"), System.Drawing.Image)
        Me.ToolsButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolsButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolsButton.Name = "ToolsButton"
        Me.ToolsButton.Size = New System.Drawing.Size(37, 28)
        Me.ToolsButton.Text = "Tools"
        '
        'CleanButton
        '
        Me.CleanButton.Image = CType(resources.GetObject("CleanButton.Image"), System.Drawing.Image)
        Me.CleanButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CleanButton.Name = "CleanButton"
        Me.CleanButton.Size = New System.Drawing.Size(328, 30)
        Me.CleanButton.Text = "Clean AlbumArt Created by WMC"
        '
        'HideButton
        '
        Me.HideButton.Image = CType(resources.GetObject("HideButton.Image"), System.Drawing.Image)
        Me.HideButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HideButton.Name = "HideButton"
        Me.HideButton.Size = New System.Drawing.Size(328, 30)
        Me.HideButton.Text = "Hide AlbumArt from ""Pictures"" in WMC"
        '
        'DownloadButton
        '
        Me.DownloadButton.Image = CType(resources.GetObject("DownloadButton.Image"), System.Drawing.Image)
        Me.DownloadButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DownloadButton.Name = "DownloadButton"
        Me.DownloadButton.Size = New System.Drawing.Size(328, 30)
        Me.DownloadButton.Text = "Download missing AlbumArt from the internet"
        '
        'SettingsButton
        '
        Me.SettingsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettingsButton.Image = CType(resources.GetObject("SettingsButton.Image"), System.Drawing.Image)
        Me.SettingsButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SettingsButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.Size = New System.Drawing.Size(28, 28)
        Me.SettingsButton.Text = "Settings"
        '
        'TSS2
        '
        Me.TSS2.Name = "TSS2"
        Me.TSS2.Size = New System.Drawing.Size(6, 31)
        '
        'InfoButton
        '
        Me.InfoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.InfoButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help_Button, Me.AboutButton})
        Me.InfoButton.Image = CType(resources.GetObject("InfoButton.Image"), System.Drawing.Image)
        Me.InfoButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InfoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(37, 28)
        Me.InfoButton.Text = "Info"
        '
        'Help_Button
        '
        Me.Help_Button.Image = CType(resources.GetObject("Help_Button.Image"), System.Drawing.Image)
        Me.Help_Button.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Help_Button.Name = "Help_Button"
        Me.Help_Button.Size = New System.Drawing.Size(115, 30)
        Me.Help_Button.Text = "Help"
        '
        'AboutButton
        '
        Me.AboutButton.Image = CType(resources.GetObject("AboutButton.Image"), System.Drawing.Image)
        Me.AboutButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AboutButton.Name = "AboutButton"
        Me.AboutButton.Size = New System.Drawing.Size(115, 30)
        Me.AboutButton.Text = "About"
        '
        'DonateButton
        '
        Me.DonateButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DonateButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DonateButton.Image = CType(resources.GetObject("DonateButton.Image"), System.Drawing.Image)
        Me.DonateButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DonateButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DonateButton.Name = "DonateButton"
        Me.DonateButton.Size = New System.Drawing.Size(78, 28)
        Me.DonateButton.Text = "PayPal - The safer, easier way to pay online!"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(150, 128)
        '
        'OpenDatFileDialog
        '
        Me.OpenDatFileDialog.DefaultExt = "*.dat"
        Me.OpenDatFileDialog.Filter = "UrlToCoverArt Files (*.dat)|*.dat"
        Me.OpenDatFileDialog.Title = "Open DAT file"
        '
        'SelectAADialog
        '
        Me.SelectAADialog.DefaultExt = "*.jpg"
        Me.SelectAADialog.FileName = "Folder"
        Me.SelectAADialog.Filter = "AlbumArt files (*.jpg)|*.jpg"
        Me.SelectAADialog.Title = "Select AlbumArt"
        '
        'AlbumArtForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.ToolStripContainer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AlbumArtForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WMC - AlbumArt Utility"
        Me.ToolStripContainer.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer.ResumeLayout(False)
        Me.ToolStripContainer.PerformLayout()
        Me.AAStatusStrip.ResumeLayout(False)
        Me.AAStatusStrip.PerformLayout()
        CType(Me.AADataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenuStrip.ResumeLayout(False)
        Me.AAToolStrip.ResumeLayout(False)
        Me.AAToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents AAToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UpdateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AAStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusHeaderLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents OpenButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenDatFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SelectAADialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AADataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ToolsButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CleanButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RowContextMenuStrip As ContextMenuStrip
    Friend WithEvents DeleteRow As ToolStripMenuItem
    Friend WithEvents tbColMusicFile As DataGridViewTextBoxColumn
    Friend WithEvents tbColAlbumArtFile As DataGridViewTextBoxColumn
    Friend WithEvents btnColGetAlbumArt As DataGridViewButtonColumn
    Friend WithEvents InfoButton As ToolStripDropDownButton
    Friend WithEvents Help_Button As ToolStripMenuItem
    Friend WithEvents AboutButton As ToolStripMenuItem
End Class
