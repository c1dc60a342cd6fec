''' <summary>S11: a presentation opened, stepped through, exported and sent from the PowerPoint tab.</summary>
Public Class PowerPointTests
    ''' <summary>
    ''' This is the index of the slide shown in the running slide show window.
    ''' </summary>
    Private Shared Function Index() As Integer
        Return ZenleRia.PowerPointModule.oPPTApp.ActivePresentation.SlideShowWindow.View.Slide.SlideIndex
    End Function

    <Fact>
    Public Sub OpenStepExportAndSendFollowTheDeck()
        Dim dir = "/tmp/zenleria-tests/ppt/"
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir & "export")
        ' A minimal deck is built as a zip holding three slide XML entries, so the export below
        ' has exactly three slides to turn into pictures.
        Using z As New IO.Compression.ZipArchive(File.Create(dir & "deck.pptx"), IO.Compression.ZipArchiveMode.Create)
            For n = 1 To 3
                Using w As New StreamWriter(z.CreateEntry("ppt/slides/slide" & n & ".xml").Open())
                    w.Write("<p:sld xmlns:a=""a"" xmlns:p=""p""><a:t>Title " & n & "</a:t></p:sld>")
                End Using
            Next
        End Using
        Dim m = StartupTests.Main()
        Ui.Answer = 1
        Ui.Messages.Clear()
        Dim steps = Ui.Run(Function()
                               Session.Tabs(m).SelectTab("PowerPointViewerTab")
                               m.PowerPoint_LocatePres_btn.PerformClick()
                               m.PowerPoint_Dir1.Path = dir
                               ' Clicking Open with nothing selected first yields the "No
                               ' Powerpoint presentation has been selected" message checked below.
                               m.PowerPoint_File1.SelectedIndex = -1
                               m.Powerpoint_OpenPresentation_btn.PerformClick()
                               m.PowerPoint_File1.SelectedIndex = m.PowerPoint_File1.Items.IndexOf("deck.pptx")
                               m.Powerpoint_OpenPresentation_btn.PerformClick()
                               ' The list starts with the index right after opening. Six clicks
                               ' then add six more: 1, next 2, next 3, prev 2, last 3, next 1,
                               ' prev 3.
                               Dim l As New List(Of Integer) From {Index()}
                               For Each button In {m.PowerPoint_NextSlide_btn, m.PowerPoint_NextSlide_btn, m.PowerPoint_PrevSlide_btn, m.PowerPoint_LastSlide_btn,
                                              m.PowerPoint_NextSlide_btn, m.PowerPoint_PrevSlide_btn}
                                   button.PerformClick()
                                   l.Add(Index())
                               Next
                               m.ExportPowerPointFolderDialog.SelectedPath = dir & "export" ' the folder picked in Mono's tree
                               Ui.FileName = dir & "export"
                               m.PowerPoint_ExportPresentation_btn.PerformClick()
                               Return l
                           End Function)
        Assert.Contains(Ui.Messages, Function(t) t.Contains("No Powerpoint presentation has been selected"))
        Assert.Equal({1, 2, 3, 2, 3, 1, 3}, steps) ' next on the last and previous on the first wrap round
        ' Only the file names are kept, sorted, so the check matches the exported files exactly
        ' and in order.
        Dim pngs = Directory.GetFiles(dir & "export").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToList()
        Assert.Equal({"0001.png", "0002.png", "0003.png"}, pngs)
        ' Comparing the Base64 text of each file shows that all three pictures have different
        ' bytes.
        Assert.Equal(3, pngs.Select(Function(f) Convert.ToBase64String(File.ReadAllBytes(dir & "export/" & f))).Distinct().Count())

        ' The session starts after the export. Send adds one slide, and ticking autocapture before
        ' Next adds a second, giving Slides = 2.
        Dim folder = Session.Start(m)
        Ui.Run(Sub()
                   Session.Tabs(m).SelectTab("PowerPointViewerTab")
                   m.PowerPoint_SendSlide_btn.PerformClick()
                   m.PPTAutocapture.Checked = True
                   m.PowerPoint_NextSlide_btn.PerformClick()
               End Sub)
        Assert.Equal(2, ZenleRia.wavelevel.Slides)
        SlidesTests.SlideFiles(folder, 1)
        SlidesTests.SlideFiles(folder, 2)
        Session.Stop(m)
    End Sub
End Class
