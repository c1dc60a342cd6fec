''' <summary>S12: shapes and text drawn on the whiteboard are kept, saved, cleared and sent.</summary>
Public Class WhiteboardTests
    ''' <summary>
    ''' Drag clicks the tool, then the colour, then invokes the form's private mouse handlers by
    ''' reflection: Down at (x1,y1), then Up at (x2,y2). No MouseMove is sent, so each shape is
    ''' built from those two points only; text uses the same point twice.
    ''' </summary>
    Private Shared Sub Drag(m As Mainscreen, tool As Button, colour As Button, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        tool.PerformClick()
        colour.PerformClick()
        For Each h In {"whiteboard_MouseDown", "whiteboard_MouseUp"}
            Dim p = If(h.EndsWith("Down"), New Point(x1, y1), New Point(x2, y2))
            ' GetMethod gives Nothing if a handler is renamed or made public, and Invoke then
            ' throws.
            GetType(Mainscreen).GetMethod(h, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(m, {m.whiteboard, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
        Next
    End Sub

    ''' <summary>
    ''' SaveAs sets Ui.FileName so the message-box answerer types the path into the save dialog and
    ''' accepts it. Copying into a new Bitmap lets the file be released when b is disposed, so the
    ''' next call can delete it.
    ''' </summary>
    Private Shared Function SaveAs(m As Mainscreen) As Bitmap
        Dim path = "/tmp/zenleria-tests/board.jpg"
        ' Deleting first means a save that never happens makes the Bitmap load fail, instead of
        ' reading an older board.
        File.Delete(path)
        Ui.FileName = path
        m.whiteboard_saveas_btn.PerformClick()
        Using b As New Bitmap(path)
            Return New Bitmap(b)
        End Using
    End Function

    <Fact>
    Public Sub BoxLineAndTextAreSavedClearedByNewAndSent()
        Dim m = StartupTests.Main()
        Dim folder = Session.Start(m)
        Ui.Run(Sub()
                   m.Whiteboard_btn.PerformClick()
                   Cursor.Position = Point.Empty ' Xvfb's pointer rests over the board, whose entry locks the tools
               End Sub)
        Ui.Wait(0.5)
        Ui.Run(Sub()
                   ' The box runs from (20,20) to (120,80). (20,50) lies on its left edge and
                   ' (70,80) on its bottom edge, while (70,50) inside stays white. The blue line
                   ' lies at y=30 from x=150 to 300, so it covers (220,30).
                   m.WhiteBoard_PenWidth_slider.Value = 5
                   Drag(m, m.Whiteboard_Box_btn, m.whiteboard_red_btn, 20, 20, 120, 80)
                   Drag(m, m.WhiteBoard_line_btn, m.whiteboard_blue_btn, 150, 30, 300, 30)
                   m.Whiteboard_fontsize_dropdown.SelectedItem = "48"
                   m.WhiteBoardTextEntryBox_tbox.Text = "WWW"
                   Drag(m, m.Whiteboard_text_btn, m.whiteboard_green_btn, 40, 150, 40, 150)
                   Dim saved = SaveAs(m)
                   Assert.True(SlidesTests.Near(saved.GetPixel(20, 50), Color.Red))
                   Assert.True(SlidesTests.Near(saved.GetPixel(70, 80), Color.Red))
                   Assert.True(SlidesTests.Near(saved.GetPixel(70, 50), Color.White))
                   Assert.True(SlidesTests.Near(saved.GetPixel(220, 30), Color.Blue))
                   ' Glyph pixels are not at fixed spots, so the test scans x 40..189 and y
                   ' 150..209 for any green pixel.
                   Assert.Contains(Enumerable.Range(150, 60).SelectMany(Function(y) Enumerable.Range(40, 150).Select(Function(x) saved.GetPixel(x, y))), Function(c) SlidesTests.Near(c, Color.Green))
                   ' The capture is clicked before Whitebord_new. That is why slide 1 still shows
                   ' the blue line at (220,30), while the cleared save is white there.
                   m.whiteboard_capture_button.PerformClick()
                   m.Whitebord_new.PerformClick()
                   Dim cleared = SaveAs(m)
                   Assert.True(SlidesTests.Near(cleared.GetPixel(20, 50), Color.White))
                   Assert.True(SlidesTests.Near(cleared.GetPixel(220, 30), Color.White))
               End Sub)
        Assert.Equal(1, ZenleRia.wavelevel.Slides)
        Assert.True(SlidesTests.Near(SlidesTests.SlideFiles(folder, 1).GetPixel(220, 30), Color.Blue))
        Session.Stop(m)
    End Sub
End Class
