''' <summary>S4 and S5: the configuration dialog, Save settings and user profiles keep what is saved.</summary>
Public Class SettingsTests
    ''' <summary>
    ''' The settings path is turned to forward slashes so that files can be joined onto it here.
    ''' </summary>
    Private Shared ReadOnly Folder As String = ZenleRia.wavelevel.ZenleRiaSettingsPath.Replace("\", "/")

    Private Shared Function OpenConfig(m As Mainscreen) As ZenleRiaConfig
        ' Every caller runs this inside Ui.Run, and it returns the same default dialog instance
        ' that the click shows.
        m.Configuration.PerformClick()
        Return ZenleRia.My.MyProject.Forms.ZenleRiaConfig
    End Function

    <Fact>
    Public Sub ConfigSaveStoresPasswordsEncodedAndTheyComeBack()
        Dim m = StartupTests.Main()
        Ui.Answer = 1
        Ui.Run(Sub()
                   Dim c = OpenConfig(m)
                   ' Each password is typed twice with matching values, so that Save accepts them.
                   c.SMTPPassword_tbox.Text = "mail-pw-1" : c.SMTPPassword_verify_tbox.Text = "mail-pw-1"
                   c.FTPAccountPassword_tbox.Text = "test" : c.FTPAccountPassword_verify_tbox.Text = "test"
                   c.smtpport_tbox.Text = "2525"
                   c.Save.PerformClick()
               End Sub)
        Dim server = File.ReadAllText(Folder & "serversettings.xml")
        ' The saved file must not contain the mail password as plain text.
        Assert.DoesNotContain("mail-pw-1", server)
        Ui.Run(Sub()
                   ' The password is cleared before reloading, so the value read back can only
                   ' have come from the file.
                   ZenleRia.settingsmanagement.SMTPPassword = ""
                   ZenleRia.settingsmanagement.LoadXMLSettingsServer()
               End Sub)
        Assert.Equal("mail-pw-1", ZenleRia.settingsmanagement.SMTPPassword)
        Assert.Equal("test", ZenleRia.settingsmanagement.SFTPPassword)
        ' Saving must also leave at least one file in SettingsBackup.
        Assert.NotEmpty(Directory.GetFiles(Folder & "SettingsBackup"))
        Assert.True(Ui.Run(Function() m.Enabled))
    End Sub

    <Fact>
    Public Sub ConfigCancelLeavesTheFilesAsTheyWere()
        Dim m = StartupTests.Main()
        Dim before = File.ReadAllText(Folder & "serversettings.xml")
        Ui.Answer = 1
        Ui.Run(Sub()
                   Dim c = OpenConfig(m)
                   ' The server name is changed and then cancelled, so the file must be
                   ' byte-for-byte the same as before.
                   c.SMTPServer_tbox.Text = "mail.invalid"
                   c.Cancel.PerformClick()
               End Sub)
        Assert.Equal(before, File.ReadAllText(Folder & "serversettings.xml"))
        Assert.False(Ui.Run(Function() ZenleRia.My.MyProject.Forms.ZenleRiaConfig.Visible))
    End Sub

    <Fact>
    Public Sub SaveSettingsButtonWritesTheMainWindowFields()
        Dim m = StartupTests.Main()
        Ui.Run(Sub()
                   m.PresenterName_tbox.Text = "Ada Presenter"
                   m.SaveSettings_btn.PerformClick()
                   ' The field is emptied before reloading, so the value read back proves that
                   ' Save settings wrote it.
                   ZenleRia.settingsmanagement.SPresenterName = ""
                   ZenleRia.settingsmanagement.LoadXMLSettingsUser()
               End Sub)
        Assert.Equal("Ada Presenter", ZenleRia.settingsmanagement.SPresenterName)
    End Sub

    <Fact>
    Public Sub ProfileSavedAndOpenedFillsTheSameFields()
        Dim m = StartupTests.Main()
        Dim profile = Folder & "profiles/ada.xml"
        ' The profile is deleted first, so the File.Exists check at the end shows this test saved
        ' it. File.Delete does not throw when the file is missing.
        File.Delete(profile)
        Ui.Run(Sub()
                   m.PresenterName_tbox.Text = "Ada" : m.WebcastTitle_tbox.Text = "Engines"
                   ' Ui.FileName is set before each dialog button, once for saving and once for
                   ' opening.
                   Ui.FileName = profile
                   m.SaveProfile_btn.PerformClick()
                   m.PresenterName_tbox.Text = "" : m.WebcastTitle_tbox.Text = ""
                   Ui.FileName = profile
                   m.OpenUserProfile_btn.PerformClick()
                   Assert.Equal("Ada", m.PresenterName_tbox.Text)
                   Assert.Equal("Engines", m.WebcastTitle_tbox.Text)
               End Sub)
        Assert.True(File.Exists(profile))
    End Sub
End Class
