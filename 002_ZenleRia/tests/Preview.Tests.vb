''' <summary>S16: the View/Upload tab plays, converts and copies a recorded session.</summary>
Public Class PreviewTests
    Implements IDisposable

    ''' <summary>Leaves the window on its first tabs, as the other tests expect it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes one instance per test, so this runs after each test in the class and puts
        ' the main window back on UserEntryTab.
        Dim m = StartupTests.Main()
        Ui.Run(Sub() Session.Tabs(m).SelectTab("UserEntryTab"))
    End Sub

    ''' <summary>
    ''' The recorded session folder is shared by the tests in this class. It is reused only while
    ''' its stream_001.wmv still exists, because any Session.Start deletes the streams folder.
    ''' </summary>
    Private Shared lastSession As String

    ''' <summary>A local session with an orange and then a blue slide, recorded once for this class.</summary>
    Private Shared Function Recorded(m As Mainscreen) As String
        If lastSession IsNot Nothing AndAlso File.Exists(lastSession & "stream_001.wmv") Then Return lastSession
        Dim folder = Session.Start(m)
        ' The waits place the orange slide about 1 s in and the blue one about 2 s later, so their
        ' times differ clearly.
        Ui.Wait(1)
        Session.SendImage(m, Color.Orange)
        Ui.Wait(2)
        Session.SendImage(m, Color.Blue)
        Ui.Wait(1)
        Session.Stop(m)
        lastSession = folder
        Return folder
    End Function

    Private Shared Function Open(m As Mainscreen, folder As String) As String
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("PreviewTab")
                   m.PreviewDirListBox1.Path = folder
               End Sub)
        Return folder.TrimEnd("/"c)
    End Function

    <Fact>
    Public Sub PlayLocalShowsEachSlideInTurnFromTheSelectedSubfolder()
        Dim m = StartupTests.Main()
        Dim folder = Recorded(m).TrimEnd("/"c)
        ' The times of the slide commands are read from the archive, giving the moment each colour
        ' should appear.
        Dim times = Session.Commands(folder & "/").Where(Function(c) c.Item3.StartsWith("slides/")).Select(Function(c) c.Item1).ToList()
        ' The parent folder is opened so that the session folder can be selected as an entry of
        ' the list.
        Open(m, Path.GetDirectoryName(folder))
        Ui.Run(Sub()
                   m.PreviewDirListBox1.SelectedItem = Path.GetFileName(folder)
                   m.PlayLocal.PerformClick()
               End Sub)
        Dim seen As New List(Of Color)
        Dim started = Stopwatch.StartNew()
        ' The loop stops on the second distinct colour, or 3 s after the last slide's time. The
        ' pixel at (160, 120) is the centre of the 320×240 picture.
        Do While seen.Count < 2 AndAlso started.Elapsed.TotalSeconds < times.Last() + 3
            Dim c = Ui.Run(Function() If(m.PreviewPictureBox.Image Is Nothing, Color.Empty, CType(m.PreviewPictureBox.Image, Bitmap).GetPixel(160, 120)))
            If Not c.IsEmpty AndAlso (seen.Count = 0 OrElse c <> seen.Last()) Then
                seen.Add(c)
                ' Each new colour may appear at most 0.5 s before its command's time.
                Assert.True(started.Elapsed.TotalSeconds + 0.5 > times(seen.Count - 1))
            End If
            Ui.Wait(0.1)
        Loop
        Assert.Equal(2, seen.Count)
        Assert.True(seen(0).R > 200 AndAlso seen(0).B < 80, seen(0).ToString())
        Assert.True(seen(1).B > 200 AndAlso seen(1).R < 80, seen(1).ToString())
        Ui.Run(Sub()
                   ' Playing with the "slides" subfolder selected must leave the list box path at
                   ' the session folder.
                   m.PreviewDirListBox1.SelectedItem = "slides"
                   m.PlayLocal.PerformClick()
               End Sub)
        Assert.Equal(folder, Ui.Run(Function() m.PreviewDirListBox1.Path))
        Ui.Run(Sub() m.Player.close())
    End Sub

    <Fact>
    Public Sub LocalPodcastWritesMp3AndMp4OfTheSourcesDuration()
        Dim m = StartupTests.Main()
        Dim folder = Open(m, Recorded(m)) & "/"
        ' The MP3 flag is switched on only for the click. It is restored right afterwards, so the
        ' conversion has to finish within PerformClick.
        Dim mp3 = ZenleRia.settingsmanagement.SGenerateMP3
        ZenleRia.settingsmanagement.SGenerateMP3 = 1
        Ui.Run(Sub() m.CreateLocalPodcast_btn.PerformClick())
        ZenleRia.settingsmanagement.SGenerateMP3 = mp3
        ' Both outputs must match the source length within ±0.5 s.
        Dim source = Duration(folder & "stream_001.wmv")
        Assert.InRange(Duration(folder & "stream_001.mp3"), source - 0.5, source + 0.5)
        Assert.InRange(Duration(folder & "stream_001.mp4"), source - 0.5, source + 0.5)
        Assert.False(File.Exists(folder & "stream_002.mp4"))
        Assert.Equal("Conversion Complete", Ui.Run(Function() m.ManualUploadFilename_txt.Text))
    End Sub

    Private Shared Function Duration(file As String) As Double
        ' ffprobe prints only the container duration. It is parsed with the invariant culture
        ' because the number uses "." as its decimal mark.
        Dim ffprobe = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return Double.Parse(ffprobe.StandardOutput.ReadToEnd().Trim(), Globalization.CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub CopyToDriveLandsTheSessionFolderAtTheDrivesRoot()
        Dim m = StartupTests.Main()
        Dim folder = Open(m, Recorded(m))
        ' The copy lands at the root of the drive "/". The Finally block removes it even when an
        ' assertion fails.
        Dim target = "/" & Path.GetFileName(folder)
        Ui.Answer = 1 : Ui.Messages.Clear()
        Try
            Ui.Run(Sub()
                       m.CopytoUsbDriveListBox.Drive = "/"
                       m.CopyWebcastToUSB.PerformClick()
                   End Sub)
            Assert.True(File.Exists(target & "/stream_001.wmv"))
            Assert.True(File.Exists(target & "/webcast.xml"))
            Assert.Contains(Ui.Messages, Function(t) t.Contains("has been copied"))
        Finally
            If Directory.Exists(target) Then Directory.Delete(target, True)
        End Try
    End Sub

    <Theory>
    <InlineData("CopyWebcastToUSB", "does not contain a ZenleRia session")>
    <InlineData("CreateLocalPodcast_btn", "A Stream file does not exist")>
    Public Sub FolderWithoutASessionIsRefused(button As String, message As String)
        Dim m = StartupTests.Main()
        ' The empty folder must still be empty after the click, so a refused action has written
        ' nothing there.
        Dim empty = Directory.CreateDirectory("/tmp/zenleria-tests/empty").FullName
        Open(m, empty)
        Ui.Answer = 1 : Ui.Messages.Clear()
        Ui.Run(Sub() CType(m.Controls.Find(button, True)(0), Button).PerformClick())
        Assert.Contains(Ui.Messages, Function(t) t.Contains(message))
        Assert.Empty(Directory.GetFileSystemEntries(empty))
    End Sub
End Class
