' A stand-in for the PowerPoint host program (Microsoft.Office.Interop.PowerPoint and Microsoft.Office.Core),
' which is not to be had here; a plain one. CreateObject("PowerPoint.Application") finds it by its ProgId.
' It reads a .pptx package for its slides (the parts ppt/slides/slideN.xml, the title is a slide's first
' a:t text), keeps the show's current slide and shows it in a window of its own (a Form of the class
' screenClass), drawn plainly with the slide's number and title.
Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
        msoTrue = -1
    End Enum
End Namespace

Namespace Microsoft.Office.Interop.PowerPoint
    Public Enum PpSlideShowAdvanceMode
        ppSlideShowManualAdvance = 1
    End Enum
    Public Enum PpSlideShowType
        ppShowTypeSpeaker = 1
        ppShowTypeKiosk = 3
    End Enum
    Public Enum PpEntryEffect
        ppEffectNone = 0
    End Enum

    <System.Runtime.InteropServices.ProgId("PowerPoint.Application")>
    Public Class Application
        Public ReadOnly Presentations As New Presentations
        Public ReadOnly Assistant As New Assistant
        Public ReadOnly Property ActivePresentation As Presentation
            Get
                ' ActivePresentation here is the presentation opened last, whereas PowerPoint
                ' gives the presentation in its active window.
                Return Presentations.Item(Presentations.Count)
            End Get
        End Property
        ''' <summary>
        ''' Quit here only closes the open presentations and the program goes on running, whereas
        ''' PowerPoint's Quit ends the application.
        ''' </summary>
        Public Sub Quit()
            While Presentations.Count > 0
                Presentations.Item(1).Close()
            End While
        End Sub
    End Class

    Public Class Assistant
        Public [On], AssistWithHelp As Boolean
    End Class

    ' The 1-based Count/Item of PowerPoint's collections.
    Public Class Items(Of T)
        Friend ReadOnly List As New List(Of T)
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        ''' <summary>
        ''' Only a number works as Index in this stub, whereas PowerPoint's collections also take a
        ''' name.
        ''' </summary>
        Public Function Item(ByVal Index As Object) As T
            Return List(CInt(Index) - 1)
        End Function
    End Class

    Public Class Presentations
        Inherits Items(Of Presentation)
        ''' <summary>
        ''' ReadOnly, Untitled and WithWindow are ignored and only a .pptx package can be read,
        ''' whereas PowerPoint also opens .ppt files and shows a window when WithWindow is true.
        ''' </summary>
        Public Function Open(ByVal FileName As String, Optional ByVal [ReadOnly] As Core.MsoTriState = 0, Optional ByVal Untitled As Core.MsoTriState = 0, Optional ByVal WithWindow As Core.MsoTriState = -1) As Presentation
            Dim p As New Presentation With {.Owner = Me}
            Using z As New System.IO.Compression.ZipArchive(File.OpenRead(FileName))
                For Each e In z.Entries
                    Dim m = System.Text.RegularExpressions.Regex.Match(e.FullName, "^ppt/slides/slide(\d+)\.xml$")
                    If m.Success Then
                        Dim t = System.Text.RegularExpressions.Regex.Match(New StreamReader(e.Open()).ReadToEnd(), "<a:t>([^<]*)</a:t>")
                        p.Slides.List.Add(New Slide With {.SlideIndex = CInt(m.Groups(1).Value), .Title = System.Net.WebUtility.HtmlDecode(t.Groups(1).Value)})
                    End If
                Next
            End Using
            p.Slides.List.Sort(Function(a, b) a.SlideIndex - b.SlideIndex)
            For i = 1 To p.Slides.Count
                p.Slides.Item(i).SlideIndex = i
            Next
            List.Add(p)
            Return p
        End Function
    End Class

    Public Class Presentation
        Friend Owner As Presentations
        Public ReadOnly Slides As New Slides
        Public ReadOnly SlideShowSettings As New SlideShowSettings With {.Pres = Me}
        Public SlideShowWindow As SlideShowWindow
        Public Sub Close()
            If SlideShowWindow IsNot Nothing Then SlideShowWindow.View.Exit()
            Owner.List.Remove(Me)
        End Sub
    End Class

    Public Class Slides
        Inherits Items(Of Slide)
    End Class

    Public Class Slide
        Public SlideIndex As Integer
        Friend Title As String
        Public ReadOnly SlideShowTransition As New SlideShowTransition
    End Class

    Public Class SlideShowTransition
        ''' <summary>
        ''' EntryEffect is only stored here, whereas PowerPoint plays it when the slide comes on.
        ''' </summary>
        Public EntryEffect As PpEntryEffect
    End Class

    Public Class SlideShowSettings
        Friend Pres As Presentation
        Public ShowWithAnimation, ShowWithNarration, LoopUntilStopped, ShowScrollbar As Core.MsoTriState
        Public AdvanceMode As PpSlideShowAdvanceMode
        Public ShowType As PpSlideShowType
        ' Starts the show on slide 1 in a window of its own and returns that window.
        Public Function Run() As SlideShowWindow
            ' None of the settings above, such as ShowType or LoopUntilStopped, change the show in
            ' this stub, whereas PowerPoint runs the show by them.
            If Pres.SlideShowWindow IsNot Nothing Then Pres.SlideShowWindow.View.Exit()
            Pres.SlideShowWindow = New SlideShowWindow
            Pres.SlideShowWindow.View.Pres = Pres
            Pres.SlideShowWindow.View.Window.Show()
            Return Pres.SlideShowWindow
        End Function
    End Class

    ' Its size and place are in points (72 to the inch, the screen has 96 pixels to the inch).
    Public Class SlideShowWindow
        Public ReadOnly View As New SlideShowView
        Public Property Width As Single
            Get
                Return View.Window.Width * 0.75F
            End Get
            Set(ByVal value As Single)
                View.Window.Width = CInt(value / 0.75F)
            End Set
        End Property
        Public Property Height As Single
            Get
                Return View.Window.Height * 0.75F
            End Get
            Set(ByVal value As Single)
                View.Window.Height = CInt(value / 0.75F)
            End Set
        End Property
        Public Property Left As Single
            Get
                Return View.Window.Left * 0.75F
            End Get
            Set(ByVal value As Single)
                View.Window.Left = CInt(value / 0.75F)
            End Set
        End Property
    End Class

    Public Class SlideShowView
        Friend Pres As Presentation
        Friend Index As Integer = 1
        Friend ReadOnly Window As New screenClass With {.View = Me}
        Public ReadOnly Property Slide As Slide
            Get
                Return Pres.Slides.Item(Index)
            End Get
        End Property
        Public Sub GotoSlide(ByVal Index As Integer, Optional ByVal ResetSlide As Core.MsoTriState = -1)
            Me.Index = Math.Max(1, Math.Min(Index, Pres.Slides.Count))
            Window.Refresh()
        End Sub
        Public Sub First()
            GotoSlide(1)
        End Sub
        Public Sub Last()
            GotoSlide(Pres.Slides.Count)
        End Sub
        Public Sub [Next]()
            GotoSlide(Index + 1)
        End Sub
        Public Sub Previous()
            GotoSlide(Index - 1)
        End Sub
        ' The stand-in's show has no pen drawings to erase.
        Public Sub EraseDrawing()
        End Sub
        Public Sub [Exit]()
            Window.Dispose()
            Pres.SlideShowWindow = Nothing
        End Sub
    End Class

    ' The slide show window: the current slide's number and title on white.
    Friend Class screenClass
        Inherits Form
        Friend View As SlideShowView
        Sub New()
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            Location = Point.Empty
            BackColor = Color.White
            ShowInTaskbar = False
            ResizeRedraw = True
            Text = "PowerPoint Slide Show"
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim s = View.Slide
            e.Graphics.DrawString("Slide " & s.SlideIndex, Font, Brushes.Gray, 8, 8)
            e.Graphics.DrawString(s.Title, New Font(Font.FontFamily, 24), Brushes.Black, ClientRectangle, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
        End Sub
    End Class
End Namespace
