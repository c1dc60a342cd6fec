''' <summary>
''' S4: the configuration dialog's mail and web-service tests against the test SMTP server (127.0.0.1:2525)
''' and the web-service stand-in (127.0.0.1:8731). The end-of-session mail and calls: FtpTests' live session.
''' </summary>
Public Class MailAndServiceTests
    ''' <summary>
    ''' Now.Ticks makes the admin address unique to this run. The mail-log check then cannot match
    ''' mail from an earlier test.
    ''' </summary>
    <Theory>
    <InlineData(2525, True)>
    <InlineData(2599, False)>
    Public Sub SmtpTestMailsTheLocalAdminOrShowsTheFailureCode(port As Integer, sent As Boolean)
        Dim m = FtpTests.Main()
        SSMTPPort = port
        SLocalAdminEmail = "admin" & Now.Ticks & "@localhost"
        Ui.Run(Sub() m.StatusCode_tb.Text = "")
        Dim c = FtpTests.ClickInConfig(m, "Local", "Check_SMTP_Button")
        ' The log is read right after the click with no polling, so a successful send must already
        ' have finished when the click returns.
        Assert.Equal(sent, File.ReadAllText("/tmp/zenleria-smtp.log").Contains("To: " & SLocalAdminEmail))
        Assert.Equal(sent, FtpTests.Poll(Function() Ui.Messages.Contains("The SMTP test was succesful. "), If(sent, 10, 2)))
        ' Only the failing port must leave SMCK3 in the status box, which was emptied before the
        ' click.
        Assert.Equal(Not sent, Ui.Run(Function() m.StatusCode_tb.Text) = "SMCK3")
        Ui.Run(Sub() c.Cancel.PerformClick())
        ' The port is reset because settings outlive this test, and later tests expect 2525.
        SSMTPPort = 2525
    End Sub

    <Theory>
    <InlineData("http://127.0.0.1:8731/", "Successfully connected to the ZenleRia Web Service")>
    <InlineData("http://127.0.0.1:8799/", "Unable to connect to the ZenleRia Web Service")>
    Public Sub WebServiceTestSaysWhetherTheServiceAnswered(address As String, message As String)
        Dim m = FtpTests.Main()
        SZenleRiaServiceAddress = address
        ' Lines already in the log are counted so that Skip(calls) looks only at calls made by
        ' this click. Contains on the lines needs a line reading exactly "WriteTest".
        Dim calls = File.ReadAllLines("/tmp/zenleria-ws.log").Length
        Dim c = FtpTests.ClickInConfig(m, "Xarchiver", "TestWebService_btn")
        Assert.True(FtpTests.Poll(Function() Ui.Messages.Contains(message & " ")))
        Assert.Equal(address.Contains("8731"), File.ReadAllLines("/tmp/zenleria-ws.log").Skip(calls).Contains("WriteTest"))
        Ui.Run(Sub() c.Cancel.PerformClick())
        ' The address is restored so that later tests reach the service again.
        SZenleRiaServiceAddress = "http://127.0.0.1:8731/"
    End Sub
End Class
