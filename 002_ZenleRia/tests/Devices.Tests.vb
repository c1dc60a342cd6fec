''' <summary>S17-S19: devices, the external capture device and the video window.</summary>
Public Class DevicesTests
    Implements IDisposable

    ''' <summary>Leaves the window on its first tabs, as the other tests expect it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tab changes go through Ui.Run, as every other form access in these tests does, so the
        ' next test starts from UserEntryTab and sUserInfoTab.
        Dim m = StartupTests.Main()
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("UserEntryTab")
                   m.sUserInfoMainTab.SelectTab("sUserInfoTab")
               End Sub)
    End Sub

    Private Shared Sub Commit(combo As ComboBox, item As String)
        combo.SelectedItem = item
        ' Setting SelectedItem alone raises SelectedIndexChanged but not SelectionChangeCommitted,
        ' which WinForms raises only for user choices, so the protected method is invoked by
        ' reflection to run the form's commit handler.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub RefreshListsTheDevicesAndSelectingOneSwitchesToIt()
        Dim m = StartupTests.Main()
        ' Messages is cleared so the Contains check at the end sees only messages raised during
        ' this test.
        Ui.Answer = 1 : Ui.Messages.Clear()
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("UserEntryTab")
                   m.sUserInfoMainTab.SelectTab("sDeviceTab")
                   ' An extra entry is added before the refresh, so the exact two-item assertions
                   ' below prove that refresh rebuilds each list rather than appending to it.
                   m.cboVideoSource1.Items.Add("Gone")
                   m.RefreshDev.PerformClick()
                   Assert.Equal({"Stand-in Microphone"}, m.cboAudioSource1.Items.Cast(Of String))
                   ' All three video lists must hold the same entries in the same order, with
                   ' screen capture first.
                   For Each combo In {m.cboVideoSource1, m.cboExternalCaptureDevices, m.ExternalCaptureDeviceList}
                       Assert.Equal({"Screen Capture Source", "Stand-in Camera"}, combo.Items.Cast(Of String))
                   Next
                   Assert.Equal("Stand-in Microphone", m.WaveExControl2.WaveInDevice)
                   ' Commit, not a plain assignment, is what makes the form switch the live video
                   ' source.
                   Commit(m.cboVideoSource1, "Stand-in Camera")
                   Assert.Equal("Stand-in Camera", ZenleRia.livesrc.VideoDevice.Name)
                   Commit(m.cboAudioSource1, "Stand-in Microphone")
                   Assert.True(m.WaveExControl2.IsRecording)
                   Assert.Equal("Stand-in Microphone", ZenleRia.AudioDevice1)
                   m.cboAudioSource1.Items.Add("Decklink Audio Capture")
                   ' The newly added audio entry is committed, but AudioDevice1 keeps the earlier
                   ' microphone, so this choice is refused and a message is raised.
                   Commit(m.cboAudioSource1, "Decklink Audio Capture")
                   Assert.Equal("Stand-in Microphone", ZenleRia.AudioDevice1)
                   m.RefreshDev.PerformClick()
               End Sub)
        ' The refusal message is checked after Ui.Run returns, against everything collected in
        ' Ui.Messages.
        Assert.Contains(Ui.Messages, Function(t) t.Contains("Decklink Audio can only be combined"))
    End Sub

    <Fact>
    Public Sub AutoCaptureSendsAnExternalFramePerTickWhileRecording()
        Dim m = StartupTests.Main()
        ' The tick handler is private, so it is fetched by reflection and called directly rather
        ' than waiting for the timer.
        Dim tick = GetType(Mainscreen).GetMethod("ExternalTimer_timer_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Answer = 1
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("ExternalCaptureTab")
                   m.cboVideoSource1.SelectedItem = "Stand-in Camera"
                   m.ExternalCaptureDeviceList.SelectedItem = "Screen Capture Source"
                   m.ActivateExternalDevice_btn.PerformClick()
                   Assert.Equal(1, ZenleRia.ExternalCaptureDeviceisActivated)
                   Assert.True(ZenleRia.liveexternalsrc.PreviewWindow.Visible)
               End Sub)
        Dim folder = Session.Start(m)
        Ui.Run(Sub()
                   m.ExternalAutoCapture_slider.Value = 30
                   ' The slider is read as seconds: 30 becomes an interval of 30 x 1000 = 30000
                   ' ms.
                   Assert.Equal(30000, m.ExternalTimer_timer.Interval)
                   m.ExternalAutomaticCapture_cbox.Checked = True
                   Assert.True(m.ExternalTimer_timer.Enabled)
                   ' Two ticks run while the session is recording, so two frames are expected.
                   tick.Invoke(m, {m.ExternalTimer_timer, EventArgs.Empty})
                   tick.Invoke(m, {m.ExternalTimer_timer, EventArgs.Empty})
               End Sub)
        Session.Stop(m)
        Ui.Run(Sub()
                   ' This third tick comes after Session.Stop, so it must write no frame.
                   tick.Invoke(m, {m.ExternalTimer_timer, EventArgs.Empty})
                   Session.Tabs(m).SelectTab("ExternalCaptureTab")
                   ' The panic button both stops the auto-capture timer and deactivates the
                   ' external device.
                   m.ExternalPanic_btn.PerformClick()
                   Assert.False(m.ExternalTimer_timer.Enabled)
                   Assert.Equal(0, ZenleRia.ExternalCaptureDeviceisActivated)
               End Sub)
        ' Two ticks during recording plus one after stopping leave exactly 2 thumbnail files.
        Assert.Equal(2, Directory.GetFiles(folder & "slides", "*thumb_*.jpg").Length)
    End Sub

    <Fact>
    Public Sub VideoWindowZoomsFromItsFirstSizeAndGoesToEachCorner()
        Ui.Run(Sub()
                   ' Vidcapsize is cleared before Show, so the window opens at its first size s,
                   ' which every zoom is measured from.
                   ZenleRia.wavelevel.Vidcapsize = Drawing.Size.Empty
                   Dim v = ZenleRia.My.MyProject.Forms.vidcap
                   v.Show()
                   Dim s = v.vidcapFrame.Size
                   v.Zoom200.PerformClick()
                   Assert.Equal(New Size(s.Width * 2, s.Height * 2), v.vidcapFrame.Size)
                   v.Zoom75.PerformClick()
                   ' Zoom75 scales s rather than the doubled size: 320x240 goes to 640x480 and
                   ' then to 240x180.
                   Assert.Equal(New Size(CInt(s.Width * 0.75), CInt(s.Height * 0.75)), v.vidcapFrame.Size)
                   v.BottomRightToolStripMenuItem.PerformClick()
                   ' Corners are placed within a 1024x768 area, so a 400x300 window at the bottom
                   ' right sits at (624, 468).
                   Assert.Equal(New Point(1024 - v.Width, 768 - v.Height), v.Location)
                   v.TopLeftToolStripMenuItem.PerformClick()
                   Assert.Equal(Point.Empty, v.Location)
                   v.TopRightToolStripMenuItem.PerformClick()
                   Assert.Equal(New Point(1024 - v.Width, 0), v.Location)
                   v.BottomLeftToolStripMenuItem.PerformClick()
                   Assert.Equal(New Point(0, 768 - v.Height), v.Location)
                   v.Close()
               End Sub)
    End Sub
End Class
