''' <summary>S6, S8, S9 and S10: a local recording from Start to post-processing.</summary>
Public Class SessionTests
    <Fact>
    Public Sub RecordingKeepsCaptionUrlAndSlidesWithRisingTimes()
        Dim m = StartupTests.Main()
        Dim folder = Session.Start(m)
        ' webcast.xml reads live right after Start, even for a local session. After Stop it must
        ' read ondemand.
        Assert.Matches("<deliverymode>\s*live", File.ReadAllText(folder & "webcast.xml"))
        Dim settings = Xml.Linq.XDocument.Load(folder & "webcast.xml").Root.Element("settings")
        ' thumbnailname must equal the slide-name postfix that the slide files use.
        Assert.Equal(ZenleRia.wavelevel.SlidesPostfix, settings.Element("thumbnailname").Value.Trim())
        Assert.True(File.Exists(folder & "stream.wvx"))
        Assert.True(File.Exists(folder & "details.html"))
        Assert.True(File.Exists(folder & "silverlight.html"))
        ' The wait puts the caption at a time greater than zero.
        Ui.Wait(1.2)
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("CaptionerTab")
                   m.CaptionerTextBox.Text = "Hello caption"
                   m.SendCaption.PerformClick()
                   m.Browser_URLBox.Text = "http://127.0.0.1/page"
                   m.SendURL_btn.PerformClick()
                   ' The presenter name is changed during recording, so it must be saved at Stop.
                   ' The ampersand must come back unchanged as the element's Value.
                   m.PresenterName_tbox.Text = "Ada & Bo"
               End Sub)
        Session.SendImage(m, Color.Orange)
        Ui.Wait(2.2)
        Session.SendImage(m, Color.Blue)
        Ui.Wait(1)
        Session.Stop(m)

        Dim commands = Session.Commands(folder)
        Assert.Contains(commands, Function(c) c.Item2 = "CAPTION" AndAlso c.Item3 = "Hello caption" AndAlso c.Item1 > 0)
        Assert.Contains(commands, Function(c) c.Item2 = "URL" AndAlso c.Item3 = "http://127.0.0.1/page")
        ' Slide commands are URL commands whose text starts with "slides/", which keeps them apart
        ' from the page URL sent above.
        Dim slides = commands.Where(Function(c) c.Item2 = "URL" AndAlso c.Item3.StartsWith("slides/")).ToList()
        Assert.Equal(2, slides.Count)
        Assert.True(slides(0).Item1 > 0 AndAlso slides(1).Item1 > slides(0).Item1)
        Dim ffprobe = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & folder & "stream_001.wmv""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim duration = Double.Parse(ffprobe.StandardOutput.ReadToEnd().Trim(), Globalization.CultureInfo.InvariantCulture)
        ' The waits add up to 1.2 + 2.2 + 1 = 4.4 s, so the recording must be longer than 3 s.
        Assert.True(duration > 3)

        Assert.Matches("<deliverymode>\s*ondemand", File.ReadAllText(folder & "webcast.xml"))
        Assert.Equal("Ada & Bo", Xml.Linq.XDocument.Load(folder & "webcast.xml").Root.Element("settings").Element("presenter").Value)
        Dim urls = File.ReadAllText(folder & "urls.xml")
        Assert.Contains(slides(0).Item3, urls)
        Assert.Contains(slides(1).Item3, urls)
        Assert.Contains("Hello caption", File.ReadAllText(folder & "sami.smi"))
        For Each name In {"markers.xml", "silverlightmarkers.xml", "slides.html", "thumbnails.js", "html5.js", "podcast.xml"}
            Assert.True(File.Exists(folder & name), name)
        Next
        ' The pattern allows a single-digit slide index, which is enough for the two slides here.
        ' Each time is read as an integer.
        Dim times = Text.RegularExpressions.Regex.Matches(File.ReadAllText(folder & "html5.js"), "slides\[\d\] = ""(\d+)""").Cast(Of Text.RegularExpressions.Match).Select(Function(x) CInt(x.Groups(1).Value)).ToList()
        Assert.Equal(2, times.Count)
        Assert.True(times(0) > 0 AndAlso times(1) > times(0))
        Assert.True(Ui.Run(Function() m.StartStreaming.Enabled))
    End Sub

    <Fact>
    Public Sub UnregisteredSessionStopsOnTheRegistrationTimersSecondTick()
        Dim m = StartupTests.Main()
        Session.Start(m)
        Assert.Contains(Ui.Messages, Function(t) t.Contains("not registered"))
        ' The private timer handler is found by reflection, so its ticks can be run without
        ' waiting 150 s.
        Dim tick = GetType(Mainscreen).GetMethod("RegistrationTimer_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub()
                   Assert.True(m.RegistrationTimer.Enabled)
                   Assert.Equal(150000, m.RegistrationTimer.Interval)
                   ' The first tick must leave the session recording; the second must stop it.
                   tick.Invoke(m, {m.RegistrationTimer, EventArgs.Empty})
               End Sub)
        Assert.Equal(1, CInt(ZenleRia.wavelevel.Isrecording))
        Ui.Run(Sub() tick.Invoke(m, {m.RegistrationTimer, EventArgs.Empty}))
        Assert.Equal(0, CInt(ZenleRia.wavelevel.Isrecording))
    End Sub
End Class
