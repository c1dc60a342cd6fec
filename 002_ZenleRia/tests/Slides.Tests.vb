''' <summary>S7, S13-S15: slides from the image browser, a canned slide and the screen during a session.</summary>
Public Class SlidesTests
    ''' <summary>Asserts slide n's picture, thumbnail and page are in the session folder; returns the picture.</summary>
    Public Shared Function SlideFiles(folder As String, n As Integer) As Bitmap
        Dim p = folder & "slides/" & ZenleRia.wavelevel.SlidesPostfix
        Assert.True(File.Exists(p & "thumb_" & n & ".jpg"), "thumb " & n)
        Assert.True(File.Exists(p & n & ".htm"), "htm " & n)
        Return New Bitmap(p & n & ".jpg")
    End Function

    ''' <summary>True when a JPEG's pixel is the colour within the format's error.</summary>
    Public Shared Function Near(c As Color, want As Color) As Boolean
        Return Math.Abs(CInt(c.R) - want.R) + Math.Abs(CInt(c.G) - want.G) + Math.Abs(CInt(c.B) - want.B) < 120
    End Function

    <Fact>
    Public Sub ImageBrowserCannedAndScreenSlidesAreNumberedAndScripted()
        Dim m = StartupTests.Main()
        Dim pics = "/tmp/zenleria-tests/pics/"
        Directory.CreateDirectory(pics)
        Using red As New Bitmap(320, 240)
            Graphics.FromImage(red).Clear(Color.Red)
            red.Save(pics & "red.png", Imaging.ImageFormat.Png)
        End Using
        Dim folder = Session.Start(m)
        Ui.Wait(1)
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("ImageBrowserTab")
                   m.AutoMaticImageSlideCapture.Checked = False
                   m.ImageBrowser_Dir1.Path = pics
                   m.ImageBrowser_File1.SelectedIndex = m.ImageBrowser_File1.Items.IndexOf("red.png")
                   m.ImageBrowser_SendFile_btn.PerformClick()
                   m.OnBreak_btn.PerformClick()
               End Sub)
        Assert.Equal(1, ZenleRia.wavelevel.Slides) ' on break waits for the send unless auto-send is checked
        Ui.Wait(1)
        Ui.Run(Sub()
                   m.AutoMaticImageSlideCapture.Checked = True
                   m.OnBreak_btn.PerformClick()
               End Sub)
        Ui.Wait(1)
        Ui.Run(Sub() m.ScreenCapture_btn.PerformClick())
        Assert.Equal(3, ZenleRia.wavelevel.Slides)
        Dim names = Enumerable.Range(1, 3).Select(Function(n) "slides/" & ZenleRia.wavelevel.SlidesPostfix & n & ".htm").ToList()
        Assert.True(Near(SlideFiles(folder, 1).GetPixel(100, 100), Color.Red))
        SlideFiles(folder, 2)
        SlideFiles(folder, 3)
        Session.Stop(m)

        Dim commands = Session.Commands(folder)
        Dim times = names.Select(Function(u) commands.Single(Function(c) c.Item2 = "URL" AndAlso c.Item3 = u).Item1).ToList()
        Assert.True(times(0) > 0 AndAlso times(1) > times(0) AndAlso times(2) > times(1))
    End Sub
End Class
