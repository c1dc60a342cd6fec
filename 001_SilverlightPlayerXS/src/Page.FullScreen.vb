' Switches the player between windowed and full-screen mode and rebuilds the fixed 990 by 540
' windowed layout of video, slides, captions, transport bar and thumbnails. fullscreen_btn_Click
' flips the page's IsFullScreen flag (0 or 1). On entering full screen it attaches Content_Resized
' to the host's Resized and FullScreenChanged events, attaches MousePosition to MouseMove and
' calls ScreenSizer. On leaving it detaches the host handlers and calls ResetScreenElements, which
' also detaches MouseMove. The layout reads the shared fields DisplayMode, DisplayCaptions,
' isaudioonly, isDisplayingThumbs and totalthumbnails, which must be set before these methods run.
Imports System
Imports System.Windows
Imports System.Windows.Browser
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Ink
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Effects
Imports System.Windows.Shapes
Imports System.IO.IsolatedStorage
Imports System.Windows.Media.Animation

Partial Public Class Page
    Inherits UserControl

    ''' <summary>
    ''' The toggle decision uses the page's own IsFullScreen field, not the host's state. Any
    ''' exception is swallowed by the outer Try, so the steps after a failing one are skipped
    ''' silently.
    ''' </summary>
    Private Sub fullscreen_btn_Click(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs)
        'FULLSCREEN BEGIN
        Try
            Try
                ' The loader is hidden before either branch runs. It has its own Try so that a
                ' failure here does not stop the toggle.
                videoloader.Visibility = Visibility.Collapsed
            Catch ex As Exception

            End Try
            If Me.IsFullScreen = 0 Then 'Currently not full screen
                ' The handlers are attached before the host flag is set, so the FullScreenChanged
                ' event raised by that switch already reaches Content_Resized.
                AddHandler Application.Current.Host.Content.Resized, AddressOf Me.Content_Resized
                AddHandler Application.Current.Host.Content.FullScreenChanged, AddressOf Me.Content_Resized
                ' Mouse tracking is only wanted while in full screen. The Else branch does not
                ' remove it; ResetScreenElements does.
                AddHandler Me.MouseMove, AddressOf Me.MousePosition


                ' Silverlight honours IsFullScreen = True only inside a user-initiated handler
                ' such as this mouse click.
                Application.Current.Host.Content.IsFullScreen = True
                Me.IsFullScreen = 1
                Me.Caption.Visibility = Windows.Visibility.Collapsed
                ScreenSizer()
            Else 'Currently full screen
                ' On leaving full screen, the host is returned to windowed mode first, then the
                ' handlers are removed, then the layout is rebuilt.
                Application.Current.Host.Content.IsFullScreen = False
                Me.IsFullScreen = 0
                RemoveHandler Application.Current.Host.Content.Resized, AddressOf Me.Content_Resized
                RemoveHandler Application.Current.Host.Content.FullScreenChanged, AddressOf Me.Content_Resized

                ' ResetScreenElements clears IsFullScreen again and removes FullScreenChanged a
                ' second time. Removing a delegate that is no longer attached has no effect.
                ResetScreenElements()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the windowed layout in three passes, where later assignments win: a base layout,
    ''' then DisplayMode overrides, then thumbnail-strip overrides. Every position is a fixed pixel
    ''' value on a 990 by 540 canvas.
    ''' </summary>
    Public Sub ResetScreenElements()
        IsFullScreen = 0

        RemoveHandler Me.MouseMove, AddressOf Me.MousePosition

        ' The canvas size must be set before the transport positions below, because those are
        ' computed from MCanvas.Width and Height.
        MUser.Width = 990
        MUser.Height = 540
        MCanvas.Width = 990
        MCanvas.Height = 540
        ' Forcing the host out of full screen here means calling this method on its own also
        ' returns the player to windowed mode.
        Application.Current.Host.Content.IsFullScreen = False
        Me.mediaplayer.Visibility = Windows.Visibility.Visible
        Me.mplayer_stack.Visibility = Windows.Visibility.Visible
        RemoveHandler Application.Current.Host.Content.FullScreenChanged, AddressOf Me.Content_Resized
        Try
            ' Positions are set inside their own Try, so a failure skips only the rest of this
            ' block.
            Canvas.SetLeft(Me.mplayer_stack, 6)
            Canvas.SetTop(Me.mplayer_stack, 7)
            Canvas.SetLeft(Me.audioonly, 6)
            Canvas.SetTop(Me.audioonly, 7)
            Canvas.SetTop(Me.mplayer_border, 7)
            Canvas.SetLeft(Me.mplayer_border, 4)

            Canvas.SetLeft(Me.Caption, 18)
            Canvas.SetTop(Me.Caption, 256)
            Caption.Width = 298
        Catch ex As Exception

        End Try


        Try 'display caption only if actually showing
            ' Captions are re-shown only when DisplayCaptions is 1. Otherwise they stay as they
            ' were, for example collapsed after entering full screen.
            If Me.DisplayCaptions = 1 Then
                Me.Caption.Visibility = Windows.Visibility.Visible
            End If
        Catch ex As Exception

        End Try


        Try
            Me.mediaplayer.Width = 320
            Me.mediaplayer.Height = 240
            Me.mplayer_stack.Width = 320
            Me.mplayer_stack.Height = 244
            ' Uniform stretch keeps the video's aspect ratio inside the 320 by 240 box.
            Me.mediaplayer.Stretch = Stretch.Uniform
        Catch ex As Exception

        End Try
        ' The slides sit to the right of the player: player left 6 plus width 320 is 326, so 332
        ' leaves a 6 pixel gap.
        Canvas.SetLeft(Me.SlidesStackPanel, 332)
        Canvas.SetTop(Me.SlidesStackPanel, 4)
        Me.SlidesStackPanel.Visibility = Windows.Visibility.Visible
        Me.slides.Visibility = Windows.Visibility.Visible
        Me.SlidesStackPanel.Width = 640
        Me.SlidesStackPanel.Height = 482

        Me.slides.Width = 640
        Me.slides.Height = 480
        Canvas.SetLeft(Me.slides, 332)
        Canvas.SetTop(Me.slides, 4)

        'Fullscreen component resining
        TransportStackPanel.SetValue(Canvas.LeftProperty, MCanvas.Width - 990 + 15)
        ' With the canvas at 990 by 540, the transport stack lands at 15,489, transportbox at
        ' 12,492, the slider at 75,498, volume at 694,494, views at 798,487 and the background at
        ' 4,488.
        TransportStackPanel.SetValue(Canvas.TopProperty, MCanvas.Height - 51)
        transportbox.SetValue(Canvas.LeftProperty, MCanvas.Width - 978)
        transportbox.SetValue(Canvas.TopProperty, MCanvas.Height - 48)
        Me.PosSliderBox.SetValue(Canvas.LeftProperty, MCanvas.Width - 915)
        Me.PosSliderBox.SetValue(Canvas.TopProperty, MCanvas.Height - 42)
        volumebox.SetValue(Canvas.TopProperty, MCanvas.Height - 46)
        volumebox.SetValue(Canvas.LeftProperty, MCanvas.Width - 296)
        ViewsPanel.SetValue(Canvas.LeftProperty, MCanvas.Width - 980 + 788)
        ViewsPanel.SetValue(Canvas.TopProperty, MCanvas.Height - 53)
        ' Caption panels are placed at 650,394 and 642,392 but collapsed, so they stay hidden
        ' until shown elsewhere.
        CaptionsStackPanel.SetValue(Canvas.LeftProperty, MCanvas.Width - 340)
        CaptionsStackPanel.SetValue(Canvas.TopProperty, MCanvas.Height - 146)
        Me.CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
        Me.CompleteTransportBackground.SetValue(Canvas.TopProperty, MCanvas.Height - 52)
        Me.CompleteTransportBackground.SetValue(Canvas.LeftProperty, MCanvas.Width - 980 - 6)

        CaptionsBackgroundPanel.SetValue(Canvas.LeftProperty, MCanvas.Width - 348)
        CaptionsBackgroundPanel.SetValue(Canvas.TopProperty, MCanvas.Height - 148)
        Me.CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed

        ' Each Info and Loader border sits 2 pixels up and to the left of its content, which gives
        ' it a 2 pixel frame.
        Canvas.SetLeft(Me.HelpStack, 220)
        Canvas.SetTop(Me.HelpStack, 180)


        ' Thumbnails start collapsed and are shown again further down only when isDisplayingThumbs
        ' is 1.
        Me.Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
        Me.ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
        Me.ThumbnailsViewer.Visibility = Windows.Visibility.Collapsed


        Canvas.SetLeft(Me.InfoStack, 340)
        Canvas.SetTop(Me.InfoStack, 420)
        Canvas.SetLeft(Me.InfoBorder, 338)
        Canvas.SetTop(Me.InfoBorder, 418)

        Canvas.SetLeft(Me.Loader, 310)
        Canvas.SetTop(Me.Loader, 188)
        Canvas.SetLeft(Me.LoaderBorder, 308)
        Canvas.SetTop(Me.LoaderBorder, 186)

        CanvasBorder.Width = 988
        CanvasBorder.Height = 540

        ' DisplayMode is matched as an exact string. The three checks are separate If blocks; an
        ' unrecognised value keeps the base layout.
        If Me.DisplayMode = "videoandslides" Then
            Me.slides.Visibility = Windows.Visibility.Visible
            Me.mediaplayer.Visibility = Windows.Visibility.Visible
            Me.mplayer_border.Visibility = Windows.Visibility.Visible
            Me.mplayer_stack.Visibility = Windows.Visibility.Visible
            Me.mediaplayer.Width = 320
            Me.mediaplayer.Height = 240
            Me.mplayer_stack.Width = 322
            ' The stack and border are 4 pixels taller than the 240 pixel video, so the border
            ' shows around it.
            Me.mplayer_stack.Height = 244 '+4
            Me.mplayer_border.Width = 324
            Me.mplayer_border.Height = 244 '+4


            Me.slides.Width = 640
            Me.slides.Height = 480
            Me.SlidesStackPanel.Width = 640
            Me.SlidesStackPanel.Height = 482
            Me.slideborder.Width = 640
            Me.slideborder.Height = 482

            Canvas.SetLeft(Me.slides, 332)
            Canvas.SetTop(Me.slides, 4)

            Canvas.SetLeft(Me.Caption, 18)
            Canvas.SetTop(Me.Caption, 256)
            Caption.Width = 298

            ' In audio-only mode the border is hidden and the audioonly panel takes the player's
            ' 320 by 240 slot.
            If Me.isaudioonly = 1 Then 'audio only
                Me.mplayer_border.Visibility = Windows.Visibility.Collapsed
                audioonly.Height = 240
                audioonly.Width = 320
            End If
        End If

        ' Video desktop hides the slides and lets the player fill 980 by 480 across the canvas.
        If Me.DisplayMode = "videodesktop" Then
            Me.slides.Visibility = Windows.Visibility.Collapsed
            Me.SlidesStackPanel.Visibility = Windows.Visibility.Collapsed
            Me.mediaplayer.Visibility = Windows.Visibility.Visible
            Me.mplayer_stack.Visibility = Windows.Visibility.Visible
            Me.mediaplayer.Width = 980
            Me.mediaplayer.Height = 480
            Me.mplayer_stack.Width = 980
            Me.mplayer_stack.Height = 484 '+4
            Canvas.SetLeft(Me.mplayer_stack, 3)

            Canvas.SetLeft(Me.Caption, 18)
            Canvas.SetTop(Me.Caption, 256)
            Caption.Width = 298


        End If

        ' Audio desktop centres a 636 pixel wide player at left 170 and moves the caption below
        ' it, 600 wide at top 430.
        If Me.DisplayMode = "audiodesktop" Then
            Me.slides.Visibility = Windows.Visibility.Collapsed
            Me.SlidesStackPanel.Visibility = Windows.Visibility.Collapsed
            Me.mediaplayer.Visibility = Windows.Visibility.Visible
            Me.mplayer_stack.Visibility = Windows.Visibility.Visible
            Me.mediaplayer.Width = 636
            Me.mediaplayer.Height = 480
            Me.mplayer_stack.Width = 636
            Me.mplayer_stack.Height = 480
            Canvas.SetLeft(Me.mplayer_stack, 170)

            Canvas.SetLeft(Me.Caption, 190)
            Canvas.SetTop(Me.Caption, 430)
            Caption.Width = 600
            ' With captions on, the player height drops to 420. The stack top is 7, so it ends at
            ' 427, just above the caption at 430.
            If (DisplayCaptions = 1) Then
                Me.mediaplayer.Width = 636
                Me.mediaplayer.Height = 420
                Me.mplayer_stack.Width = 636 + 10
                Me.mplayer_stack.Height = 420
            End If
        End If


        ' The thumbnail strip along the bottom overrides the mode layouts above, shrinking the
        ' player and slides to leave room for it.
        If Me.isDisplayingThumbs = 1 Then
            Me.ThumbnailsViewer.Visibility = Windows.Visibility.Visible
            Me.Thumbnailstackpanel.Visibility = Windows.Visibility.Visible
            Me.ThumbnailBorder.Visibility = Windows.Visibility.Visible

            Try
                ' The scrollbar appears only with more than 10 thumbnails. Otherwise its
                ' visibility is left unchanged here.
                If totalthumbnails > 10 Then
                    Me.ThumbnailScrollBar.Visibility = Windows.Visibility.Visible
                End If
            Catch ex As Exception

            End Try
            Me.thumb_left_btn.Visibility = Windows.Visibility.Visible
            Me.thumb_right_btn.Visibility = Windows.Visibility.Visible

            Me.slides.Visibility = Windows.Visibility.Visible
            Me.mediaplayer.Visibility = Windows.Visibility.Visible
            Me.mplayer_stack.Visibility = Windows.Visibility.Visible
            ' The arrow buttons use the host's actual size, not MCanvas. With a 540 pixel high
            ' host, both sit at top 380.
            thumb_left_btn.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 160)
            thumb_right_btn.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 160)
            thumb_right_btn.SetValue(Canvas.LeftProperty, Application.Current.Host.Content.ActualWidth - 176)

            Me.ThumbnailsViewer.Width = 934
            Me.Thumbnailstackpanel.Width = 980
            Me.ThumbnailBorder.Width = 980
            ' On the 990 by 540 canvas the viewer lands at 10,320, the border at 4,320, the stack
            ' at 5,320 and the scrollbar at 30,452.
            ThumbnailsViewer.SetValue(Canvas.LeftProperty, MCanvas.Width - 980)
            ThumbnailsViewer.SetValue(Canvas.TopProperty, MCanvas.Height - 220)
            Me.ThumbnailBorder.SetValue(Canvas.TopProperty, MCanvas.Height - 220)
            ThumbnailBorder.SetValue(Canvas.LeftProperty, MCanvas.Width - 986)

            Me.Thumbnailstackpanel.SetValue(Canvas.LeftProperty, MCanvas.Width - 985)
            Me.Thumbnailstackpanel.SetValue(Canvas.TopProperty, MCanvas.Height - 220)
            Me.ThumbnailScrollBar.SetValue(Canvas.LeftProperty, MCanvas.Width - 960)
            Me.ThumbnailScrollBar.SetValue(Canvas.TopProperty, MCanvas.Height - 88)
            ' With thumbnails on, the player moves to 114,12. The slides shrink to 400 by 300 at
            ' left 490, past the player's right edge at 438. The caption sits at 120,270, below
            ' the player's bottom at 256.
            If Me.DisplayMode = "videoandslides" Then
                Me.mediaplayer.Width = 320
                Me.mediaplayer.Height = 240
                Me.mplayer_stack.Width = 320
                Me.mplayer_stack.Height = 244 '+4
                Me.mplayer_border.Width = 324
                Me.mplayer_border.Height = 244 '+4

                Canvas.SetLeft(Me.slides, 490)
                Canvas.SetLeft(Me.slideborder, 490)
                Canvas.SetTop(Me.slideborder, 12)
                Me.slides.Width = 400
                Me.slides.Height = 300
                Me.slideborder.Width = 400
                Me.slideborder.Height = 302
                Canvas.SetLeft(Me.mediaplayer, 114)
                Canvas.SetTop(Me.mediaplayer, 12)
                Canvas.SetLeft(Me.mplayer_border, 114)
                Canvas.SetTop(Me.mplayer_border, 12)
                Canvas.SetLeft(Me.mplayer_stack, 114)
                Canvas.SetTop(Me.mplayer_stack, 12)
                Canvas.SetLeft(Me.Caption, 120)
                Canvas.SetTop(Me.Caption, 270)

                If Me.isaudioonly = 1 Then 'audio only
                    Canvas.SetLeft(Me.audioonly, 114)
                    Canvas.SetTop(Me.audioonly, 12)
                End If
            End If

            ' Both desktop modes hide the slides. Their player heights end above the strip top of
            ' 320: 7 plus 294 is 301 for video and 7 plus 300 is 307 for audio.
            If Me.DisplayMode = "videodesktop" Or Me.DisplayMode = "audiodesktop" Then
                Me.slides.Visibility = Windows.Visibility.Collapsed
                Me.SlidesStackPanel.Visibility = Windows.Visibility.Collapsed
                Me.mediaplayer.Visibility = Windows.Visibility.Visible
                Me.mplayer_stack.Visibility = Windows.Visibility.Visible

                If Me.DisplayMode = "videodesktop" Then
                    Me.mediaplayer.Width = 600
                    Me.mediaplayer.Height = 294
                    Me.mplayer_stack.Width = 600
                    Me.mplayer_stack.Height = 294
                    Canvas.SetLeft(Me.mplayer_stack, 170)

                Else
                    Me.mediaplayer.Width = 398
                    Me.mediaplayer.Height = 300
                    Me.mplayer_stack.Width = 398
                    Me.mplayer_stack.Height = 300
                    Canvas.SetLeft(Me.mplayer_stack, 280)


                End If


            End If

        Else
            ' Without thumbnails, every part of the strip is collapsed, including the scrollbar.
            Me.Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
            Me.ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
            Me.ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
            Me.ThumbnailsViewer.Visibility = Windows.Visibility.Collapsed
        End If

    End Sub


    '########################################################################################################################################
    '########################################################################################################################################
    Private Sub MousePosition(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            ' Checks the host's real state rather than the IsFullScreen field, so nothing happens
            ' while the host is windowed even if the handler is still attached.
            If Not Application.Current.Host.Content.IsFullScreen Then 'ONLY DO THE FOLOWING BELOW IF FULL SCREEN IS ENABLED
                Exit Sub
            End If

            ' GetPosition(Nothing) measures from the plugin root. If transportbox's top is 1000,
            ' the controls show for any pointer Y above 800. An unset top reads as 0, making the
            ' threshold minus 200.
            If e.GetPosition(Nothing).Y > transportbox.GetValue(Canvas.TopProperty) - 200 Then 'if the mouse is within 200 pixels above the transport box display elements


                TransportStackPanel.Visibility = Windows.Visibility.Visible
                transportbox.Visibility = Windows.Visibility.Visible
                PosSliderBox.Visibility = Windows.Visibility.Visible
                ViewsPanel.Visibility = Windows.Visibility.Visible
                volumebox.Visibility = Windows.Visibility.Visible
                CompleteTransportBackground.Visibility = Windows.Visibility.Visible

                Try
                    If Me.isDisplayingThumbs = 1 Then
                        Me.ThumbnailsViewer.Visibility = Windows.Visibility.Visible
                        Me.Thumbnailstackpanel.Visibility = Windows.Visibility.Visible
                        Me.ThumbnailBorder.Visibility = Windows.Visibility.Visible
                        Me.thumb_left_btn.Visibility = Windows.Visibility.Visible
                        Me.thumb_right_btn.Visibility = Windows.Visibility.Visible
                        Try
                            ' In full screen the scrollbar also requires deliverymode to differ
                            ' from "live". The And operator evaluates both conditions.
                            If totalthumbnails > 10 And deliverymode <> "live" Then
                                Me.ThumbnailScrollBar.Visibility = Windows.Visibility.Visible
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try


            Else 'else for the detection of the mouse in the bottom of the player

                ' Hiding also collapses the caption panels, which the showing branch does not
                ' reopen.
                TransportStackPanel.Visibility = Windows.Visibility.Collapsed
                transportbox.Visibility = Windows.Visibility.Collapsed
                PosSliderBox.Visibility = Windows.Visibility.Collapsed
                ViewsPanel.Visibility = Windows.Visibility.Collapsed
                volumebox.Visibility = Windows.Visibility.Collapsed
                CompleteTransportBackground.Visibility = Windows.Visibility.Collapsed
                CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
                CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed


                ' The thumbnail parts are hidden whether or not isDisplayingThumbs is set.
                Try
                    Me.Thumbnailstackpanel.Visibility = Windows.Visibility.Collapsed
                    Me.ThumbnailBorder.Visibility = Windows.Visibility.Collapsed
                    Me.ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
                    Me.ThumbnailsViewer.Visibility = Windows.Visibility.Collapsed
                    Me.thumb_left_btn.Visibility = Windows.Visibility.Collapsed
                    Me.thumb_right_btn.Visibility = Windows.Visibility.Collapsed
                Catch ex As Exception

                End Try


            End If


        Catch ex As Exception

        End Try
    End Sub

End Class
