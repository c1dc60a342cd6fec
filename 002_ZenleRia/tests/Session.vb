''' <summary>
''' Test helper: a recording session started and stopped through the studio's own buttons, in a
''' stream folder of the test's own.
''' </summary>
Public Module Session
    Public ReadOnly Streams As String = "/tmp/zenleria-tests/streams/"

    Public Function Tabs(m As Mainscreen) As TabControl
        Return CType(m.Controls.Find("Mainscreen_tabcontrol", True)(0), TabControl)
    End Function

    ''' <summary>Starts a session (local unless live) and returns its folder.</summary>
    Public Function Start(m As Mainscreen, Optional live As Boolean = False) As String
        If Directory.Exists(Streams) Then Directory.Delete(Streams, True)
        Ui.Answer = 1
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ZenleRia.settingsmanagement.SStreamFolder = Streams
                   m.UserName_tbox.Text = "tester" : m.WebcastFolder_tbox.Text = "probe"
                   m.PresenterName_tbox.Text = "Ada" : m.WebcastTitle_tbox.Text = "Talk"
                   m.TargetAudienceDropList.SelectedIndex = 0
                   If live Then m.LiveWebcastYes_rb.PerformClick() Else m.LiveWebcastNo_rb.Checked = True
                   m.StartStreaming.PerformClick()
               End Sub)
        Assert.True(ZenleRia.wavelevel.Isrecording = 1, "not recording: " & String.Join(" | ", Ui.Messages))
        Return ZenleRia.wavelevel.SubFolderPath.Replace("\", "/").TrimEnd("/"c) & "/"
    End Function

    ''' <summary>Stops the session, keeping it; returns when post-processing is done.</summary>
    Public Sub [Stop](m As Mainscreen)
        Ui.Answer = 1
        Ui.Run(Sub() m.StopStreaming.PerformClick())
        Assert.Equal(0, CInt(ZenleRia.wavelevel.Isrecording))
    End Sub

    ''' <summary>Sends a slide the way the image browser does, from a plain picture.</summary>
    Public Sub SendImage(m As Mainscreen, colour As Color)
        Ui.Run(Sub()
                   Tabs(m).SelectTab("ImageBrowserTab")
                   Dim picture As New Bitmap(320, 240)
                   Using g = Graphics.FromImage(picture)
                       g.Clear(colour)
                   End Using
                   m.BrowsePic.Image = picture
                   ZenleRia.wavelevel.BrowsePicLocation = "test"
                   ZenleRia.wavelevel.CustomSlideLoaded = 1
                   m.ImageBrowser_SendFile_btn.PerformClick()
               End Sub)
    End Sub

    ''' <summary>The script commands the encoder kept in the session's archive: (seconds, type, command).</summary>
    Public Function Commands(folder As String) As List(Of Tuple(Of Double, String, String))
        Return New Microsoft.Expression.Encoder.MediaItem(folder & "stream_001.wmv").ScriptCommands.
            Select(Function(c) Tuple.Create(c.Time.TotalSeconds, c.Type, c.Command)).ToList()
    End Function
End Module
