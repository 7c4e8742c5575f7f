Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Title, version, copyright and description come from the assembly's own attributes
        Me.Text = "About " & My.Application.Info.Title
        TitleLabel.Text = My.Application.Info.Title
        VersionLabel.Text = "Version " & My.Application.Info.Version.ToString
        CopyrightLabel.Text = My.Application.Info.Copyright
        DescriptionTextBox.Text = My.Application.Info.Description
    End Sub
End Class
