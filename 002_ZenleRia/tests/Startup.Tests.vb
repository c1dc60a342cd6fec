<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>S1 and S2: the studio starts as the program starts it, and exits.</summary>
Public Class StartupTests
    Public Shared Function Main() As Mainscreen
        Return Ui.Run(Function()
                          Dim m = ZenleRia.My.MyProject.Forms.Mainscreen
                          If Not m.Visible Then m.Show()
                          Session.Tabs(m).SelectTab("UserEntryTab")
                          Return m
                      End Function)
    End Function

    <Fact>
    Public Sub StartShowsEveryTabWithProfilesAndDevices()
        Dim m = Main()
        Ui.Run(Sub()
                   Assert.True(m.Visible)
                   Dim tabs = CType(m.Controls.Find("Mainscreen_tabcontrol", True)(0), TabControl).TabPages.Cast(Of TabPage).Select(Function(t) t.Name).ToList()
                   Assert.Equal({"UserEntryTab", "PowerPointViewerTab", "ImageBrowserTab", "WebBrowserTab", "ExternalCaptureTab",
                                 "WhiteboardTab", "CaptionerTab", "PreviewTab", "ChatTab"}, tabs)
                   Assert.Equal(19, m.TargetAudienceDropList.Items.Count)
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
        Dim before = Directory.GetFiles(logs).Length
        Ui.Run(Sub()
                   ZenleRia.errorhandling.ErrorHandler("TEST1")
                   ZenleRia.errorhandling.ErrorHandler("TEST2")
                   m.GTrackBar1.Value = 73
                   m.ExitButton.PerformClick()
               End Sub)
        Assert.Equal(73, ZenleRia.My.MySettings.Default.sMixerLevel)
        Assert.True(Directory.GetFiles(logs).Length > before)
        Assert.False(Ui.Run(Function() m.Visible))
    End Sub
End Class
