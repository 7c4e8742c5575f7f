''' <summary>
''' Tests driven through the main window check that the settings dialog shows the stored file types,
''' stores edits on OK and drops them on Cancel, that saved settings read back while untouched ones
''' keep their defaults, that the settings boxes block forbidden keystrokes with a tooltip hint and
''' refill an emptied box, and that the help and about dialogs show their text. Each dialog test
''' passes a handler to OnModal before clicking the button that opens the dialog. The handler reads
''' values and closes the dialog, so the click returns and the assertions can run.
''' </summary>
Public Class SettingsHelpAboutTests
    Inherits ProgramTest

    <Fact>
    Public Sub SettingsShowsTheSettingsAndOkStoresThemButCancelDoesNot()
        Dim Form = StartMainWindow(New Hashtable)
        Dim Shown As String = Nothing
        OnModal("SettingsForm", Sub(Window)
                                    Shown = Forms.SettingsForm.FileTypeTextBox.Text
                                    Forms.SettingsForm.FileTypeTextBox.Text = "flac"
                                    Forms.SettingsForm.BackUpCheckBox.Checked = False
                                    Forms.SettingsForm.OKButton.PerformClick()
                                End Sub)
        Form.SettingsButton.PerformClick()
        ' Shown was read before the handler typed into the box, so it holds the value the dialog
        ' displayed on opening.
        Assert.Equal("mp3;wma", Shown)
        Assert.Equal("flac", Settings.FileType)
        Assert.False(Settings.Backup)
        OnModal("SettingsForm", Sub(Window)
                                    Forms.SettingsForm.FileTypeTextBox.Text = "ogg"
                                    Forms.SettingsForm.Cancel_Button.PerformClick()
                                End Sub)
        Form.SettingsButton.PerformClick()
        ' The typed "ogg" was cancelled, so the "flac" stored by the earlier OK remains.
        Assert.Equal("flac", Settings.FileType)
    End Sub

    <Fact>
    Public Sub SavedSettingsReadBackAsChosenAndTheOthersKeepTheirDefaults()
        ' A user who has saved no settings yet
        For Each UserConfig As String In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
            IO.File.Delete(UserConfig)
        Next
        Settings.Reload()
        Settings.FileType = "flac"
        Settings.Save()
        ' Reloading after Save makes the assertions read the persisted values rather than the
        ' in-memory ones.
        Settings.Reload()
        Assert.Equal("flac", Settings.FileType)
        Assert.Equal("Folder.jpg", Settings.AlbumArtName)
        Assert.True(Settings.Backup)
    End Sub

    <Fact>
    Public Sub SettingsRefuseForbiddenCharactersWithAHintAndRefillAnEmptyBox()
        Dim Form = StartMainWindow(New Hashtable)
        Dim Forbidden As New KeyPressEventArgs("*"c)
        Dim Separator As New KeyPressEventArgs(";"c)
        Dim Hint As String = Nothing
        Dim Refilled As String = Nothing
        OnModal("SettingsForm", Sub(Window)
                                    ' The event args objects are kept so their KeyChar can be
                                    ' checked after the handler has run.
                                    Raise(Forms.SettingsForm.AlbumArtTextBox, "OnKeyPress", Forbidden)
                                    Raise(Forms.SettingsForm.AlbumArtTextBox, "OnKeyPress", Separator)
                                    ' The tooltip field is not public, so it is read from the open
                                    ' window through reflection.
                                    Hint = CType(GetType(SettingsForm).GetField("TextBoxToolTip", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Window), ToolTip).ToolTipTitle
                                    Forms.SettingsForm.FileTypeTextBox.Text = ""
                                    Raise(Forms.SettingsForm.FileTypeTextBox, "OnLeave", EventArgs.Empty)
                                    Refilled = Forms.SettingsForm.FileTypeTextBox.Text
                                    Forms.SettingsForm.Cancel_Button.PerformClick()
                                End Sub)
        Form.SettingsButton.PerformClick()
        ' The forbidden "*" is replaced by a null character, while ";" passes through as the list
        ' separator.
        Assert.Equal(vbNullChar, Forbidden.KeyChar)
        Assert.Equal(";"c, Separator.KeyChar)
        Assert.Equal("Unsupported characters", Hint)
        Assert.Equal("mp3;wma", Refilled)
    End Sub

    <Fact>
    Public Sub HelpAndAboutShowTheirText()
        Dim Form = StartMainWindow(New Hashtable)
        Dim HelpText As String = Nothing
        OnModal("HelpForm", Sub(Window)
                                HelpText = Forms.HelpForm.HelpTextBox.Text
                                Window.Close()
                            End Sub)
        Form.Help_Button.PerformClick()
        Assert.Contains("Tools, Hide:", HelpText)
        Dim About As String() = Nothing
        OnModal("AboutBox", Sub(Window)
                                ' These values are captured before OK closes the box.
                                About = {Window.Text, Forms.AboutBox.TitleLabel.Text, Forms.AboutBox.VersionLabel.Text, Forms.AboutBox.CopyrightLabel.Text}
                                Forms.AboutBox.OKButton.PerformClick()
                            End Sub)
        Form.AboutButton.PerformClick()
        Assert.Equal({"About WMC - AlbumArt Utility", "WMC - AlbumArt Utility", "Version 1.0.0.0", "Copyright © 2026"}, About)
        Assert.False(Forms.AboutBox.Visible)
    End Sub
End Class
