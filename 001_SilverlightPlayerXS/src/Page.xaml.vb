Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Net
Imports System.Windows
Imports System.Windows.Browser
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Shapes
Imports System.Xml
Imports System.Text
Imports System.Net.NetworkInformation
Imports System.Xml.Serialization
Imports System.Windows.Threading
Imports System.Windows.Media.Imaging

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Page
    Inherits System.Windows.Controls.UserControl

    Public days As Integer
    Public hours As Integer
    Public minutes As Integer
    Public seconds As Integer
    Public milliseconds As Integer
    Public totalseconds As Integer
    Public h As Integer
    Public s As Integer
    Public m As Integer
    Public temp As Double
    Public temph As Double
    Public tempw As Double
    Public splugsizewidth As Integer
    Public daysjump As Integer
    Public hoursjump As Integer
    Public minutesjump As Integer
    Public secondsjump As Integer
    Public millisecondsjump As Integer
    Public IschangingPosition As Integer
    Public CurrentPosition As TimeSpan
    Public LastCurrentPosition As TimeSpan
    Public RemoveLoaderPosition As TimeSpan
    Public FirstSlideTime As TimeSpan
    Public SecondSlideTime As TimeSpan
    Public ThirdSlideTime As TimeSpan
    Public FirstSlideTimeAsSeconds As Integer
    Public SecondSlideTimeAsSeconds As Integer
    Public ThirdSlideTimeAsSeconds As Integer
    Public FirstSlideURL As String
    Public SecondSlideURL As String
    Public ThirdSlideURL As String
    Public FirstSlideIndex As Integer
    Public SecondSlideIndex As Integer
    Public ThirdSlideIndex As Integer
    Public TripleSlideCountDown As Integer
    Public MediaPlayerPosition As String
    Public MediaPlayerPositionInSeconds As Integer
    Public LastDisplayedSlideURL As String
    Public CheckCurrentPositionCounter As Integer
    Public Rewindvar As TimeSpan
    Public SlidePosition As TimeSpan
    Public PositionAdjustIndicatorValue As TimeSpan
    Public NewMediaPlayerPosition As TimeSpan
    Public slidermousepoint As Point
    Public silverlightplayerpassword As String
    Public DisplayCaptions As Integer
    Public NewTimelinePosition As Integer
    Public Spacer1 As String
    Public Spacer2 As String
    Public TriggerPositionValueAdjust As Integer
    Public streamlink As Uri
    Public slidelink As Uri
    Public os As String
    Public JumpStartPlayBack As Integer
    Public markercoll As TimelineMarkerCollection
    Public markerurl As TimelineMarkerCollection
    Public loadslidestring As String
    Public replaceslidestring As String
    Public marker As String
    Public markercollection As String
    Public timestring As String
    Public a() As String
    Public CaptionColor As String
    Public startingmarker As Integer
    Public myDispatcherTimer As New DispatcherTimer
    Public myScreenSizerTimer As DispatcherTimer
    Public WebcastStatus As New DispatcherTimer
    Public myDispatcherTimerSlider As New DispatcherTimer
    Public WebcastHasStopped As New DispatcherTimer
    Public ShowLoadingLogo As New DispatcherTimer
    Public xmlData As String
    Public output As StringBuilder
    Public settings As New XmlReaderSettings
    Public reader As XmlReader
    Public tempxml As String
    Public xmlClient As WebClient
    Public startmarkerxmlvalue As String
    Public silverlightskin As String
    Public convertcolor As Color
    Public ConvertedColor As Color
    Public BackFillBrush As SolidColorBrush
    Public profileformat As String
    Public twoColorLGB As LinearGradientBrush
    Public ColorString As String
    Public varhassizedup As Integer
    Public IsCaptioning As Integer
    Public IsVideoDesktop As Integer
    Public IsAudioDesktop As Integer
    Public isaudioonly As Integer
    Public isLocal As Integer
    Public isPaused As Integer
    Public isMuted As Integer
    Public DisplayState As String
    Public EnabledInterfaceButtons As Integer
    Public IsFullScreen As Integer
    Public MousePoint As Point
    Public DisplayMode As String
    Public parsedcaption1 As String
    Public parsedcaption As String
    Public lastLoadThumbnailName As String
    Public HasSelectedaThumbnailSlide As Integer
    Public isDisplayingThumbs As Integer
    Public hasloadedThumbs As Integer
    Public thumbslidejumpoverride As Object
    Public x_thumb As Integer
    Public bi As BitmapImage
    Public Imagei As Image
    Public thumb_source As Uri
    Public thumb_image As BitmapImage
    Public rect_thumbnail As Rectangle
    Public rectThumbBrush As ImageBrush
    Public totalthumbnails As Integer
    Public thumbnailname As String
    Public thumbnail_link As Uri
    Public thumbnailsplitarray() As String
    Public directthumbnailsplitarray() As String
    Public livethumbnailarray(999) As String
    Public livethumbnailcounter As Integer
    Public thumbnailscrollratio As Integer
    Public thumbnailfoldercheck As String
    Public splashslide As Integer
    Public EnableCustomStartSlide As Integer
    Public isInThumbnailViewer As Integer
    Public followthumbnail As String
    Public IsAutoTaggingThumbnail As Integer
    Public MouseisWithinViewer As Boolean
    Public usewebcaptionsurl As String
    Public webcaptionURL As Uri
    Public autocaptionon As Integer
    Public oldHeight As Double
    Public oldWidth As Double
    Public videoratio As Double
    Public LargeScreenOffset As Integer
    Public deliverymode As Object
    Public subfolder As String
    Public folder As String
    Public rotateangle As Integer
    Public rotateang As Object = New RotateTransform()
    Public ititle As String
    Public idate As String
    Public iPresenter As String
    Public iemail As String

    Friend WithEvents MUser As System.Windows.Controls.UserControl

    Friend WithEvents LayoutRoot As System.Windows.Controls.Grid

    Friend WithEvents mainScale As System.Windows.Media.ScaleTransform

    Friend WithEvents MCanvas As System.Windows.Controls.Canvas

    Friend WithEvents CanvasBorder As System.Windows.Shapes.Rectangle

    Friend WithEvents mplayer_border As System.Windows.Controls.Border

    Friend WithEvents mplayer_stack As System.Windows.Controls.StackPanel

    Friend WithEvents mediaplayer As System.Windows.Controls.MediaElement

    Friend WithEvents videoloader As System.Windows.Controls.Image

    Friend WithEvents audioonly As System.Windows.Controls.Image

    Friend WithEvents Caption As System.Windows.Controls.TextBlock

    Friend WithEvents SlidesStackPanel As System.Windows.Controls.StackPanel

    Friend WithEvents mySlideFader As System.Windows.Media.Animation.Storyboard

    Friend WithEvents slideborder As System.Windows.Controls.Border

    Friend WithEvents slides As System.Windows.Controls.Image

    Friend WithEvents transportbox As System.Windows.Shapes.Rectangle

    Friend WithEvents volumebox As System.Windows.Shapes.Rectangle

    Friend WithEvents PosSliderBox As System.Windows.Shapes.Rectangle

    Friend WithEvents CompleteTransportBackground As System.Windows.Shapes.Rectangle

    Friend WithEvents TransportStackPanel As System.Windows.Controls.StackPanel

    Friend WithEvents pause_btn As System.Windows.Controls.Image

    Friend WithEvents play_btn As System.Windows.Controls.Image

    Friend WithEvents Posadjust As System.Windows.Controls.Slider

    Friend WithEvents PositionIndicator As System.Windows.Controls.TextBlock

    Friend WithEvents slideviewer_btn As System.Windows.Controls.Image

    Friend WithEvents chat_btn As System.Windows.Controls.Image

    Friend WithEvents details_btn As System.Windows.Controls.Image

    Friend WithEvents help_btn As System.Windows.Controls.Image

    Friend WithEvents caption_btn As System.Windows.Controls.Image

    Friend WithEvents mute_btn As System.Windows.Controls.Image

    Friend WithEvents Voladjust As System.Windows.Controls.Slider

    Friend WithEvents ViewsPanel As System.Windows.Controls.StackPanel

    Friend WithEvents default_btn As System.Windows.Controls.Image

    Friend WithEvents split_btn As System.Windows.Controls.Image

    Friend WithEvents videonly_btn As System.Windows.Controls.Image

    Friend WithEvents slidesonly_btn As System.Windows.Controls.Image

    Friend WithEvents fullscreen_btn As System.Windows.Controls.Image

    Friend WithEvents CaptionsBackgroundPanel As System.Windows.Shapes.Rectangle

    Friend WithEvents CaptionsStackPanel As System.Windows.Controls.StackPanel

    Friend WithEvents whitecaptions_btn As System.Windows.Controls.Image

    Friend WithEvents blackcaptions_btn As System.Windows.Controls.Image

    Friend WithEvents nocaptions_btn As System.Windows.Controls.Image

    Friend WithEvents ThumbnailBorder As System.Windows.Controls.Border

    Friend WithEvents ThumbnailScrollBar As System.Windows.Controls.Primitives.ScrollBar

    Friend WithEvents Thumbnailstackpanel As System.Windows.Controls.StackPanel

    Friend WithEvents myThumnailsSlideFader As System.Windows.Media.Animation.Storyboard

    Friend WithEvents thumb_left_btn As System.Windows.Controls.Image

    Friend WithEvents ThumbnailsViewer As System.Windows.Controls.ListBox

    Friend WithEvents thumb_right_btn As System.Windows.Controls.Image

    Friend WithEvents LoaderBorder As System.Windows.Controls.Border

    Friend WithEvents Loader As System.Windows.Controls.StackPanel

    Friend WithEvents LoadingText As System.Windows.Controls.TextBlock

    Friend WithEvents BufferProgressBar As System.Windows.Controls.ProgressBar

    Friend WithEvents InfoBorder As System.Windows.Controls.Border

    Friend WithEvents InfoStack As System.Windows.Controls.StackPanel

    Friend WithEvents InfoTextBox As System.Windows.Controls.TextBlock

    Friend WithEvents HelpStack As System.Windows.Controls.StackPanel

    Private _contentLoaded As Boolean

    Private Sub mediaplayer_MarkerReached(ByVal sender As Object, ByVal e As System.Windows.Media.TimelineMarkerRoutedEventArgs)
        Try 'tag to see if the value is empty then exit sub if so
            ' Empty or one-character marker text carries nothing to act on.
            If Len(e.Marker.Text) <= 1 Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        'this is the code to load the url that is in the caption to the next window.
        If (e.Marker.Text.Contains("http://") Or e.Marker.Text.Contains("https://")) And (e.Marker.Type.ToString <> "CAPTION" Or e.Marker.Type.ToString <> "caption") Then
            ' There is no Exit Sub after opening the window. A marker whose text holds a URL still
            ' goes on to the slide or caption checks below.
            Try
                'open a new window and load the url based on the caption
                loadslidestring = e.Marker.Text.ToString
                HtmlPage.Window.Navigate(New Uri(loadslidestring, UriKind.RelativeOrAbsolute), "_newWindow",
                    "toolbar=0, menubar=0, resizable=1, scrollbars=1, width=800, height=600")
            Catch
            End Try
        End If


        'this parses the slide file name and loads a slide based on the position in the slide path, file naming is very important here
        'if you need to change the file naming convention make sure you pay attention to this code and change this code to match the file
        'naming convention.  Right now the naming convention is S000x, where x is a wildcard for any integer from 0 to 9 zero-padded for 1 to 9
        'S001, S002 .....  S999
        If e.Marker.Text.Contains("slides") Then
            ' Any failure in the slide handling is swallowed here, and control still reaches the
            ' Exit Sub below.
            Try
            Try
                ' In videodesktop mode, slide markers are dropped entirely, including the
                ' thumbnail follow below.
                If DisplayMode = "videodesktop" Or DisplayMode = "videodesktop" Then
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            'grab the url from the marker
            loadslidestring = e.Marker.Text.ToString
            'first see if the stream the user is watching is a local file, if not skip over the local file sub
            replaceslidestring = loadslidestring.Replace(".htm", ".jpg")
            ' deliverymode is an Object, so this comparison with a string is resolved at run time.
            If isLocal = 1 Or deliverymode = "ondemand" Then
                Try
                    ' The slide is only swapped when its path differs from lastLoadThumbnailName
                    ' and TripleSlideCountDown is 0.
                    If replaceslidestring <> lastLoadThumbnailName And TripleSlideCountDown = 0 Then
                        'this loads the slide like normal
                        slidelink = New Uri(replaceslidestring, UriKind.RelativeOrAbsolute)

                        'create an image src based on the url in the slides marker track
                        slides.Source = New BitmapImage(New Uri(slidelink.ToString, UriKind.Relative))
                        HasSelectedaThumbnailSlide = 1
                        'play the fading storyboard to fade the image in
                        mySlideFader.Begin()
                    End If
                Catch
                End Try
            Else
                'this loads the slide to the on screen logo thumbnail
                Try
                    'parse thumbnail name 
                    thumbnailsplitarray = replaceslidestring.Split(New [Char]() {"="c})
                    directthumbnailsplitarray = replaceslidestring.Split(New [Char]() {"/"c})
                    'build the slide link to the new slide
                    slidelink = New Uri(thumbnailsplitarray(1) & "/" & thumbnailsplitarray(2) & "/slides/" & directthumbnailsplitarray(1), UriKind.RelativeOrAbsolute)
                    'Change the slide image to the new image
                    slides.Source = New BitmapImage(New Uri(slidelink.ToString, UriKind.Relative))
                    'play the fading storyboard to fade the image in
                    mySlideFader.Begin()
                    'this loads the thumbnail in the side thumbnail viewer
                    Try
                    If thumbnailfoldercheck = "" Then
                        thumbnailfoldercheck = thumbnailsplitarray(2)
                    End If
                    ' The third '=' part names the current thumbnail folder. When it changes, the
                    ' thumbnail list restarts: the list is cleared, the default slide image
                    ' replaces the one just set, and the counter returns to 0.
                    If thumbnailsplitarray(2) <> thumbnailfoldercheck And thumbnailfoldercheck <> "" Then
                        'create a new folder for thumbnail images to load
                        ThumbnailsViewer.Items.Clear() 'clear existing thumbnails
                        ' The counter is reset to 0 just below, so new live entries are written
                        ' from the first slot again.
                        livethumbnailarray.Initialize()

                        slides.Source = New BitmapImage(New Uri("/SilverlightPlayerXS;component/images/slideboxdefault.png".ToString(), UriKind.Relative))
                        livethumbnailcounter = 0
                        ' Clearing the check lets the next marker adopt the new folder as current,
                        ' through the empty test above.
                        thumbnailfoldercheck = ""
                    Else
                        thumbnailfoldercheck = thumbnailsplitarray(2)
                    End If
                    Catch
                End Try
                Catch
                    End Try
                ' This is reached only when the stream is neither local nor on demand. Each live
                ' slide is also added as a thumbnail.
                If deliverymode = "live" Then
                    'create a new bitmap and make the source of the bitmap the old slide image
                    Try
                    thumb_image = New BitmapImage()
                    thumb_image.UriSource = slidelink
                    ' The array slot is written before the rectangle is built. If this throws, the
                    ' rest of this Try is skipped.
                    livethumbnailarray(livethumbnailcounter) = slidelink.ToString
                    livethumbnailcounter = livethumbnailcounter + 1
                    'create a new rectangle to hold the bitmap
                    rect_thumbnail = New Rectangle()
                    'create a new brush to hold the bitmap
                    rectThumbBrush = New ImageBrush()
                    'set the new brushe's (rectThumbBrush) bitmap to the new bitmap
                    rectThumbBrush.ImageSource = thumb_image
                    'set the rectangles (rect_thumbnail) background to the new brush
                    rect_thumbnail.Fill = rectThumbBrush
                    rect_thumbnail.Stretch = Stretch.Fill
                    ' The rectangle ignores the mouse, so clicks go to the list item that holds it
                    ' and still change the selection.
                    rect_thumbnail.IsHitTestVisible = False
                    ' 180 by 135 is a 4:3 box, since 180 / 135 = 4 / 3.
                    rect_thumbnail.Width = 180
                    rect_thumbnail.Height = 135
                    rect_thumbnail.RadiusX = 7
                    rect_thumbnail.RadiusY = 7
                    Catch
                    End Try
                    Try
                    'add the rectangle to the stack
                    ThumbnailsViewer.Items.Add(rect_thumbnail)
                    ' The layout is updated first so the new item has a container before
                    ' ScrollIntoView moves the list to it. Count - 1 is always the item just
                    ' added.
                    ThumbnailsViewer.UpdateLayout()
                    ThumbnailsViewer.ScrollIntoView(ThumbnailsViewer.Items.Item(ThumbnailsViewer.Items.Count - 1))
                    Catch
                    End Try
                End If

            End If
            Try
                ' The viewer only follows playback for local or on-demand streams, and only while
                ' the mouse is outside it, so a user browsing the thumbnails does not have the
                ' selection moved under them.
                If (isLocal = 1 Or deliverymode = "ondemand") And MouseisWithinViewer = False Then

                    ' Mid is 1-based, so a start of Length - 7 takes the last eight characters,
                    ' and the oversized length just runs to the end. For example,
                    ' "slides/S012.htm" has length 15, so this yields "S012.htm", which becomes
                    ' "012" below. Text shorter than eight characters makes the start less than 1,
                    ' which throws into the Catch, so the viewer selection is left unchanged.
                    followthumbnail = Mid(e.Marker.Text, e.Marker.Text.Length - 7, e.Marker.Text.ToString.Length - 4)
                    'use regular expressions to remove any non-numeric characters from the resulting string
                    followthumbnail = System.Text.RegularExpressions.Regex.Replace(followthumbnail, "[^0-9]", "")
                    'set the thumbnail variable to that new value, it should be a 1 or two digit number
                    'isAutoTaggingThumbnail is declared as a global variable and is checked when the user changes index within the thumbnail selector 
                    'as 1= direct selector click and 0 = program change of index selected
                    IsAutoTaggingThumbnail = 1
                    'change the index of the thumbnail viewer to the value of the variable followthumbnail
                    ThumbnailsViewer.SelectedIndex = followthumbnail - 1
                    ' The flag is 1 only while this programmatic selection change runs, so later
                    ' changes read 0.
                    IsAutoTaggingThumbnail = 0
                End If
            Catch
            End Try
            Catch
            End Try
            ' Slide markers never reach the caption code.
            Exit Sub
        End If

        'call to the code to parse and see if the caption content is a slide

        Try 'try to see if the captions or slides are turned on, otherwise surpress them

            ' Captions show only when DisplayCaptions is 1 and the marker type is exactly
            ' "CAPTION" or "caption". Any other casing is ignored.
            If DisplayCaptions = 1 And (e.Marker.Type.ToString = "CAPTION" Or e.Marker.Type.ToString = "caption") Then

                'first make sure that the caption is not a slide header
                If Parser(e.Marker.Text.ToString) Then
                    Exit Sub
                Else
                    parsedcaption1 = e.Marker.Text.ToString
                    parsedcaption = parsedcaption1.Replace("&nbsp", "")
                    Caption.Text = parsedcaption
                End If
            End If
        Catch
        End Try
    End Sub
#Region "Check If String Is Number"
    ''' <summary>
    ''' Only FormatException is caught here. Null or out-of-range input raises another exception,
    ''' which the caller's Try swallows, so the caption is skipped.
    ''' </summary>
    Private Function Parser(ByVal str As String) As Boolean
        Try
            Double.Parse(str)
            Return True
        Catch e As FormatException
            Return False
        End Try
    End Function
#End Region


#Region "Resize The Click Capture Rectangle"
    Public Sub BrowserHost_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
#End Region

End Class
