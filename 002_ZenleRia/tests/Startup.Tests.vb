<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>S1 and S2: the studio starts as the program starts it, and exits.</summary>
Public Class StartupTests
    ''' <summary>The shown main window, as a user finds it between tasks: no session running, no other
    ''' window open, the Settings tab in front.</summary>
    Public Shared Function Main() As Mainscreen
        ' Mainscreen is the VB default instance from My.Forms. It is fetched inside Ui.Run so that
        ' it is made on, and belongs to, the studio's thread. Show is called only when the window
        ' is hidden, so every test reuses the one window.
        Dim m = Ui.Run(Function()
                           Dim f = ZenleRia.My.MyProject.Forms.Mainscreen
                           If Not f.Visible Then f.Show()
                           Return f
                       End Function)
        ' All tests share this window and the static wavelevel state. A session left running by an
        ' earlier test is therefore stopped before anything else.
        If ZenleRia.wavelevel.Isrecording = 1 Then Session.Stop(m)
        Ui.Run(Sub()
                   ' ToList copies the open-forms list first, because closing a form removes it
                   ' from Application.OpenForms while the loop runs. Only visible forms from the
                   ' studio's own assembly are closed.
                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot m AndAlso x.Visible AndAlso x.GetType().Assembly Is m.GetType().Assembly).ToList()
                       f.Close()
                   Next
                   ' Re-enabling and restoring the window undoes a disabled or minimised state
                   ' left by an earlier test.
                   m.Enabled = True
                   m.WindowState = FormWindowState.Normal
                   Session.Tabs(m).SelectTab("UserEntryTab")
               End Sub)
        Return m
    End Function

    <Fact>
    Public Sub StartShowsEveryTabWithProfilesAndDevices()
        Dim m = Main()
        Ui.Run(Sub()
                   Assert.True(m.Visible)
                   ' With searchAll True, Find also searches nested controls. Indexing (0) throws
                   ' when the tab control is missing, which fails the test.
                   Dim tabs = CType(m.Controls.Find("Mainscreen_tabcontrol", True)(0), TabControl).TabPages.Cast(Of TabPage).Select(Function(t) t.Name).ToList()
                   ' Assert.Equal compares the names in page order, so reordering the tabs also
                   ' fails here.
                   Assert.Equal({"UserEntryTab", "PowerPointViewerTab", "ImageBrowserTab", "WebBrowserTab", "ExternalCaptureTab",
                                 "WhiteboardTab", "CaptionerTab", "PreviewTab", "ChatTab"}, tabs)
                   Assert.Equal(20, m.TargetAudienceDropList.Items.Count)
                   Assert.Equal("VIDEO-90Kbps.xml", m.TargetAudienceDropList.Text)
                   Assert.Contains("Screen Capture Source", m.cboVideoSource1.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                   Assert.NotEmpty(m.cboAudioSource1.Items)
               End Sub)
        Assert.True(File.Exists(ZenleRia.wavelevel.ZenleRiaSettingsPath.Replace("\", "/") & "usersettings.xml"))
    End Sub
End Class

Public Class ExitTests
    <Fact>
    Public Sub ExitKeepsTheMixerLevelWritesTheErrorLogAndCloses()
        Dim m = StartupTests.Main()
        Dim logs = ZenleRia.wavelevel.ZenleRiaSettingsPath.Replace("\", "/") & "errorlogs"
        ' The log files are counted first, so the check at the end proves that a new log was
        ' written, not just that logs exist.
        Dim before = Directory.GetFiles(logs).Length
        ' The level must reach the disk: the next start reads it from there, not from this process's My.Settings.
        File.Delete(Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath)
        Ui.Run(Sub()
                   ZenleRia.errorhandling.ErrorHandler("TEST1")
                   ZenleRia.errorhandling.ErrorHandler("TEST2")
                   m.GTrackBar1.Value = 73
                   m.ExitButton.PerformClick()
               End Sub)
        ' A new MySettings instance reads from disk. Because the user config file was deleted
        ' above, 73 can only come from the save that exiting performs.
        Assert.Equal(73, New ZenleRia.My.MySettings().sMixerLevel)
        Assert.True(Directory.GetFiles(logs).Length > before)
        Assert.False(Ui.Run(Function() m.Visible))
    End Sub
End Class
