''' <summary>
''' S4, S7, S10 and S16: FTP delivery to the test server (127.0.0.1:2121, user test, root /tmp/zenleria-ftp),
''' with the end-of-session web-service calls and link mail of a live session.
''' </summary>
Public Class FtpTests
    ''' <summary>
    ''' Remote paths below are built by plain concatenation onto this value, so it must keep its
    ''' trailing slash. The "tester" folder matches the user name that Main types into the main
    ''' window.
    ''' </summary>
    Friend Const Root As String = "/tmp/zenleria-ftp/tester/"

    ''' <summary>The shown studio pointed at the test servers, its user folder gone from the FTP server.</summary>
    Friend Shared Function Main(Optional password As String = "test") As Mainscreen
        ' The settings assigned below are shared fields that outlive the test. Any test that
        ' changes one after calling Main, as the mail and web-service tests do with the port and
        ' address, has to set it back.
        Dim m = StartupTests.Main()
        ' Only ServerPassword takes the optional password. A "wrong" value here is what makes the
        ' FTP server log a failed login for user test, while SFTPPassword stays "test".
        FTPSite = "127.0.0.1" : SFTPServerPort = 2121 : ServerUsername = "test" : ServerPassword = password
        SFTPUsername = "test" : SFTPPassword = "test" : SUseFTPDelivery = 1 : SFTPUseSubDirectory = 0
        SUseSMTP = 1 : settingsmanagement.SMTPServer = "127.0.0.1" : SSMTPPort = 2525 : SMTPUsername = "required" : SSendEmail = 1
        SUseZenleRiaService = 1 : SZenleRiaServiceAddress = "http://127.0.0.1:8731/"
        ' The text boxes are set inside Ui.Run, as every control access in these tests is. The
        ' plain settings fields above are assigned directly.
        Ui.Run(Sub()
                   m.UserName_tbox.Text = "tester" : m.EmailAddress_tbox.Text = "ada@localhost"
               End Sub)
        ' Deleting the user folder after the settings are set means every caller starts with no
        ' remote files. File.Exists checks then only succeed for what this test uploaded.
        If Directory.Exists(Root) Then Directory.Delete(Root, True)
        ' Clearing the messages limits Said and Poll to text shown after this point.
        Ui.Messages.Clear()
        Ui.Answer = 1
        Return m
    End Function

    ''' <summary>Opens the configuration dialog on a page, clicks one of its buttons, and returns the dialog.</summary>
    Friend Shared Function ClickInConfig(m As Mainscreen, page As String, button As String) As ZenleRiaConfig
        ' The whole sequence runs in one Ui.Run call. Controls.Find(...)(0) throws if no control
        ' of that name exists, so a renamed page or button fails the test at once rather than
        ' clicking nothing.
        Return Ui.Run(Function()
                          Session.Tabs(m).SelectTab("UserEntryTab")
                          m.Configuration.PerformClick()
                          ' The default form instance from My.Forms is returned, so the caller can
                          ' click Cancel on the same dialog that was opened.
                          Dim c = ZenleRia.My.MyProject.Forms.ZenleRiaConfig
                          CType(c.Controls.Find("TabControl1", True)(0), TabControl).SelectTab(page)
                          CType(c.Controls.Find(button, True)(0), Button).PerformClick()
                          Return c
                      End Function)
    End Function

    ''' <summary>Waits up to the given seconds for the condition.</summary>
    Friend Shared Function Poll(done As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        ' Each round checks the condition, then waits 0.2 s. With seconds = 3 there are 15 checks,
        ' the last at about 2.8 s, and no check follows the final wait before False is returned.
        For i = 1 To seconds * 5
            If Ui.Run(done) Then Return True
            Ui.Wait(0.2)
        Next
        Return False
    End Function

    ''' <summary>
    ''' This is a substring match against every message recorded since the last Ui.Messages.Clear.
    ''' </summary>
    Private Shared Function Said(text As String) As Boolean
        Return Ui.Messages.Any(Function(t) t.Contains(text))
    End Function

    ''' <summary>
    ''' Cancel closes the dialog once Activate has been clicked. The test then waits up to 20 s for
    ''' ZenleriaSilverlight.xap to appear under the user folder, which is the sign of a finished
    ''' activation.
    ''' </summary>
    Private Shared Sub Activate(m As Mainscreen)
        Dim c = ClickInConfig(m, "FTPAccount", "ActivateUserAccount_btn")
        Ui.Run(Sub() c.Cancel.PerformClick())
        Assert.True(Poll(Function() File.Exists(Root & "ZenleriaSilverlight.xap")))
    End Sub

    ''' <summary>
    ''' The server's log line is counted before and after, because the ftpd log keeps lines from
    ''' earlier runs. The right password must give no "Failed to connect!" within 3 s; the wrong one
    ''' must give it within 20 s.
    ''' </summary>
    <Theory>
    <InlineData("test", "USER 'test' logged in", False)>
    <InlineData("wrong", "USER 'test' failed login", True)>
    Public Sub CheckFtpAccountReportsOnlyAFailedLogin(password As String, serverLine As String, fails As Boolean)
        Dim logins = Function() Text.RegularExpressions.Regex.Matches(File.ReadAllText("/tmp/zenleria-ftpd.log"), serverLine).Count
        Dim before = logins()
        Dim c = ClickInConfig(Main(password), "FTPAccount", "CheckFTPAccount_btn")
        ' The login line must show up in the log in both cases, so a check that never reached the
        ' server fails here.
        Assert.True(Poll(Function() logins() > before))
        ' When fails is False, Poll gives up after 3 s and returns False, which is the expected
        ' value. The short wait keeps the passing case quick.
        Assert.Equal(fails, Poll(Function() Said("Failed to connect!"), If(fails, 20, 3)))
        Ui.Run(Sub() c.Cancel.PerformClick())
    End Sub

    <Fact>
    Public Sub ActivateAccountPutsThePlayerFilesInTheUserFolder()
        ' Activate has already asserted the .xap file, so only the other player files are checked
        ' here.
        Activate(Main())
        Assert.True(Said("activated"))
        For Each name In {"index.html", "eventstatus.gif", "webcastredirect.xml", "silverlight.html", "zenleria.html", "mediaplayer.html"}
            Assert.True(File.Exists(Root & name), name)
        Next
    End Sub

    <Fact>
    Public Sub LiveSessionUploadsSlidesThenItsFilesCallsTheServiceAndMailsTheLink()
        Dim m = Main()
        Activate(m)
        Dim folder = Session.Start(m, live:=True)
        ' XDocument.Load throws if livestream.wvx is missing or is not well-formed XML.
        Xml.Linq.XDocument.Load(folder & "livestream.wvx")
        ' Slides are only sent once both preparation fields read Nothing.
        Assert.True(Poll(Function() ftpmodule.PreWebcastPrepare Is Nothing AndAlso ftpmodule.PreWebcastPrepare2 Is Nothing))
        Dim path = ZenleRia.wavelevel.FTPRemoteFolderPath
        ' "probe" is the webcast folder that Session.Start types in. FTPRemoteFolderPath is read
        ' after the session has started.
        Dim remote = Root & "probe/" & path & "/"
        For Each colour In {Color.Orange, Color.Blue}
            Session.SendImage(m, colour)
            ' The expected name is read after each send. For example, postfix P with Slides = 1
            ' expects slides/P1.jpg remotely, and slides/P1.htm both there and in the user
            ' folder's own slides folder.
            Dim sent = ZenleRia.wavelevel.SlidesPostfix & ZenleRia.wavelevel.Slides
            Assert.True(Poll(Function() File.Exists(remote & "slides/" & sent & ".jpg")), sent)
            Assert.True(File.Exists(remote & "slides/" & sent & ".htm") AndAlso File.Exists(Root & "slides/" & sent & ".htm"))
        Next
        ' A slide image the server refuses (a folder stands under its name) is flagged with its upload's code.
        Directory.CreateDirectory(remote & "slides/" & ZenleRia.wavelevel.SlidesPostfix & (ZenleRia.wavelevel.Slides + 1) & ".jpg")
        ' The next slide takes number Slides + 1, so the folder made above blocks exactly the name
        ' this red slide's image would get.
        Session.SendImage(m, Color.Red)
        Assert.True(Poll(Function() ZenleRia.wavelevel.SlideCaptureError = 1), "not flagged")
        Assert.Equal("UBF18", Ui.Run(Function() m.StatusCode_tb.Text))
        ' Stop returns only once recording has ended, so the end-of-session files and calls below
        ' are already in place.
        Session.Stop(m)

        For Each name In {"stream.wvx", "webcast.xml", "zenleria.html", "urls.xml", "markers.xml", "html5.js"}
            Assert.True(File.Exists(remote & name), name)
        Next
        ' templink is the link that both the ENOTIFY call and the mail must carry.
        Dim link = ZenleRia.wavelevel.templink
        Assert.EndsWith("tester/probe/" & path & "/zenleria.html", link)
        Dim ws = File.ReadAllText("/tmp/zenleria-ws.log")
        ' Each web-service call is logged as a pipe-separated line. The MARKERS path uses
        ' backslashes, not the slashes of the FTP path.
        For Each expected In {"XRCHIVE|Push|PullNoip|tester|probe|" & path, "ENOTIFY|ada@localhost|" & link, "STOPARC|tester", "MARKERS|tester\probe\" & path & "\|" & path}
            Assert.Contains(expected, ws)
        Next
        ' [\s\S]* lets any text, including line breaks, stand between the subject line and the
        ' link. The link is escaped so that its dots and slashes match literally.
        Assert.Matches("Subject: ZenleRia Posting Talk\s[\s\S]*" & Text.RegularExpressions.Regex.Escape(link), File.ReadAllText("/tmp/zenleria-smtp.log"))
    End Sub

    <Fact>
    Public Sub ManualUploadSendsARecordedSessionFolderAndMailsItsLink()
        Dim m = Main()
        ' This session is not live. Activation follows Stop, so the player files are present
        ' remotely before the manual upload.
        Dim folder = Session.Start(m)
        Session.SendImage(m, Color.Blue)
        Ui.Wait(1)
        Session.Stop(m)
        Activate(m)
        Dim xml = File.ReadAllText(folder & "webcast.xml")
        ' The folder and subfolder names are taken from webcast.xml. Because "." does not match a
        ' line break, each value must sit on one line.
        Dim name = Text.RegularExpressions.Regex.Match(xml, "<folder>(.*)</folder>").Groups(1).Value
        Dim remote = Root & Text.RegularExpressions.Regex.Match(xml, "<subfolder>(.*)</subfolder>").Groups(1).Value & "/" & name & "/"
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("PreviewTab")
                   ' The list box is given the folder without its trailing slash.
                   m.PreviewDirListBox1.Path = folder.TrimEnd("/"c)
                   m.UploadWebcastManual_btn.PerformClick()
               End Sub)
        Assert.True(Poll(Function() Said("has been uploaded")))
        ' Equal lengths show the recording was sent in full, not just created remotely.
        Assert.Equal(New FileInfo(folder & "stream_001.wmv").Length, New FileInfo(remote & "stream_001.wmv").Length)
        For Each file In {"webcast.xml", "zenleria.html", "html5.js", "stream.wvx"}
            Assert.True(IO.File.Exists(remote & file), file)
        Next
        ' The remote slides folder must hold the same number of files as the local one.
        Assert.Equal(Directory.GetFiles(folder & "slides").Length, Directory.GetFiles(remote & "slides").Length)
        Assert.Contains("Subject: ZenleRia Posting: " & name, File.ReadAllText("/tmp/zenleria-smtp.log"))
        Assert.Contains("ENOTIFY|ada@localhost|" & ZenleRia.wavelevel.templink, File.ReadAllText("/tmp/zenleria-ws.log"))
    End Sub
End Class
