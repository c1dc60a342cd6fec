Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Effects
Imports System.Windows.Documents
Imports System.Windows.Ink
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Imaging
Imports System.Windows.Controls.Primitives
Imports System.Windows.Resources
Imports System.Net
Imports System.Xml
Imports System.Windows.Threading
Imports System.Windows.Browser
Imports System.ComponentModel
Imports System.Windows.Interop

Partial Public Class Page
    Inherits System.Windows.Controls.UserControl
#Region "XmlDownloadCompleteEvent"

    ''' <summary>
    ''' The main thread starts here when data is brought into the xml. It parses the xml data.
    ''' </summary>
    Public Sub XMLFileLoaded(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)
        'Bring the loading text block to the foreground
        Try

            LoadingText.Visibility = Windows.Visibility.Visible
            LoadingText.Text = "Connecting to Webcast."

            'This code executes when the xml data has been retrieved.

            'assigning the xml data to a global variable so it can be used outside this sub.
            xmlData = e.Result
            'Define the stringbuilder object to hold the xml tree
            output = New StringBuilder()
            'IgnoreWhiteSpace is an xmlReader property.
            settings.IgnoreWhitespace = True
            'Creating the xml reader object. The xml reader has to read from this global reader or else it is empty.
            'In this case, if you create a new xml reader object, it is empty.
            reader = XmlReader.Create(New StringReader(e.Result))
            ' The reader is forward-only, so every tag below must appear in the file in the same
            ' order it is read here. A tag that appears earlier than expected is skipped.
            reader.MoveToContent()
            'Each value is read in document order with reader.ReadToFollowing("tag").
            ' If a tag is missing or its value is invalid, the value falls back to a default.
            ' In this code, the rule is 1 = "TRUE" or "YES" and anything else is "FALSE" or "NO"
            ' SILVERLIGHT XML CODE STARTS HERE


            reader.ReadToFollowing("silverlight")
            ' When ReadToFollowing finds no such tag, the reader ends up at the end of the
            ' document and ReadInnerXml returns an empty string. Every tag read after that then
            ' comes back empty too. The Catch defaults only run when a value fails to convert.
            tempxml = reader.ReadInnerXml().Trim()

            Try
                ' this is the code for custom skinning
                reader.ReadToFollowing("silverlightskin")
                silverlightskin = reader.ReadInnerXml().Trim()
                Try
                    ' The skin value is stored without "#". A value of one character or less falls
                    ' back to black. For example, "1A2B3C" becomes "#1A2B3C".
                    If Len(silverlightskin) > 1 Then
                        silverlightskin = "#" & silverlightskin
                    Else
                        silverlightskin = "#000000"
                    End If

                    ' Substring(1) strips the "#" again before parsing. A value shorter than six
                    ' hex digits, or one that is not hex, throws here, the inner Catch swallows
                    ' it, and the default skin stays in place.
                    ConvertedColor = ConvertColorCode(silverlightskin.Substring(1))
                    BackFillBrush = New SolidColorBrush(ConvertedColor)
                    'Clear background around parent control to eliminate outlines 
                    CanvasBorder.Fill = BackFillBrush
                    ' Change all black buttonbackground and white background elements on the player
                    MCanvas.Background = New SolidColorBrush(ConvertedColor)
                    ThumbnailScrollBar.Background = New SolidColorBrush(ConvertedColor)
                    Thumbnailstackpanel.Background = BackFillBrush
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try


            Try
                reader.ReadToFollowing("startmarker")
                startmarkerxmlvalue = reader.ReadInnerXml().Trim()

            Catch ex As Exception
                startmarkerxmlvalue = 0
            End Try
            Try
                reader.ReadToFollowing("lastmarker")
                totalthumbnails = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                totalthumbnails = 0
            End Try
            Try
                reader.ReadToFollowing("splashslide")
                splashslide = reader.ReadInnerXml().Trim()


            Catch ex As Exception
                splashslide = 1
            End Try
            Try
                reader.ReadToFollowing("profileformat")
                profileformat = reader.ReadInnerXml().Trim()

            Catch ex As Exception
                profileformat = "VIDEO"
            End Try
            Try
                reader.ReadToFollowing("thumbnailname")
                thumbnailname = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                thumbnailname = ""
            End Try
            Try
                reader.ReadToFollowing("deliverymode")
                deliverymode = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                deliverymode = "live"

            End Try
            Try
                reader.ReadToFollowing("enabledsilverlightbuttons")
                EnabledInterfaceButtons = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                EnabledInterfaceButtons = 1
            End Try
            Try
                reader.ReadToFollowing("captions")
                IsCaptioning = reader.ReadInnerXml().Trim()

            Catch ex As Exception
                IsCaptioning = 0
            End Try
            Try
                reader.ReadToFollowing("usewebcaptions")
                usewebcaptionsurl = CInt(reader.ReadInnerXml().Trim())
            Catch ex As Exception
                usewebcaptionsurl = 0
            End Try

            Try
                Dim tempcaptionurl As String
                reader.ReadToFollowing("webcaptionurl")
                tempcaptionurl = reader.ReadInnerXml().Trim()
                ' If the caption URL cannot be built, web captions are switched off, so no later
                ' step navigates to an unset Uri.
                webcaptionURL = New System.Uri(tempcaptionurl, UriKind.RelativeOrAbsolute)
            Catch ex As Exception
                usewebcaptionsurl = 0
            End Try


            Try
                reader.ReadToFollowing("SAutoCaptionOn")
                autocaptionon = reader.ReadInnerXml().Trim()

            Catch ex As Exception
                autocaptionon = 1
            End Try
            ' Adding code for custom start slide
            Try
                reader.ReadToFollowing("enablecustomstartslide")
                EnableCustomStartSlide = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                EnableCustomStartSlide = 0
            End Try

            Try
                reader.ReadToFollowing("title")
                ititle = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                ititle = ""
            End Try

            Try
                reader.ReadToFollowing("date")
                idate = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                idate = ""
            End Try

            Try
                ' subfolder must come before folder in the file, because ReadToFollowing only
                ' moves forward and needs an exact name match.
                reader.ReadToFollowing("subfolder")
                subfolder = reader.ReadInnerXml().Trim()
            Catch ex As Exception

            End Try

            Try
                reader.ReadToFollowing("folder")
                folder = reader.ReadInnerXml().Trim()
            Catch ex As Exception

            End Try

            Try
                reader.ReadToFollowing("email")
                iemail = reader.ReadInnerXml().Trim()
            Catch ex As Exception
                iemail = ""
            End Try

            Try
                reader.ReadToFollowing("password")
                silverlightplayerpassword = reader.ReadInnerXml().Trim()

            Catch ex As Exception
                silverlightplayerpassword = "0"
            End Try

            ' This stays 0 unless the outer Catch below switches to the local fallback.
            isLocal = 0
            Try
                InfoTextBox.TextAlignment = TextAlignment.Center
                InfoTextBox.Text = ititle + Environment.NewLine + idate + Environment.NewLine + iemail + Environment.NewLine
            Catch ex As Exception

            End Try

            Try
                EnableInterfaceButtonState(EnabledInterfaceButtons)
            Catch ex As Exception
            End Try
            'Dispose xmlreader obj
            reader.Close()

            Try
                If autocaptionon = 1 Then
                    If usewebcaptionsurl = 1 Then
                        ' This opens the caption page in a separate browser window instead of
                        ' drawing captions inside the player.
                        HtmlPage.Window.Navigate(New Uri(webcaptionURL.ToString(), UriKind.RelativeOrAbsolute), "_newWindow", "toolbar=1, menubar=1, resizable=1, scrollbars=1, width=700, height=500")


                    Else
                        DisplayCaptions = 1
                        CaptionColor = "Black"
                        Dim myForeGroundBrush As New SolidColorBrush(Colors.White)
                        Dim myBackFillBrush As New SolidColorBrush(Colors.Black)
                        Caption.Foreground = myForeGroundBrush
                        CaptionColor = "White"

                    End If
                End If

            Catch ex As Exception
            End Try

            Try
                ' Load webcast video feed into player

                isLocal = 0

                'existing code for online streaming from a webcast
                streamlink = New Uri(tempxml, UriKind.RelativeOrAbsolute)


                mediaplayer.Source = (streamlink)
                mediaplayer.Play()

            Catch ex As Exception
            End Try

            If (mediaplayer.CanSeek = True) Then

                ' Enable the slider adjusting the position
                Posadjust.IsEnabled = True
            End If

        Catch ex As Exception
            ' Load local video feed when there is an error on the video in the live.
            isLocal = 1
            ' Setting "local" keeps the live and on-demand slide logic and the stall watcher below
            ' from running.
            deliverymode = "local"

            Loader.Visibility = Windows.Visibility.Visible
            LoaderBorder.Visibility = Windows.Visibility.Visible
            mediaplayer.AutoPlay = True
            streamlink = New Uri("stream_001.wmv", UriKind.RelativeOrAbsolute)
            mediaplayer.BufferingTime = CurrentPosition
            mediaplayer.Play()
            ' AutoPlay is True, so the new source starts once it opens even though Play was called
            ' before Source was set.
            mediaplayer.Source = (streamlink)
            mediaplayer.Play()
            ' Enable the slider adjusting the position
            Posadjust.IsEnabled = True
        End Try


        Try
            ' load the thumbnail viewer scroll bar
            If isLocal = 1 Or deliverymode = "local" Then
                Try
                    ' This calls a page-side JavaScript constructor by name. If the page does not
                    ' define it, the error is ignored.
                    HtmlPage.Window.CreateInstance("localthumbnail_id")

                Catch excp As Exception
                End Try

            End If

        Catch ex As Exception
        End Try
        ' Show the chosen start slide for on demand webcasts. Only do this when the thumbnail count is not empty
        Try
            ' Example: thumbnailname "slide" with splashslide 3 loads "slides/slide3.jpg".
            If deliverymode = "ondemand" And totalthumbnails > 0 And splashslide <> 0 Then

                Dim source As New System.Uri("slides/" & thumbnailname & CStr(splashslide).ToString & ".jpg", UriKind.Relative)
                Dim imgsource As New BitmapImage(source)
                slides.Source = imgsource


            End If

        Catch ex As Exception
        End Try
        'Set the default start slide for live webcasts when the custom start slide is on.
        Try
            ' This runs after the splash-slide step, so when the custom start slide is on it
            ' replaces any chosen thumbnail.
            If deliverymode = "live" And EnableCustomStartSlide = 1 Then

                slides.Source = New BitmapImage(New Uri("videosplashscreen.jpg", UriKind.Relative))
            End If
        Catch ex As Exception
        End Try
        Try
            If deliverymode = "ondemand" And EnableCustomStartSlide = 1 Then

                ' if the custom start slide is yes or 1, then set the startslide to required default videosplashscreen.jpg
                ' Otherwise allow the status of choice of thumbnail to determine the start slide post
                slides.Source = New BitmapImage(New Uri("videosplashscreen.jpg", UriKind.Relative))
            End If
        Catch ex As Exception
        End Try


        'check if it is a local or webcast stream
        ' if webcast is live then turn on timers to watch if webcast has started, stopped or changed location etc.
        Try
            If isLocal = 0 Then
                LoaderBorder.Visibility = Windows.Visibility.Visible
                Loader.Visibility = Windows.Visibility.Visible

                ' Only streamed webcasts need the buffering display. The local branch stops both
                ' timers.
                WebcastStatus.Start()

                If deliverymode = "live" And isLocal = 0 Then
                    ' The stall watcher runs only for live streams, because on-demand and local
                    ' playback can pause legitimately.
                    WebcastHasStopped.Start()
                End If


            Else
                LoaderBorder.Visibility = Windows.Visibility.Collapsed
                Loader.Visibility = Windows.Visibility.Collapsed
                WebcastStatus.Stop()
                WebcastHasStopped.Stop()
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Expects at least six hex digits, RRGGBB, with no "#". Characters after the sixth are
    ''' ignored. Alpha is always 255, so e.g. "1A2B3C" gives A=255, R=26, G=43, B=60.
    ''' </summary>
    Public Function ConvertColorCode(ByVal convertcolor As String) As Object
        Dim initialalpha As System.Byte = Convert.ToByte("FF", 16)
        Dim initialred As System.Byte = Convert.ToByte(convertcolor.Substring(0, 2), 16)
        Dim initialgreen As System.Byte = Convert.ToByte(convertcolor.Substring(2, 2), 16)
        Dim initialblue As System.Byte = Convert.ToByte(convertcolor.Substring(4, 2), 16)
        Return Color.FromArgb(initialalpha, initialred, initialgreen, initialblue)
    End Function


#End Region
#Region "XmlReadCompleteEvent"
    ''' <summary>
    ''' XMLFileReadCompleted is never called in this program but it is here to show how to use the OpenReadAsync event.
    ''' It is generally used when large amounts of xml data are being read into the program.
    ''' </summary>
    Public Sub XMLFileReadCompleted(ByVal sender As Object, ByVal e As System.Net.OpenReadCompletedEventArgs)

        'Don't use this sub. This method is only here to show that you can use the OpenReadAsync method to access
        'large amounts of xml data. This section is an alternative to the sub XMLfileloaded to read the xml code into the program.

    End Sub

#End Region
    Public Function GetPosition(ByVal relativeTo As UIElement) As System.Windows.Point

    End Function
    ''' <summary>
    ''' This starts the timer that runs and calculates the current position. 
    ''' </summary>
    Public Sub StartTimer(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)

        Try
            ' 1000 ms means the tick runs once a second.
            myDispatcherTimer.Interval = New TimeSpan(0, 0, 0, 0, 1000)
            ' Each call adds another Tick handler. If StartTimer runs more than once, the handler
            ' runs once per call every second.
            AddHandler myDispatcherTimer.Tick, AddressOf MyDispatcherTimer_Tick
            myDispatcherTimer.Start()
        Catch ex As Exception
        End Try


        Try
            myDispatcherTimerSlider.Interval = New TimeSpan(0, 0, 0, 0, 1000)
            AddHandler myDispatcherTimerSlider.Tick, AddressOf MyDispatcherTimerSlider_Tick
            myDispatcherTimerSlider.Start()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MyDispatcherTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        TimerTick()
    End Sub

    ''' <summary>
    ''' After a press on the position slider, the fraction it holds (0 to 1, see TimerTick) is
    ''' turned into a media position, again on each tick while the user moves it, and playback goes
    ''' on from there. Once the pointer has left the slider, TimerTick moves it again.
    ''' </summary>
    Private Sub MyDispatcherTimerSlider_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If TriggerPositionValueAdjust = 1 And Posadjust.Value <> temp Then
                temp = Posadjust.Value
                NewMediaPlayerPosition = TimeSpan.FromMilliseconds(Posadjust.Value * mediaplayer.NaturalDuration.TimeSpan.TotalMilliseconds)
                mediaplayer.Position = NewMediaPlayerPosition
                mediaplayer.Play()
                myDispatcherTimer.Start()
            End If
            If IschangingPosition = 0 Then
                TriggerPositionValueAdjust = 0
                temp = -1
            End If
        Catch ex As Exception
        End Try

        Try
            PositionIndicator.Text = mediaplayer.Position.Hours.ToString("00") & ":" & mediaplayer.Position.Minutes.ToString("00") & ":" & mediaplayer.Position.Seconds.ToString("00")
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Posadjust_LayoutUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Posadjust.LayoutUpdated
    End Sub

    Private Sub Posadjust_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs) Handles Posadjust.MouseEnter

        Try
            ' This is 1 only while the pointer is over the position slider.
            IschangingPosition = 1


        Catch ex As Exception
        End Try
    End Sub

    Private Sub Posadjust_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs) Handles Posadjust.MouseLeave

        Try
            IschangingPosition = 0


        Catch ex As Exception
        End Try

    End Sub

    Private Sub mediaplayer_BufferingProgressChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Try

        Catch ex As Exception
        End Try

    End Sub

    Public Sub ShowLoadingLogoRoutine()
        Try


            Try
                ' The angle rises by 20 per call, so one full turn takes 18 calls. The reset at
                ' 360 only matches if the angle starts at a multiple of 20.
                rotateangle = rotateangle + 20
                rotateang.Angle = rotateangle
                ' The rotation centre is the middle of videoloader, taken from its set Width and
                ' Height.
                rotateang.CenterX = videoloader.Width / 2
                rotateang.CenterY = videoloader.Height / 2
                videoloader.RenderTransform = rotateang
            Catch ex As Exception
            End Try

            If rotateangle = 360 Then
                rotateangle = 0

            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ShowLoader(ByVal sender As Object, ByVal e As EventArgs)
        ShowLoadingLogoRoutine()
    End Sub

    Sub WebcastHasStoppedRoutine()
        Try
            ' Only watch live webcasts.
            If deliverymode = "live" And os.ToString <> "Unix" Then
                ' If check current position does not change and webcasts status is going then assume internet is dead
                If LastCurrentPosition = mediaplayer.Position Then
                    ' If the current position is unchanged and the counter passes 3 reconnect to network
                    CheckCurrentPositionCounter = CheckCurrentPositionCounter + 1
                    ' The counter goes back to 0 when the position moves, so the reconnect fires
                    ' on the fourth unchanged check in a row.
                    If CheckCurrentPositionCounter > 3 Then


                        ' Live slide and caption state is cleared before reloading, so thumbnails
                        ' from the stalled stream do not mix with the new one.
                        ThumbnailsViewer.Items.Clear()
                        livethumbnailarray.Initialize()
                        slides.Source = New BitmapImage(New Uri("/SilverlightPlayerXS;component/images/slideboxdefault.png".ToString(), UriKind.Relative))
                        livethumbnailcounter = 0
                        thumbnailfoldercheck = ""
                        Caption.Text = ""
                        ' reset counter
                        CheckCurrentPositionCounter = 0
                        videoloader.Visibility = Windows.Visibility.Visible
                        Loader.Visibility = Windows.Visibility.Visible
                        LoaderBorder.Visibility = Windows.Visibility.Visible
                        LoadingText.Text = "Reconnecting to Webcast..."

                        LoadWebcastXML()

                    End If

                Else
                    ' Remember the last current position and collapse the video loading
                    LastCurrentPosition = mediaplayer.Position
                    CheckCurrentPositionCounter = 0
                    Loader.Visibility = Windows.Visibility.Collapsed
                    LoaderBorder.Visibility = Windows.Visibility.Collapsed

                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub WebcastHasBeenStopped(ByVal sender As Object, ByVal e As EventArgs)
        WebcastHasStoppedRoutine()
    End Sub

    Private Sub mediaplayer_CurrentStateChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        ' This compares the state name, which matches MediaElementState.Playing.
        If mediaplayer.CurrentState.ToString = "Playing" Then
            Loader.Visibility = Windows.Visibility.Collapsed
            LoaderBorder.Visibility = Windows.Visibility.Collapsed
        End If

    End Sub
    ''' <summary>
    ''' This function handles the media failed event. This event occurs when the webcast fails 
    ''' for any reason.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub mediaplayer_MediaFailed(ByVal sender As Object, ByVal e As System.Windows.ExceptionRoutedEventArgs)
        ' Reload the webcast settings and reconnect.

        Try
            ' This goes back to treating the source as a webcast, so a failure of the local
            ' fallback also retries the webcast.
            isLocal = 0
            Loader.Visibility = Windows.Visibility.Visible
            LoaderBorder.Visibility = Windows.Visibility.Visible
            LoadingText.Text = "Reconnecting to Webcast...."
            LoadWebcastXML()

            ' The status timer is restarted because the local path stops it.
            WebcastStatus.Start()


        Catch ex As Exception
        End Try
    End Sub

    Sub WebcastStatusTimer()
        ' Use the buffer progress bar to display buffering % based on buffering progress  
        Try

            Try

                Try
                    ' BufferingProgress runs from 0 to 1, so it is scaled to a percentage. For
                    ' example, 0.45 shows as 45.
                    BufferProgressBar.Value = mediaplayer.BufferingProgress * 100

                Catch ex As Exception
                End Try

                Try
                    ' Am putting to "connecting to webcast" since the mediaplayer may not show "buffering" like it usually does.
                    LoadingText.Text = "Connecting to Webcast..."
                Catch ex As Exception
                End Try

                Try
                    If mediaplayer.BufferingProgress = 0 Then

                    End If
                Catch ex As Exception
                End Try

            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try

        Try

        Catch ex As Exception
        End Try

    End Sub

    Private Sub WebcastCheck(ByVal sender As Object, ByVal e As EventArgs)
        WebcastStatusTimer()
    End Sub

    Private Sub CheckBox_Checked(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        Try
            DisplayCaptions = 1

        Catch ex As Exception
        End Try
    End Sub

    Private Sub MUser_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

    End Sub

    Private Sub caption_btn_Click(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            If usewebcaptionsurl = 1 Then
                ' With web captions on, this opens the caption page each time the button is
                ' clicked, as well as toggling the panels below.
                HtmlPage.Window.Navigate(New Uri(webcaptionURL.ToString(), UriKind.RelativeOrAbsolute), "_newWindow", "toolbar=1, menubar=1, resizable=1, scrollbars=1, width=700, height=500")


            End If
        Catch ex As Exception
        End Try

        Try
            ' Just collapse or reopen the caption panels
            If CaptionsStackPanel.Visibility = Windows.Visibility.Visible Then
                CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
                CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
            Else
                CaptionsStackPanel.Visibility = Windows.Visibility.Visible
                CaptionsBackgroundPanel.Visibility = Windows.Visibility.Visible
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Posadjust_LostFocus(ByVal sender As Object, ByVal e As Windows.RoutedEventArgs) Handles Posadjust.LostFocus
    End Sub


End Class
