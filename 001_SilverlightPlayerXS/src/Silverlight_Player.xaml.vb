' Lays out the player's Silverlight visual tree to fit the current size of the plugin's host
' content, reading Application.Current.Host.Content.ActualWidth and ActualHeight fresh on every
' call and caching nothing. ScreenSizer first places the elements that every view shares: the
' transport bar and its backgrounds, captions, thumbnails, help, info and loader panels. It then
' chooses a layout for the video and slide areas from the DisplayState string. It reads class
' fields (deliverymode, totalthumbnails, isaudioonly, videoratio) and writes LargeScreenOffset.
' Calling it again after a resize or a DisplayState change repeats the whole layout.
Imports System
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Browser
Imports System.Windows.Shapes.Line
Imports System.Windows.Ink
Imports System.Windows.Browser.HtmlPage
Imports System.Net.Browser
Imports System.Windows.Resources
Imports System.Windows.Controls.Primitives

Partial Public Class Page
    Inherits UserControl

#Region "Screen Resizer"
    ''' <summary>
    ''' Computes every position as an offset from the host's current width or height, so it only
    ''' gives a correct layout when it runs after each size or view change.
    ''' </summary>
    Public Sub ScreenSizer()

        ' The outer Try blocks catch and discard any exception that is not already caught inside.
        ' Each inner Try isolates one group of assignments, so a failure stops only the rest of
        ' its own group and later groups still run. The "slidesonly", "split", "videoonly" and
        ' desktop cases have no inner Try, so an exception there skips the rest of that case.
        Try
        Try
            ' Resize and position player elements according to screen size

            Try

                ' The root canvas is stretched to the full host area so that the absolute Canvas
                ' coordinates set below cover the whole plugin.
                Me.MCanvas.Width = Application.Current.Host.Content.ActualWidth
                Me.MCanvas.Height = Application.Current.Host.Content.ActualHeight

                ' Transport Controlbar
                TransportStackPanel.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - ((TransportStackPanel.Width / 2)) - (ViewsPanel.Width / 2))

                ' The transport bar's left edge, W/2 - TransportStackPanel.Width/2 -
                ' ViewsPanel.Width/2, centres the bar and ViewsPanel together as one strip. Its
                ' top is a fixed distance above the bottom edge.
                TransportStackPanel.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 71)

                ' Transport background objects
                transportbox.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2 - (TransportStackPanel.Width / 2)) - (ViewsPanel.Width / 2) - 6)
                ' The backgrounds share the transport bar's left origin and add fixed pixel
                ' offsets, so they move with the bar when the width changes.
                transportbox.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 68)
                PosSliderBox.SetValue(Canvas.LeftProperty, Application.Current.Host.Content.ActualWidth / 2 - ((TransportStackPanel.Width / 2)) - (ViewsPanel.Width / 2) + 56)
                PosSliderBox.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 62)
                volumebox.SetValue(Canvas.LeftProperty, Application.Current.Host.Content.ActualWidth / 2 - ((TransportStackPanel.Width / 2)) - (ViewsPanel.Width / 2) + 676)
                volumebox.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 66)
                ' ViewsPanel starts exactly where the transport bar ends (origin +
                ' TransportStackPanel.Width), which is why the origin subtracts half of each
                ' panel's width.
                ViewsPanel.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - ((TransportStackPanel.Width / 2)) - (ViewsPanel.Width / 2) + TransportStackPanel.Width)
                ViewsPanel.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 72)

                CompleteTransportBackground.Visibility = Windows.Visibility.Visible
                CompleteTransportBackground.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - ((CompleteTransportBackground.Width / 2)) - 10)
                ' The top is copied from TransportStackPanel, so this line must stay after that
                ' panel's Top is set above, or it would pick up the previous layout's value.
                CompleteTransportBackground.SetValue(Canvas.TopProperty, TransportStackPanel.GetValue(Canvas.TopProperty))

                ' Captions stackpanel
                CaptionsStackPanel.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) + 140)
                ' The captions panel and its background sit right of centre and a fixed distance
                ' above the bottom. The background is offset 8 px left and 3 px up so it frames
                ' the panel.
                CaptionsStackPanel.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 180)
                CaptionsBackgroundPanel.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) + 132)
                CaptionsBackgroundPanel.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 183)
                ' The border is one pixel narrower than the host, which keeps its right edge
                ' inside the visible area.
                CanvasBorder.Width = Application.Current.Host.Content.ActualWidth - 1
                CanvasBorder.Height = Application.Current.Host.Content.ActualHeight
                Thumbnailstackpanel.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 240)

                ' The thumbnail strip has a fixed width of 980 and a left edge of W/2 - 500. For
                ' example, W = 1200 gives left 100 and right edge 1080.
                Thumbnailstackpanel.SetValue(Canvas.LeftProperty, (((Application.Current.Host.Content.ActualWidth) / 2) - 500))
                ThumbnailBorder.SetValue(Canvas.TopProperty, (Application.Current.Host.Content.ActualHeight - 240))
                ThumbnailBorder.SetValue(Canvas.LeftProperty, (((Application.Current.Host.Content.ActualWidth) / 2) - 500))
                Thumbnailstackpanel.Width = 980
                ThumbnailBorder.Width = 980

                ' The scroll bar is only repositioned for non-live delivery with more than 10
                ' thumbnails. Otherwise it keeps its previous position. VB's And does not
                ' short-circuit, so both comparisons are always evaluated.
                If deliverymode <> "live" And totalthumbnails > 10 Then
                    ThumbnailScrollBar.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 108)
                    ThumbnailScrollBar.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - (ThumbnailScrollBar.Width / 2))
                End If

                ' The help, info and loader panels are placed relative to the centre. Each border
                ' is shifted 2 px up and left of its panel so it frames it.
                HelpStack.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 386)
                HelpStack.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - 274)
                InfoStack.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 150)
                InfoStack.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - 150)
                InfoBorder.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 150 - 2)
                InfoBorder.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - 152)
                Loader.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight / 2 - 100)
                Loader.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - 300)
                LoaderBorder.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight / 2 - 102)
                LoaderBorder.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - 302)

            Catch ex As Exception
            End Try

            Try
                ' This sits in its own Try so that a failure to show the audio placeholder does
                ' not stop the view-specific layout below.
                If isaudioonly = 1 Then audioonly.Visibility = Windows.Visibility.Visible
            Catch ex As Exception

            End Try
            ' The view is chosen by exact string match. A DisplayState value that matches no case
            ' leaves the video and slide areas as they were, and only the shared elements above
            ' are updated.
            Select Case DisplayState
                Case "default"

                    ' PLAYER AREA

                    Try


                        ' Default view, first pass: the player gets a third of the host width and
                        ' a third of the height. The extra 4 on the border and stack heights
                        ' allows for the 2 px border on each side. This provisional height is what
                        ' the slide top below is computed from.
                        mplayer_stack.Width = (Application.Current.Host.Content.ActualWidth / 3) - 10
                        mediaplayer.Width = (Application.Current.Host.Content.ActualWidth / 3) - 10
                        mplayer_border.Width = (Application.Current.Host.Content.ActualWidth / 3) - 10


                        mplayer_border.Height = ((Application.Current.Host.Content.ActualHeight / 3) - 10 + 4) ' 4 = 2x2 borderthickness
                        mplayer_stack.Height = ((Application.Current.Host.Content.ActualHeight / 3) - 10 + 4)
                        mediaplayer.Height = ((Application.Current.Host.Content.ActualHeight / 3) - 10)

                    Catch ex As Exception
                    End Try


                    Try
                        slides.Width = (Application.Current.Host.Content.ActualWidth / 2) - 10
                        ' Dividing the width by 1.3333 gives a 4:3 slide area. For example, W =
                        ' 1200 gives a slide width of 590 and a height of about 442.5.
                        slides.Height = (slides.Width) / 1.3333

                        SlidesStackPanel.Width = slides.Width
                        SlidesStackPanel.Height = (slides.Width) / (1.3333) + 1
                        slideborder.Width = slides.Width
                        slideborder.Height = (slides.Width) / (1.3333) + 1

                        ' position slides on center of screen, oriented right from player and with same height

                        SlidesStackPanel.SetValue(Canvas.TopProperty, (Application.Current.Host.Content.ActualHeight / 2) - 2 * (mplayer_stack.Height / 2))
                        ' The top is H/2 minus the provisional player stack height, and the left
                        ' is the player width plus 180. With W = 1200 and H = 900, the stack
                        ' height is 900/3 - 10 + 4 = 294, so top = 450 - 294 = 156 and left = 390
                        ' + 180 = 570.
                        SlidesStackPanel.SetValue(Canvas.LeftProperty, mplayer_stack.Width + 180)

                        slideborder.SetValue(Canvas.TopProperty, (Application.Current.Host.Content.ActualHeight / 2) - 2 * (mplayer_stack.Height / 2))
                        slideborder.SetValue(Canvas.LeftProperty, mplayer_stack.Width + 180)

                        slides.SetValue(Canvas.TopProperty, (Application.Current.Host.Content.ActualHeight / 2) - 2 * (mplayer_stack.Height / 2))
                        slides.SetValue(Canvas.LeftProperty, mplayer_stack.Width + 180)

                        ' The caption is aligned with the player's current left edge and width. At
                        ' this point the player has not yet been moved, so it takes the Left value
                        ' from before this call.
                        Canvas.SetLeft(Caption, mplayer_stack.GetValue(Canvas.LeftProperty))
                        Caption.MinWidth = (mplayer_stack.Width)
                        Caption.Width = mplayer_stack.Width


                    Catch ex As Exception
                    End Try


                    ' default state
                    Try
                        ' Second pass: the player height is recomputed from the width and
                        ' videoratio, replacing the provisional value used for the slide top. For
                        ' example, with width 390 and videoratio 0.75, mediaplayer height is 292.5
                        ' and the stack is 286.5.
                        mplayer_stack.Width = (Application.Current.Host.Content.ActualWidth / 3) - 10
                        mediaplayer.Width = (Application.Current.Host.Content.ActualWidth / 3) - 10
                        mplayer_border.Width = (Application.Current.Host.Content.ActualWidth / 3) - 10

                        mplayer_border.Height = (mediaplayer.Width * videoratio) - 10 + 4  ' 4 = 2x2 borderthickness
                        mplayer_stack.Height = (mediaplayer.Width * videoratio) - 10 + 4
                        mediaplayer.Height = (mediaplayer.Width * videoratio)

                    Catch ex As Exception
                    End Try


                    Try
                        ' The player's top is taken from the slide panel, so the slides block
                        ' above must run first.
                        mplayer_stack.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))
                        mediaplayer.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))
                        mplayer_border.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))

                    Catch ex As Exception
                    End Try

                    ' On hosts wider than 1920 px, the player is shifted 50 px further left.
                    ' Otherwise there is no shift. The audio placeholder below uses the same
                    ' value.
                    If Application.Current.Host.Content.ActualWidth > 1920 Then
                        LargeScreenOffset = 50
                    Else
                        LargeScreenOffset = 0
                    End If
                    Try
                        Try
                            ' The left edge centres a block made of the player, the slides and a
                            ' 10 px gap: (W - (playerWidth + slidesWidth + 10)) / 2 - offset. With
                            ' W = 1200 this gives (1200 - 990) / 2 = 105. The slides keep their
                            ' own left value set above.
                            mediaplayer.SetValue(Canvas.LeftProperty, ((Application.Current.Host.Content.ActualWidth - (mplayer_stack.Width + slides.Width + 10)) / 2) - LargeScreenOffset)
                            mplayer_border.SetValue(Canvas.LeftProperty, ((Application.Current.Host.Content.ActualWidth - (mplayer_stack.Width + slides.Width + 10)) / 2) - LargeScreenOffset)
                            mplayer_stack.SetValue(Canvas.LeftProperty, ((Application.Current.Host.Content.ActualWidth - (mplayer_stack.Width + slides.Width + 10)) / 2) - LargeScreenOffset)


                            ' These visibility settings are in the same Try as the positioning, so
                            ' an error in the lines above would leave these elements with their
                            ' earlier visibility.
                            mediaplayer.Visibility = System.Windows.Visibility.Visible
                            mplayer_stack.Visibility = System.Windows.Visibility.Visible
                            mplayer_border.Visibility = System.Windows.Visibility.Visible

                            slides.Visibility = System.Windows.Visibility.Visible

                            slideborder.Visibility = System.Windows.Visibility.Visible
                            SlidesStackPanel.Visibility = System.Windows.Visibility.Visible

                        Catch ex As Exception
                        End Try


                    Catch ex As Exception
                    End Try

                    Try


                        ' For audio-only content, the video border is hidden. The audioonly panel
                        ' takes the player's left, top and width, with a height of 0.75 times the
                        ' width, so it fills the spot the video would have used.
                        If isaudioonly = 1 Then
                            mplayer_border.Visibility = Windows.Visibility.Collapsed
                            audioonly.SetValue(Canvas.LeftProperty, ((Application.Current.Host.Content.ActualWidth - (mplayer_stack.Width + slides.Width + 10)) / 2) - LargeScreenOffset)
                            audioonly.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))

                            audioonly.Width = mediaplayer.Width
                            audioonly.Height = mediaplayer.Width * 0.75
                        End If


                    Catch ex As Exception
                    End Try


                    ' slides only
                Case "slidesonly"
                    ' Slides-only view: the player stack and border are collapsed, and the slides,
                    ' their panel and their border fill the whole host from the origin.
                    mplayer_stack.Visibility = System.Windows.Visibility.Collapsed
                    mplayer_border.Visibility = Windows.Visibility.Collapsed
                    slides.Visibility = System.Windows.Visibility.Visible
                    SlidesStackPanel.Visibility = System.Windows.Visibility.Visible
                    slideborder.Visibility = System.Windows.Visibility.Visible

                    slideborder.Width = Application.Current.Host.Content.ActualWidth
                    slideborder.Height = Application.Current.Host.Content.ActualHeight
                    SlidesStackPanel.Width = Application.Current.Host.Content.ActualWidth
                    SlidesStackPanel.Height = Application.Current.Host.Content.ActualHeight
                    slides.Width = Application.Current.Host.Content.ActualWidth
                    slides.Height = Application.Current.Host.Content.ActualHeight

                    Canvas.SetTop(slideborder, 0)
                    Canvas.SetTop(SlidesStackPanel, 0)
                    Canvas.SetTop(slides, 0)
                    Canvas.SetLeft(slideborder, 0)
                    Canvas.SetLeft(SlidesStackPanel, 0)
                    Canvas.SetLeft(slides, 0)
                    ' The caption is centred using its current Width and placed 110 px above the
                    ' bottom edge, over the slides.
                    Caption.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 110)
                    Caption.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - Caption.Width / 2)

                ' Split view: the host is divided into halves, with the slides on the right and
                ' the player on the left, both top-aligned with the slides.
                Case "split"
                    mplayer_stack.Visibility = System.Windows.Visibility.Visible
                    mediaplayer.Visibility = System.Windows.Visibility.Visible
                    mplayer_border.Visibility = System.Windows.Visibility.Visible
                    slides.Visibility = System.Windows.Visibility.Visible
                    SlidesStackPanel.Visibility = System.Windows.Visibility.Visible
                    slideborder.Visibility = System.Windows.Visibility.Visible

                    ' move player to the left
                    Canvas.SetLeft(mplayer_stack, 6)
                    Canvas.SetLeft(mplayer_border, 6)
                    Canvas.SetLeft(mediaplayer, 6)
                    ' The Left values and the stack Top set here are overwritten further down once
                    ' the slides are placed. Only mplayer_border and mediaplayer rely on those
                    ' later Top assignments.
                    Canvas.SetTop(mplayer_stack, 7)

                    ' size presentation according to screen available room 
                    SlidesStackPanel.Width = (Application.Current.Host.Content.ActualWidth / 2)
                    ' The slides use a 4:3 area of half the host width, and the panel and border
                    ' are 4 px taller for the border. With W = 1200, the slides are 600 wide and
                    ' 450 tall, and the panel is 454 tall.
                    SlidesStackPanel.Height = (0.75 * (SlidesStackPanel.Width) + 4)
                    slideborder.Width = ((Application.Current.Host.Content.ActualWidth / 2))
                    slideborder.Height = (0.75 * (SlidesStackPanel.Width) + 4)
                    slides.Width = (Application.Current.Host.Content.ActualWidth / 2)
                    slides.Height = (0.75 * (slides.Width))

                    ' position slides on center of screen, oriented right from player and with same height
                    SlidesStackPanel.SetValue(Canvas.TopProperty, (Application.Current.Host.Content.ActualHeight / 2) - slides.Width / 2.2)
                    ' The top is H/2 - slidesWidth/2.2 and the left is 4 px before the centre
                    ' line. With H = 900 and a width of 600, the top is about 177.3 and the left
                    ' is 596.
                    SlidesStackPanel.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - 4)

                    ' resize player to take best of screen available room
                    mediaplayer.Width = (Application.Current.Host.Content.ActualWidth / 2) - 10
                    mplayer_stack.Width = (Application.Current.Host.Content.ActualWidth / 2) - 10
                    mplayer_border.Width = (Application.Current.Host.Content.ActualWidth / 2) - 10

                    ' The player height follows videoratio, minus 10, with the same +4 allowance
                    ' for the stack and border. With a width of 590 and a ratio of 0.75, the
                    ' mediaplayer height is 432.5.
                    mediaplayer.Height = (mediaplayer.Width * (videoratio)) - 10
                    mplayer_stack.Height = (mediaplayer.Width * (videoratio)) - 10 + 4 ' 4 is 2x2 border
                    mplayer_border.Height = (mediaplayer.Width * (videoratio)) - 10 + 4 ' 4 is 2x2 border

                    ' anchor media player controls to slides
                    mplayer_stack.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))
                    mediaplayer.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))
                    mplayer_border.SetValue(Canvas.TopProperty, SlidesStackPanel.GetValue(Canvas.TopProperty))

                    ' The player's right edge is placed 4 px left of the slide panel: left =
                    ' slidesLeft - playerWidth - 4. With the numbers above, that is 596 - 590 - 4
                    ' = 2.
                    mplayer_stack.SetValue(Canvas.LeftProperty, (SlidesStackPanel.GetValue(Canvas.LeftProperty) - mplayer_stack.Width - 4))
                    mediaplayer.SetValue(Canvas.LeftProperty, (SlidesStackPanel.GetValue(Canvas.LeftProperty) - mplayer_stack.Width - 4))
                    mplayer_border.SetValue(Canvas.LeftProperty, (SlidesStackPanel.GetValue(Canvas.LeftProperty) - mplayer_stack.Width - 4))

                    ' Uniform stretch keeps the video's aspect ratio inside the box, so a box that
                    ' does not match the source ratio shows empty bands instead of distortion.
                    mediaplayer.Stretch = System.Windows.Media.Stretch.Uniform


                ' Video-only view: the slide panel is collapsed and the player is anchored at the
                ' origin of the canvas.
                Case "videoonly"
                    mediaplayer.Visibility = System.Windows.Visibility.Visible
                    mplayer_stack.Visibility = System.Windows.Visibility.Visible
                    mplayer_border.Visibility = Windows.Visibility.Visible
                    SlidesStackPanel.Visibility = System.Windows.Visibility.Collapsed

                    ' move player to the left
                    Canvas.SetLeft(mplayer_stack, 0)
                    Canvas.SetTop(mplayer_stack, 0)
                    Canvas.SetLeft(mplayer_border, 0)
                    Canvas.SetTop(mplayer_border, 0)
                    Canvas.SetLeft(mediaplayer, 0)
                    Canvas.SetTop(mediaplayer, 0)

                    ' size player to take best of screen available room
                    mplayer_stack.Height = (videoratio * Application.Current.Host.Content.ActualHeight)
                    mediaplayer.Height = (videoratio * Application.Current.Host.Content.ActualHeight)
                    mplayer_border.Height = (videoratio * Application.Current.Host.Content.ActualHeight)

                    mplayer_stack.Width = Application.Current.Host.Content.ActualWidth
                    mplayer_border.Height = (videoratio * Application.Current.Host.Content.ActualHeight)
                    mediaplayer.Width = Application.Current.Host.Content.ActualWidth
                    mplayer_border.Width = Application.Current.Host.Content.ActualWidth
                    mplayer_border.Height = (videoratio * Application.Current.Host.Content.ActualHeight)

                    mediaplayer.Stretch = System.Windows.Media.Stretch.Uniform

                    ' The caption is centred on its own Width, 110 px above the bottom, overlaying
                    ' the video.
                    Caption.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 110)
                    Caption.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - Caption.Width / 2)

                ' The video-desktop view hides the slides and gives the player almost the whole
                ' host.
                Case "vdesktop" ' desktop-web browser simulation in video
                    mediaplayer.Visibility = System.Windows.Visibility.Visible
                    mplayer_stack.Visibility = System.Windows.Visibility.Visible
                    slides.Visibility = System.Windows.Visibility.Collapsed

                    ' move player to the left
                    Canvas.SetLeft(mplayer_stack, 6)
                    Canvas.SetTop(mplayer_stack, 7)

                    ' These fixed sizes are replaced a few lines later by sizes based on the host.
                    ' Only the Stretch setting between them lasts.
                    mediaplayer.Width = (760 + 220)
                    mediaplayer.Height = 480
                    mplayer_stack.Width = (760 + 220)
                    mplayer_stack.Height = 480
                    mediaplayer.Stretch = System.Windows.Media.Stretch.Uniform

                    ' The player gets the host size minus 100 in each direction and is centred
                    ' horizontally. For example, W = 1200 gives a width of 1100 and a left edge of
                    ' 50. The stack keeps the top of 7 set above, and the mediaplayer's top is not
                    ' changed in this case.
                    mediaplayer.Width = (Application.Current.Host.Content.ActualWidth - 100)
                    mediaplayer.Height = (Application.Current.Host.Content.ActualHeight - 100)

                    mediaplayer.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - (mediaplayer.Width / 2))

                    mplayer_stack.Width = (Application.Current.Host.Content.ActualWidth - 100)
                    mplayer_stack.Height = (Application.Current.Host.Content.ActualHeight - 100)

                    mplayer_stack.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - (mplayer_stack.Width / 2))

                    ' The caption is made wider than in the other views, with a minimum of 720 and
                    ' a width of 920, and is centred near the bottom.
                    Caption.MinWidth = 720
                    Caption.Width = (720 + 200)
                    Caption.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 110)
                    Caption.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - Caption.Width / 2)

                ' The audio-desktop view mirrors the video-desktop layout. Only the initial fixed
                ' size of 636x480 differs, and it is overwritten just below in the same way.
                Case "adesktop" ' desktop-web browser simulation in audio
                    mediaplayer.Visibility = System.Windows.Visibility.Visible
                    mplayer_stack.Visibility = System.Windows.Visibility.Visible
                    slides.Visibility = System.Windows.Visibility.Collapsed

                    ' move player to the left
                    Canvas.SetLeft(mplayer_stack, 6)
                    Canvas.SetTop(mplayer_stack, 7)

                    mediaplayer.Width = 636
                    mediaplayer.Height = 480
                    mplayer_stack.Width = 636
                    mplayer_stack.Height = 480
                    mediaplayer.Stretch = System.Windows.Media.Stretch.Uniform

                    ' As in the video-desktop case, the final size is the host minus 100 in each
                    ' direction, centred horizontally. The vertical position of the stack stays at
                    ' 7.
                    mediaplayer.Width = (Application.Current.Host.Content.ActualWidth - 100)
                    mediaplayer.Height = (Application.Current.Host.Content.ActualHeight - 100)

                    mediaplayer.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - (mediaplayer.Width / 2))

                    mplayer_stack.Width = (Application.Current.Host.Content.ActualWidth - 100)
                    mplayer_stack.Height = (Application.Current.Host.Content.ActualHeight - 100)

                    mplayer_stack.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - (mplayer_stack.Width / 2))

                    ' The caption settings match the video-desktop view: minimum 720, width 920,
                    ' 110 px above the bottom, and centred using the width just assigned.
                    Caption.MinWidth = 720
                    Caption.Width = (720 + 200)
                    Caption.SetValue(Canvas.TopProperty, Application.Current.Host.Content.ActualHeight - 110)
                    Caption.SetValue(Canvas.LeftProperty, (Application.Current.Host.Content.ActualWidth / 2) - Caption.Width / 2)

            End Select

        Catch ex As Exception
        End Try
        Catch
        End Try

    End Sub

#End Region

End Class
