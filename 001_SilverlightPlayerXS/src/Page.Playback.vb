' Drives media playback for the player page. On load it sets up the UI state and the timers,
' registers the page for script access and requests webcast.xml; if that request cannot even be
' started, it plays a local stream instead. Play, pause and the slider handlers change the
' MediaElement together with the shared isPaused flag, the pause button's opacity and the two
' dispatcher timers. TimerTick keeps media playing and moves the slider to the playback position
' unless the user is dragging it. MediaOpened and MediaEnded then set up the layout, and either
' rewind the finished media or reload the webcast.
Imports System.Windows.Browser
Imports System.Windows.Markup
Imports System.Net
Imports System.Xml
Imports System.Windows.Threading
Imports System.Windows.Media
Imports System.Windows
Imports System.Windows.Media.Animation
Imports System.Windows.Controls.Primitives
Imports System.Windows.Controls
Imports System.Windows.Input

Partial Public Class Page
    Inherits UserControl

    ''' <summary>
    ''' Each setting has its own Try, so one failure does not skip the steps after it. The media
    ''' event handlers are attached before LoadWebcastXML, so they also handle the source that is
    ''' set later.
    ''' </summary>
    Private Sub Canvas_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)

        Try

            CheckCurrentPositionCounter = 0

        Catch ex As Exception

        End Try

        Try
            ThumbnailScrollBar.Visibility = System.Windows.Visibility.Collapsed
        Catch ex As Exception

        End Try

        Try
            Voladjust.Value = 0.75
        Catch ex As Exception

        End Try

        Try
            os = System.Environment.OSVersion.Platform.ToString()
        Catch ex As Exception

        End Try

        Try
            IsFullScreen = 0
        Catch ex As Exception

        End Try


        Try
            Try
                Dim ObjDocument As HtmlDocument = HtmlPage.Document
                Dim ObjElement As HtmlElement = ObjDocument.GetElementById("SilverlightControl") 'Must match the id of Object
                ' The object's height attribute is stored in splugsizewidth. If the element is
                ' missing, GetElementById returns Nothing, the read throws, and 320 is used
                ' instead.
                splugsizewidth = ObjElement.GetAttribute("height")
            Catch ex As Exception
                splugsizewidth = 320
            End Try
        Catch ex As Exception

        End Try

        ' These lines are outside any Try, so an exception here leaves the rest of Canvas_Loaded
        ' unrun.
        oldHeight = Application.Current.Host.Content.ActualHeight
        oldWidth = Application.Current.Host.Content.ActualWidth


        Try
            ' Passing True makes the handler run even when the slider has already marked the
            ' mouse-down as handled, which a Slider does for clicks on its track and thumb.
            Posadjust.AddHandler(MouseLeftButtonDownEvent, New MouseButtonEventHandler(AddressOf Posadjust_MouseLeftButtonDown), True)
        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try

        ' This timer polls with WebcastCheck once per second. In this file it is only started from
        ' MediaEnded during a live webcast.
        WebcastStatus.Interval = New TimeSpan(0, 0, 0, 0, 1000)

        AddHandler WebcastStatus.Tick, New EventHandler(AddressOf WebcastCheck)


        WebcastHasStopped.Interval = New TimeSpan(0, 0, 0, 0, 5000)

        AddHandler WebcastHasStopped.Tick, New EventHandler(AddressOf WebcastHasBeenStopped)


        ' The loader animation ticks every 100 ms from load onward. MediaOpened hides videoloader
        ' once the media is ready.
        ShowLoadingLogo.Interval = New TimeSpan(0, 0, 0, 0, 100)

        AddHandler ShowLoadingLogo.Tick, New EventHandler(AddressOf ShowLoader)

        ShowLoadingLogo.Start()
        videoloader.Visibility = System.Windows.Visibility.Visible

        AddHandler mediaplayer.MediaOpened, AddressOf mediaplayer_MediaOpened
        AddHandler mediaplayer.MediaEnded, AddressOf mediaplayer_MediaEnded
        AddHandler mediaplayer.MediaFailed, AddressOf mediaplayer_MediaFailed

        Try
            ' The same Page instance is registered under three script names, so page JavaScript
            ' can reach its scriptable members through any of them.
            HtmlPage.RegisterScriptableObject("localthumblink", Me)
            HtmlPage.RegisterScriptableObject("Page", Me)
            HtmlPage.RegisterScriptableObject("hidehtmllinks", Me)
        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try

        Try
            startmarkerxmlvalue = 0
        Catch ex As Exception

        End Try

        Try
            StartTimer(mediaplayer, e)
        Catch ex As Exception

        End Try


        Try
            ' The canvas and the root layout are fixed at 990 by 540.
            MCanvas.Width = 990
            MCanvas.Height = 540
            LayoutRoot.Width = 990
            LayoutRoot.Height = 540
        Catch ex As Exception

        End Try

        Try
            LoadWebcastXML()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' A new WebClient is created on each call, so a live reload after MediaEnded starts a fresh
    ''' request. The downloaded text arrives in XMLFileLoaded.
    ''' </summary>
    Public Sub LoadWebcastXML()

        Try

            xmlClient = New WebClient()
            AddHandler xmlClient.DownloadStringCompleted, New DownloadStringCompletedEventHandler(AddressOf XMLFileLoaded)

            AddHandler xmlClient.OpenReadCompleted, AddressOf XMLFileReadCompleted

            LoadingText.Text = "Opening Webcast..."
            xmlClient.AllowReadStreamBuffering = True

            ' The relative URI is resolved against the application's location. The download runs
            ' asynchronously, so network errors arrive through the completed event; the Catch
            ' below only sees failures that happen while starting the request.
            xmlClient.DownloadStringAsync(New Uri("webcast.xml", UriKind.Relative))
        Catch ex As Exception
            ' As a fallback, the player marks itself as local and plays stream_001.wmv directly,
            ' with captions from the web turned off.
            isLocal = 1
            usewebcaptionsurl = 0
            Me.streamlink = New Uri("stream_001.wmv", UriKind.Relative)
            mediaplayer.Source = Me.streamlink
            Posadjust.IsEnabled = True

            mediaplayer.BufferingTime = CurrentPosition

            mediaplayer.Play()


        End Try
        Try
            ' The slider goes back to the start on both the normal path and the fallback path.
            Posadjust.Value = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When the media cannot pause, it is stopped instead. In both cases isPaused is set and the
    ''' button is dimmed, and stopping both timers stops the slider updates along with TimerTick's
    ''' repeated Play calls.
    ''' </summary>
    Private Sub pause_btn_Click(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try

            If mediaplayer.CanPause = True Then

                mediaplayer.Pause()
                pause_btn.Opacity = 0.5
                isPaused = 1


            Else

                pause_btn.Opacity = 0.5
                mediaplayer.Stop()
                isPaused = 1

            End If

            Try

                myDispatcherTimer.Stop()
                myDispatcherTimerSlider.Stop()


            Catch ex As Exception

            End Try
            Try

            Catch ex As Exception

            End Try


        Catch ex As Exception

        End Try


    End Sub
    Private Sub play_btn_Click(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try

            pause_btn.Opacity = 1

            ' Comparing the position with the full duration tells finished media from paused
            ' media. Finished media restarts from Rewindvar; paused media resumes where it was.
            If mediaplayer.Position = mediaplayer.NaturalDuration Then ' has finished playing

                mediaplayer.Position = Rewindvar
                mediaplayer.Play()
                isPaused = 0


            Else
                'is paused 
                mediaplayer.Play()
                isPaused = 0

            End If


            Try
                myDispatcherTimer.Start()
                myDispatcherTimerSlider.Start()
            Catch ex As Exception

            End Try


        Catch ex As Exception

        End Try

    End Sub
    Private Sub voladjust_ValueChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Double))
        Try
            ' The 0.75 set at load becomes the starting volume. Any volume change also clears the
            ' mute state and restores the mute button's opacity.
            mediaplayer.Volume = [Convert].ToDouble(Voladjust.Value)
            isMuted = 0
            mute_btn.Opacity = 1
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Setting IschangingPosition stops TimerTick from overwriting the slider while the user drags
    ''' it. Resetting JumpStartPlayBack gives the ten Play retries back. Stopping and then starting
    ''' the slider timer restarts its interval.
    ''' </summary>
    Private Sub Posadjust_MouseLeftButtonDown(ByVal sender As Object, ByVal e As MouseButtonEventArgs)
        Try
            TripleSlideCountDown = 0
        Catch ex As Exception

        End Try

        Try
            If IsFullScreen = 0 Then

            Else

            End If

        Catch ex As Exception

        End Try

        Try

            myDispatcherTimerSlider.Stop()
            IschangingPosition = 1
            TriggerPositionValueAdjust = 1
            JumpStartPlayBack = 0
            isPaused = 0
            pause_btn.Opacity = 1
            myDispatcherTimerSlider.Start()


        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Play is called on every tick, so calling this method also resumes paused media. This is why
    ''' pause and rewind stop the timers.
    ''' </summary>
    Public Sub TimerTick()

        Try

            mediaplayer.Play()
            If (mediaplayer.CanSeek) Then


                ' Play the video 
                'and allow the user to set the progress slider bar's position 
                'to match the media's current position. 


                'don't move the slider bar if the user is dragging the slider bar left/right 
                Try
                    If IschangingPosition = 0 Then
                        ' The slider works as a 0 to 1 fraction: 30 s into a 120 s stream gives
                        ' 0.25. If the duration has no TimeSpan yet, reading it throws and the
                        ' update is skipped.
                        Posadjust.Value = (mediaplayer.Position.TotalMilliseconds / mediaplayer.NaturalDuration.TimeSpan.TotalMilliseconds)
                    End If
                Catch ex As Exception
                End Try


            ElseIf (JumpStartPlayBack < 10) Then

                mediaplayer.Play()
                JumpStartPlayBack = JumpStartPlayBack + 1

            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub mediaplayer_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)

        Try

            ' The marker collection is cached when the media element loads.
            markercoll = mediaplayer.Markers

        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub mediaplayer_MediaEnded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)

        Try

            ' Seekable local media and on-demand media rewind. Live delivery shows the loader
            ' again, requests the XML again and starts the one-second WebcastStatus polling.
            If mediaplayer.CanSeek = True And isLocal = 1 Then

                RewindMediaPlayer()

            Else


            End If
            If deliverymode = "ondemand" Then

                RewindMediaPlayer()

            End If
            If deliverymode = "live" Then

                Loader.Visibility = System.Windows.Visibility.Visible
                LoaderBorder.Visibility = System.Windows.Visibility.Visible
                LoadWebcastXML()


                WebcastStatus.Start()
            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub mediaplayer_MediaOpened(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Try
            ' Only now are CanSeek, the video size and the markers known.
            If mediaplayer.CanSeek = True Then
                Posadjust.IsEnabled = True
            End If
            videoloader.Visibility = System.Windows.Visibility.Collapsed

            ' ScreenSizer sizes the video by this height-to-width ratio; 4:3 when there is no picture.
            If mediaplayer.NaturalVideoWidth > 0 Then
                ' The result is a Double: a 640×480 video gives 480 / 640 = 0.75.
                videoratio = mediaplayer.NaturalVideoHeight / mediaplayer.NaturalVideoWidth
            Else
                videoratio = 0.75
            End If
            ' Audio-only is chosen when the profile says AUDIO in any letter case, or when there
            ' is no profile and the media has no picture.
            If UCase(profileformat) = "AUDIO" Or (profileformat = "" And mediaplayer.NaturalVideoWidth = 0) Then
                isaudioonly = 1
                audioonly.Visibility = System.Windows.Visibility.Visible
            End If

            ' The layout follows the studio's profile format once, at the first opening.
            If varhassizedup = 0 Then
                varhassizedup = 1
                ' For example, "vdesktop" becomes "VDESKTOP" and selects the video desktop. Any
                ' other value, including an empty one, selects video and slides.
                Select Case UCase(profileformat)
                    Case "VDESKTOP"
                        DisplayMode = "videodesktop"
                        DisplayState = "vdesktop"
                        IsVideoDesktop = 1
                    Case "ADESKTOP"
                        DisplayMode = "audiodesktop"
                        DisplayState = "adesktop"
                        IsAudioDesktop = 1
                    Case Else
                        DisplayMode = "videoandslides"
                        DisplayState = "default"
                End Select
                ' The screen elements are only rearranged outside full-screen mode.
                If IsFullScreen = 0 Then
                    ResetScreenElements()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Puts the media back at Rewindvar and leaves it paused, with the timers stopped as pause does,
    ''' so TimerTick does not start it again; play_btn starts it.
    ''' </summary>
    Public Sub RewindMediaPlayer()
        Try
            mediaplayer.Stop()
            mediaplayer.Position = Rewindvar
            Posadjust.Value = 0
            isPaused = 1
            pause_btn.Opacity = 0.5
            myDispatcherTimer.Stop()
            myDispatcherTimerSlider.Stop()
        Catch ex As Exception

        End Try
    End Sub
End Class
