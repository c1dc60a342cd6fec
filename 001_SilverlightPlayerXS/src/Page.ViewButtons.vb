' Drives the player page's view buttons and transport buttons. Each view button records its mode
' in DisplayState and collapses the thumbnail strip. In windowed mode, when IsVideoDesktop is 0,
' it also places the video, slide and caption elements at fixed canvas coordinates; otherwise it
' leaves the layout to ScreenSizer. Hover handlers dim a button to half opacity and restore it,
' except that the mute and caption buttons stay dimmed while muting or captions are active. The
' handlers share integer flags (DisplayCaptions, isMuted, isDisplayingThumbs, IsFullScreen,
' IsVideoDesktop) compared against 0 and 1. Most steps sit in Try blocks whose Catch is empty, so
' a failing step leaves the layout partly applied with no report.
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Browser


Partial Public Class Page
    Inherits UserControl

#Region "Start"
    ''' <summary>
    ''' Reacts to host resizes and full-screen changes. On returning to windowed mode it unhooks
    ''' itself from both host events and unhooks MousePosition from MouseMove. It then makes the
    ''' transport, slider, views and volume panels visible and calls ResetScreenElements. While
    ''' still full screen it only calls ScreenSizer. Because it removes its own handlers, the code
    ''' that enters full screen must attach them again for later changes to reach this method.
    ''' </summary>
    Private Sub Content_Resized(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

        Catch ex As Exception

        End Try

        Try
            ' Reads the host's live full-screen state, not the IsFullScreen field that the view
            ' buttons test.
            If Application.Current.Host.Content.IsFullScreen = False Then

                ' Unhooking comes before the layout reset, so resizes made later in windowed mode
                ' no longer run this method or ScreenSizer.
                RemoveHandler Application.Current.Host.Content.Resized, AddressOf Content_Resized
                RemoveHandler Application.Current.Host.Content.FullScreenChanged, AddressOf Content_Resized

                ' MousePosition stops receiving mouse moves once the player is windowed.
                RemoveHandler Me.MouseMove, AddressOf MousePosition

                ' Sets all six panels to Visible whatever state they were left in, so the windowed
                ' layout starts with the full control set shown.
                CompleteTransportBackground.Visibility = Windows.Visibility.Visible
                TransportStackPanel.Visibility = Windows.Visibility.Visible
                transportbox.Visibility = Windows.Visibility.Visible
                PosSliderBox.Visibility = Windows.Visibility.Visible
                ViewsPanel.Visibility = Windows.Visibility.Visible
                volumebox.Visibility = Windows.Visibility.Visible

                ResetScreenElements()

            Else

                ScreenSizer()

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hover feedback: MouseEnter drops the full-screen button to half opacity and MouseLeave puts
    ''' it back to 1.
    ''' </summary>
    Private Sub fullscreen_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)

        Try
            fullscreen_btn.Opacity = 0.5
        Catch ex As Exception


        End Try


    End Sub
    Private Sub fullscreen_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)

        Try
            fullscreen_btn.Opacity = 1
        Catch ex As Exception

        End Try

    End Sub
    Private Sub MCanvas_MouseLeftButtonUp(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)


    End Sub
    Private Sub MCanvas_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)


    End Sub

    ''' <summary>
    ''' Applies only in full screen. Opacity 0 keeps the position slider, play, pause and volume
    ''' controls in the layout, unlike Collapsed, so nothing around them shifts.
    ''' </summary>
    Private Sub hidetranport_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            If Application.Current.Host.Content.IsFullScreen = True Then

                Posadjust.Opacity = 0
                PosSliderBox.Opacity = 0
                play_btn.Opacity = 0
                Voladjust.Opacity = 0
                pause_btn.Opacity = 0

            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Restores full opacity on the same five controls without checking the screen mode, so it also
    ''' works after a switch back to windowed mode.
    ''' </summary>
    Private Sub showtransport_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try
            Posadjust.Opacity = 1
            PosSliderBox.Opacity = 1
            play_btn.Opacity = 1
            Voladjust.Opacity = 1
            pause_btn.Opacity = 1
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Turns captions on in white. DisplayCaptions = 1 is what keeps caption_btn dimmed on
    ''' MouseLeave and what makes the slides-only view leave room for the caption line.
    ''' </summary>
    Private Sub CaptionsWhite_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            DisplayCaptions = 1
            CaptionColor = "Black"

            Dim mymediaplaybackbrush As New SolidColorBrush(Colors.White)
            Dim myblackbrush As New SolidColorBrush(Colors.Black)


            Caption.Foreground = mymediaplaybackbrush
            CaptionColor = "White"

            Caption.Visibility = Windows.Visibility.Visible

            ' Closes the caption options panels once a choice is made; hovering the mute button
            ' closes them too.
            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed

            ' Only in windowed mode is the layout rebuilt through ResetScreenElements; in full
            ' screen the current sizing is left alone.
            If IsFullScreen = 0 Then

                ResetScreenElements()

            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub LayoutRoot_GotFocus(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

    End Sub

    ''' <summary>
    ''' Shows the presentation details in one of two ways depending on isLocal. When it is 1, it
    ''' asks the hosting page's script to create loadexternalpage with the argument details.html.
    ''' When it is 0, it toggles the in-player info panel. Any other value of isLocal does nothing.
    ''' </summary>
    Private Sub details_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try


        Catch ex As Exception

        End Try

        Try

            If isLocal = 1 Then


                Dim Window As HtmlWindow = HtmlPage.Window
                Window.CreateInstance("loadexternalpage", New Object() {"details.html"})

            End If


            If isLocal = 0 Then


                ' The toggle tests only InfoStack, and InfoBorder is set to match it, so the two
                ' always show and hide together.
                If InfoStack.Visibility = Windows.Visibility.Visible Then
                    InfoStack.Visibility = Windows.Visibility.Collapsed
                    InfoBorder.Visibility = Windows.Visibility.Collapsed
                Else
                    InfoStack.Visibility = Windows.Visibility.Visible
                    InfoBorder.Visibility = Windows.Visibility.Visible

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    
    ''' <summary>
    ''' Entering always dims the caption button; MouseLeave decides whether it stays dimmed.
    ''' </summary>
    Private Sub caption_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            caption_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The button stays at 0.5 while DisplayCaptions is nonzero, so a dimmed caption button signals
    ''' captions on.
    ''' </summary>
    Private Sub caption_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)

        Try
            If DisplayCaptions = 0 Then
                caption_btn.Opacity = 1

            Else
                caption_btn.Opacity = 0.5


            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Toggles mute based on the player's actual volume, not on isMuted. Unmuting restores the
    ''' current Voladjust slider value. Example: with the slider at 0 the volume is already 0, so a
    ''' click "unmutes" to 0, sets isMuted to 0 and brightens the button while playback stays
    ''' silent.
    ''' </summary>
    Private Sub mute_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try

            If mediaplayer.Volume = 0 Then
                mediaplayer.Volume = Convert.ToDouble(Voladjust.Value)

                isMuted = 0
                mute_btn.Opacity = 1

            Else
                mediaplayer.Volume = Convert.ToDouble(0)
                isMuted = 1
                mute_btn.Opacity = 0.5

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hovering mute also collapses the caption options panels, so they do not stay open over the
    ''' transport area.
    ''' </summary>
    Private Sub mute_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)

        Try

            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
            mute_btn.Opacity = 0.5

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the look that matches isMuted, keeping the button dimmed while muted.
    ''' </summary>
    Private Sub mute_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)

        Try
            If isMuted = 1 Then
                mute_btn.Opacity = 0.5
            Else
                mute_btn.Opacity = 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches to the video-only view. Both branches depend on DisplayState, which is set before
    ''' branching, so ScreenSizer runs with the new mode already recorded.
    ''' </summary>
    Private Sub videonly_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try

            ' Kept in its own Try so a failure hiding the loader cannot stop the view switch.
            Try
                videoloader.Visibility = Windows.Visibility.Collapsed
            Catch ex As Exception

            End Try


            DisplayState = "videoonly"

            ' VB's And evaluates both flags. The fixed layout applies only when neither video
            ' desktop nor full screen is active.
            If IsVideoDesktop = 0 And IsFullScreen = 0 Then

                Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
                ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
                ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
                isDisplayingThumbs = 0
                slideviewer_btn.Opacity = 1

                SlidesStackPanel.Visibility = Windows.Visibility.Collapsed

                mediaplayer.Visibility = Windows.Visibility.Visible
                mplayer_stack.Visibility = Windows.Visibility.Visible


                ' Border, stack and player share the origin (180,4). The stack and border are 484
                ' high, 4 pixels taller than the 480-high video, which leaves a frame below it.
                Canvas.SetLeft(mplayer_border, 180)
                Canvas.SetTop(mplayer_border, 4)

                Canvas.SetLeft(mplayer_stack, 180)
                Canvas.SetTop(mplayer_stack, 4)

                Canvas.SetLeft(mediaplayer, 180)
                Canvas.SetTop(mediaplayer, 4)


                ' The 600-wide caption at (200,360) overlaps the lower part of the video, which
                ' spans y 4 to 484.
                Canvas.SetLeft(Caption, 200)
                Canvas.SetTop(Caption, 360)
                Caption.MinWidth = 600
                Caption.Width = 600

                mediaplayer.Width = 640
                mediaplayer.Height = 480

                mplayer_stack.Width = 640
                mplayer_stack.Height = 484

                mplayer_border.Width = 640
                mplayer_border.Height = 484


            Else

                ScreenSizer()

            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub videonly_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            videonly_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
    End Sub
    Private Sub videonly_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            videonly_btn.Opacity = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches to the slides-only view: the slide fills the 640-wide area at (180,4) and the video
    ''' stack is collapsed. Inner Try blocks let later sizing steps run even if an earlier
    ''' visibility step fails.
    ''' </summary>
    Private Sub slidesonly_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try

            Try
                videoloader.Visibility = Windows.Visibility.Collapsed
            Catch ex As Exception

            End Try
            DisplayState = "slidesonly"


            If IsVideoDesktop = 0 And IsFullScreen = 0 Then

                Try
                    Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
                    ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
                    ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
                    slides.Visibility = Windows.Visibility.Visible
                    SlidesStackPanel.Visibility = Windows.Visibility.Visible
                    mplayer_stack.Visibility = Windows.Visibility.Collapsed


                Catch ex As Exception

                End Try
                Try
                    isDisplayingThumbs = 0
                    slideviewer_btn.Opacity = 1
                Catch ex As Exception

                End Try

                Try
                    SlidesStackPanel.Width = 640
                    SlidesStackPanel.Height = 482

                    slides.Width = 640
                    slides.Height = 479
                    slideborder.Width = 640
                    slideborder.Height = 482

                    Canvas.SetLeft(slideborder, 180)
                    Canvas.SetTop(slideborder, 4)

                    Canvas.SetLeft(SlidesStackPanel, 180)
                    Canvas.SetTop(SlidesStackPanel, 4)

                    ' With captions on, the slide shrinks to 560x420 inside a 422-high panel at
                    ' (215,4). The panel ends at y 426, just above the caption line placed at y
                    ' 428.
                    If DisplayCaptions = 1 Then

                        Canvas.SetLeft(Caption, 194)
                        Canvas.SetTop(Caption, 428)
                        Caption.MinWidth = 600
                        Caption.Width = 600

                        SlidesStackPanel.Width = 560
                        SlidesStackPanel.Height = 422
                        slides.Width = 560
                        slides.Height = 420
                        slideborder.Width = 560
                        slideborder.Height = 422


                        Canvas.SetLeft(slideborder, 215)
                        Canvas.SetTop(slideborder, 4)

                        Canvas.SetLeft(SlidesStackPanel, 215)
                        Canvas.SetTop(SlidesStackPanel, 4)

                    End If

                    Try
                        ' The audio-only indicator belongs to the video area, so it is hidden
                        ' while only slides are shown; the default view shows it again.
                        If isaudioonly = 1 Then
                            audioonly.Visibility = Windows.Visibility.Collapsed
                        End If
                    Catch ex As Exception

                    End Try


                    ' The video border is shrunk to zero size rather than collapsed; the default
                    ' and split views give it its size back.
                    mplayer_border.Width = 0
                    mplayer_border.Height = 0

                Catch ex As Exception

                End Try

            Else

                ScreenSizer()

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub slidesonly_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            slidesonly_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
    End Sub
    Private Sub slidesonly_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            slidesonly_btn.Opacity = 1
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Switches to the split view: the video and the slide are each 400x300 and placed side by side
    ''' at y 110. The video starts at x 74 and ends at 474, leaving a 16-pixel gap before the slides
    ''' at x 490.
    ''' </summary>
    Private Sub split_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)


        Try

            Try
                videoloader.Visibility = Windows.Visibility.Collapsed
            Catch ex As Exception

            End Try

            DisplayState = "split"

            If IsVideoDesktop = 0 And IsFullScreen = 0 Then

                slides.Visibility = Windows.Visibility.Visible
                SlidesStackPanel.Visibility = Windows.Visibility.Visible
                mediaplayer.Visibility = Windows.Visibility.Visible
                mplayer_stack.Visibility = Windows.Visibility.Visible


                Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
                ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
                ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
                isDisplayingThumbs = 0
                slideviewer_btn.Opacity = 1

                Canvas.SetLeft(SlidesStackPanel, 490)
                Canvas.SetTop(SlidesStackPanel, 110)
                SlidesStackPanel.Height = 304
                SlidesStackPanel.Width = 400

                Canvas.SetLeft(slides, 490)
                Canvas.SetTop(slides, 110)
                slides.Width = 400
                slides.Height = 300

                slideborder.Width = 400
                slideborder.Height = 302

                Canvas.SetLeft(slideborder, 490)
                Canvas.SetTop(slideborder, 110)

                Canvas.SetTop(mplayer_border, 110)
                Canvas.SetLeft(mplayer_border, 74)
                Canvas.SetTop(mplayer_stack, 110)
                Canvas.SetLeft(mplayer_stack, 74)
                Canvas.SetTop(mediaplayer, 110)
                Canvas.SetLeft(mediaplayer, 74)


                ' The 720-wide caption at y 420 sits under both panels, whose 304-high frames end
                ' at y 414.
                Canvas.SetLeft(Caption, 120)
                Canvas.SetTop(Caption, 420)
                Caption.MinWidth = 720
                Caption.Width = 720

                mediaplayer.Width = 400
                mediaplayer.Height = 300

                mplayer_stack.Width = 400
                mplayer_stack.Height = 304

                mplayer_border.Width = 400
                mplayer_border.Height = 304


            Else

                ScreenSizer()

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub split_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)

        Try
            split_btn.Opacity = 0.5
        Catch ex As Exception

        End Try

    End Sub
    Private Sub split_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            split_btn.Opacity = 1
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the default view: a 320x240 video in the top-left corner, the 640-wide slides to
    ''' its right at x 332, and the caption under the video. It also reruns ResetScreenElements for
    ''' the windowed layout.
    ''' </summary>
    Private Sub default_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try
            Try
                DisplayState = "default"
            Catch ex As Exception

            End Try

            If IsVideoDesktop = 0 And IsFullScreen = 0 Then

                Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
                ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
                ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
                isDisplayingThumbs = 0
                slideviewer_btn.Opacity = 1

                Try

                    SlidesStackPanel.Visibility = Windows.Visibility.Visible

                    slides.Visibility = Windows.Visibility.Visible

                    mediaplayer.Visibility = Windows.Visibility.Visible

                    mplayer_stack.Visibility = Windows.Visibility.Visible

                Catch ex As Exception

                End Try


                Try


                    ' The border is placed at (7,6) while the player and stack use left 6 and top
                    ' 7. Their frames are 244 high, 4 more than the 240-high video.
                    Canvas.SetLeft(mplayer_border, 7)
                    Canvas.SetTop(mplayer_border, 6)

                    Canvas.SetTop(mediaplayer, 7)
                    Canvas.SetLeft(mediaplayer, 6)

                    Canvas.SetTop(mplayer_stack, 7)
                    Canvas.SetLeft(mplayer_stack, 6)

                    mediaplayer.Height = 240
                    mediaplayer.Width = 320

                    mplayer_stack.Height = 244
                    mplayer_stack.Width = 320

                    mplayer_border.Width = 320
                    mplayer_border.Height = 244

                Catch ex As Exception

                End Try

                Try
                    Canvas.SetLeft(SlidesStackPanel, 332)
                    Canvas.SetTop(SlidesStackPanel, 4)

                    Canvas.SetLeft(slideborder, 332)
                    Canvas.SetTop(slideborder, 4)

                    SlidesStackPanel.Height = 482
                    SlidesStackPanel.Width = 640

                    Canvas.SetLeft(slideborder, 332)
                    Canvas.SetTop(slideborder, 4)

                    slideborder.Width = 640
                    slideborder.Height = 482

                    slides.Width = 640
                    slides.Height = 479

                    ' The 298-wide caption at y 256 sits just under the video frame, which ends at
                    ' y 251 (7 plus 244).
                    Canvas.SetLeft(Caption, 18)
                    Canvas.SetTop(Caption, 256)
                    Caption.MinWidth = 298
                    Caption.Width = 298

                Catch ex As Exception

                End Try
                Try
                    ' Shows the audio-only indicator again, undoing the hiding done by the
                    ' slides-only view.
                    If isaudioonly = 1 Then
                        audioonly.Visibility = Windows.Visibility.Visible
                    End If

                Catch ex As Exception

                End Try

                ' ResetScreenElements runs after the fixed positions are set, so it has the final
                ' word on the windowed layout.
                Try
                    If IsFullScreen = 0 Then
                        ResetScreenElements()
                    End If
                Catch ex As Exception
                    Exit Sub
                End Try
            Else
                ScreenSizer()
            End If

        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class
