' Handles the UI events of a media player page: mouse-over dimming of buttons, caption colour and
' visibility choices, a help panel toggle, a thumbnail strip that is shown, hidden and filled with
' slide thumbnails on first use, and a script-callable method that the host page uses to pass in
' slide settings. The handlers share fields such as isPaused, DisplayCaptions, IsFullScreen,
' isDisplayingThumbs, hasloadedThumbs, totalthumbnails, thumbnailname and deliverymode.
' localthumblink is what sets totalthumbnails and thumbnailname, and LoadThumbs adds nothing while
' the count is still zero. Every step sits in its own Try with an empty Catch, so a failing step
' is skipped without notice and the changes made before it stay in place.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Shapes
Imports System.Windows.Media.Imaging
Imports System.Windows.Browser
Imports System.Windows.Resources
Imports System.IO.IsolatedStorage

Partial Public Class Page

    Inherits UserControl

    ''' <summary>
    ''' Each MouseEnter/MouseLeave pair in this class uses the same hover cue: the button drops to
    ''' half opacity while the pointer is over it and returns to 1 when the pointer leaves.
    ''' </summary>
    Private Sub default_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            default_btn.Opacity = 0.5
        Catch ex As Exception
        End Try
    End Sub

    Private Sub default_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            default_btn.Opacity = 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chat_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            ' The chat page URI is resolved relative to the hosting page. It opens in a window
            ' target named "_newWindow", and the feature string fixes that window at 560x500 with
            ' scrollbars and no toolbar or menu bar.
            HtmlPage.Window.Navigate(New Uri("chatpage.html", UriKind.Relative), "_newWindow", "toolbar=0, menubar=0, resizable=0, scrollbars=1, width=560, height=500")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chat_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            chat_btn.Opacity = 0.5
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chat_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            chat_btn.Opacity = 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub pause_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            pause_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
        
    End Sub

    Private Sub pause_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            ' While isPaused is 1 the pause button stays at half opacity after the pointer leaves,
            ' so the dimmed state also marks the player as paused. Any other value restores full
            ' opacity.
            If isPaused = 1 Then
                pause_btn.Opacity = 0.5
            Else
                pause_btn.Opacity = 1
            End If
        Catch ex As Exception

        End Try
        
    End Sub

    Private Sub details_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            details_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
        
    End Sub

    Private Sub details_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            details_btn.Opacity = 1
        Catch ex As Exception

        End Try
        
    End Sub

    Private Sub play_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            play_btn.Opacity = 0.5
        Catch ex As Exception

        End Try        
    End Sub

    Private Sub play_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            play_btn.Opacity = 1
        Catch ex As Exception

        End Try        
    End Sub

    Private Sub zenlerialogo_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mediaplayer_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ViewsPanel_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)

    End Sub

    Private Sub ViewsPanel_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)

    End Sub

    Private Sub details_btn_ImageFailed(ByVal sender As Object, ByVal e As System.Windows.ExceptionRoutedEventArgs) Handles details_btn.ImageFailed

    End Sub

    Private Sub help_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            ' Hovering over help closes the caption options popup (its stack and background
            ' panels) as well as dimming the help button.
            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
            help_btn.Opacity = 0.5
        Catch ex As Exception
            
        End Try

    End Sub

    Private Sub help_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            help_btn.Opacity = 1
        Catch ex As Exception
            
        End Try
        
    End Sub

    Private Sub whitecaptions_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            whitecaptions_btn.Opacity = 0.5
        Catch ex As Exception

        End Try

    End Sub

    Private Sub whitecaptions_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            ' DisplayCaptions = 1 marks captions as on. By the end of this handler CaptionColor is
            ' "White", the value set at the later assignment.
            DisplayCaptions = 1
            CaptionColor = "Black"
            
            Dim Whitebrush As New SolidColorBrush(Colors.White)
            Dim Blackbrush As New SolidColorBrush(Colors.Black)

            'set caption text color to white
            Caption.Foreground = Whitebrush
            ' caption_btn is left at half opacity as the "captions on" mark. The nocaptions
            ' handler sets it back to 1.
            CaptionColor = "White"
            Caption.Visibility = Windows.Visibility.Visible
            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
            caption_btn.Opacity = 0.5
        Catch ex As Exception

        End Try

    End Sub

    Private Sub whitecaptions_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            whitecaptions_btn.Opacity = 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub blackcaptions_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            DisplayCaptions = 1
            'set caption text to black
            Dim Whitebrush As New SolidColorBrush(Colors.Black)
            Dim Blackbrush As New SolidColorBrush(Colors.White)
            Caption.Foreground = Whitebrush
            CaptionColor = "Black"
            Caption.Visibility = Windows.Visibility.Visible
            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
            caption_btn.Opacity = 0.5

            'make sure you reset the screen to default
            If IsFullScreen = 0 Then
                ResetScreenElements()
            End If

        Catch ex As Exception
            
        End Try
    End Sub

    Private Sub blackcaptions_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            blackcaptions_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
    End Sub

    Private Sub blackcaptions_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            blackcaptions_btn.Opacity = 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub nocaptions_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            ' Turning captions off closes the options popup, hides the caption text, restores
            ' caption_btn to full opacity and clears DisplayCaptions, which undoes each change the
            ' two colour handlers make.
            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
            Caption.Visibility = Windows.Visibility.Collapsed
            caption_btn.Opacity = 1
            DisplayCaptions = 0

            'make sure you reset the screen to default
            If IsFullScreen = 0 Then
                ResetScreenElements()
            End If
        Catch ex As Exception
        End Try
        
    End Sub

    Private Sub nocaptions_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            nocaptions_btn.Opacity = 0.5
        Catch ex As Exception

        End Try        
    End Sub

    Private Sub nocaptions_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            nocaptions_btn.Opacity = 1
        Catch ex As Exception

        End Try        
    End Sub

    ''' <summary>
    ''' Leaving the popup's background panel closes it, the same way that picking an option or
    ''' hovering over help does.
    ''' </summary>
    Private Sub CaptionsBackgroundPanel_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            CaptionsStackPanel.Visibility = Windows.Visibility.Collapsed
            CaptionsBackgroundPanel.Visibility = Windows.Visibility.Collapsed
        Catch ex As Exception

        End Try
    End Sub

    Private Sub help_btn_ImageFailed(ByVal sender As Object, ByVal e As System.Windows.ExceptionRoutedEventArgs) Handles help_btn.ImageFailed

    End Sub


    Private Sub help_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try
        Catch ex As Exception

        End Try

        Try

            ' Each click switches HelpStack between Collapsed and Visible.
            If HelpStack.Visibility = Windows.Visibility.Collapsed Then
                HelpStack.Visibility = Windows.Visibility.Visible
            Else
                HelpStack.Visibility = Windows.Visibility.Collapsed
            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub slideviewer_btn_MouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        Try
            ' The video loader is hidden in its own Try, so a failure here still lets the
            ' thumbnail toggle below run.
            videoloader.Visibility = Windows.Visibility.Collapsed
        Catch ex As Exception

        End Try

        Try

            ' isDisplayingThumbs flips the strip. It is hidden through opacity 0 and height 0
            ' rather than through Visibility, so the loaded items stay in the viewer and are not
            ' rebuilt when the strip is shown again.
            If isDisplayingThumbs = 1 Then
                isDisplayingThumbs = 0
                Thumbnailstackpanel.Opacity = 0
                ThumbnailScrollBar.Opacity = 0
                ThumbnailBorder.Opacity = 0
                ThumbnailsViewer.Opacity = 0
                thumb_right_btn.Opacity = 0
                thumb_left_btn.Opacity = 0
                ThumbnailsViewer.Height = 0
                Thumbnailstackpanel.Height = 0
                ThumbnailScrollBar.Opacity = 0
            Else
                isDisplayingThumbs = 1

                Thumbnailstackpanel.Opacity = 1
                ThumbnailBorder.Opacity = 1
                ThumbnailsViewer.Opacity = 1
                thumb_right_btn.Opacity = 1
                thumb_left_btn.Opacity = 1
                ' Showing the strip restores the 150-pixel heights of the viewer and stack panel,
                ' then starts the fade-in storyboard.
                ThumbnailsViewer.Height = 150
                Thumbnailstackpanel.Height = 150
                ThumbnailScrollBar.Opacity = 1
                myThumnailsSlideFader.Begin()

            End If

        Catch ex As Exception

        End Try

        Try
            ' The strip's height has just changed, so the layout is recomputed:
            ' ResetScreenElements in windowed mode, ScreenSizer in full-screen mode.
            If IsFullScreen = 0 Then
                ResetScreenElements()
            Else
                ScreenSizer()
            End If
        Catch ex As Exception

        End Try

        Try
            ' On the first load the containers are made Visible and opaque. After that, showing
            ' and hiding rely only on opacity and height.
            If hasloadedThumbs = 0 Then
                Thumbnailstackpanel.Visibility = Windows.Visibility.Visible
                ThumbnailBorder.Visibility = Windows.Visibility.Visible
                ThumbnailsViewer.Visibility = Windows.Visibility.Visible

                Thumbnailstackpanel.Opacity = 1
                ThumbnailsViewer.Opacity = 1

                Try
                    ' In live delivery mode LoadThumbs is never called, so the strip stays empty
                    ' and hasloadedThumbs stays 0.
                    If deliverymode <> "live" Then
                        LoadThumbs()
                        ' The flag is set here only when the deck has thumbnails, so a
                        ' zero count is retried on a later click.
                        If totalthumbnails <> 0 Then hasloadedThumbs = 1
                    End If
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try

        Try
            ' The scrollbar appears only for non-live delivery with more than 10 thumbnails. For
            ' example, 12 shows it and 8 or 10 collapses it.
            If deliverymode <> "live" And totalthumbnails > 10 Then
                ThumbnailScrollBar.Visibility = Windows.Visibility.Visible
            Else
                ThumbnailScrollBar.Visibility = Windows.Visibility.Collapsed
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub slideviewer_btn_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            slideviewer_btn.Opacity = 0.5
        Catch ex As Exception

        End Try
        
    End Sub

    Private Sub slideviewer_btn_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Try
            slideviewer_btn.Opacity = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ScriptableMember lets browser script call this once the object has been registered with
    ''' HtmlPage. Every argument arrives as a string and is parsed in its own Try, so a bad value
    ''' skips only that setting and the field keeps its earlier value.
    ''' </summary>
    <ScriptableMember()> _
    Public Sub localthumblink(ByVal thumbnails As String, ByVal totalslides As String, ByVal startmarker As String, ByVal silverlightskin As String, ByVal enabledsilverlightbuttons As String, ByVal splashslide As String)

        Try

            Try
                ' A non-numeric totalslides throws here and leaves totalthumbnails unchanged. The
                ' splash check below then runs with that unchanged count.
                totalthumbnails = CType(totalslides, Integer)
            Catch ex As Exception

            End Try

            Try
                thumbnailname = thumbnails
            Catch ex As Exception

            End Try

            Try
                startingmarker = CType(startmarker, Integer)
            Catch ex As Exception

            End Try

            Try

                ' A skin value longer than one character gets "#" prepended, and an empty or
                ' one-character value falls back to "#000000". Substring(1) then removes the "#"
                ' again, so "1A2B3C" reaches ConvertColorCode as "1A2B3C" and an empty value
                ' reaches it as "000000".
                If Len(silverlightskin) > 1 Then
                    silverlightskin = "#" & silverlightskin
                Else
                    silverlightskin = "#000000"
                End If

                ConvertedColor = CType(ConvertColorCode(silverlightskin.Substring(1)), Color)
                ' One colour fills the border, canvas, scrollbar and thumbnail panel.
                ' BackFillBrush is a single instance shared by CanvasBorder and
                ' Thumbnailstackpanel.
                BackFillBrush = New SolidColorBrush(ConvertedColor)
                CanvasBorder.Fill = BackFillBrush
                MCanvas.Background = New SolidColorBrush(ConvertedColor)
                ThumbnailScrollBar.Background = New SolidColorBrush(ConvertedColor)
                Thumbnailstackpanel.Background = BackFillBrush

            Catch ex As Exception

            End Try

            Try
                ' The button setting must parse as an Integer. If it doesn't, neither the field
                ' nor EnableInterfaceButtonState is updated.
                EnabledInterfaceButtons = CType(enabledsilverlightbuttons, Integer)
                EnableInterfaceButtonState(EnabledInterfaceButtons)
            Catch ex As Exception

            End Try

            Try

                ' The splash slide is loaded only when splashslide parses to a number above 0 and
                ' totalthumbnails, set earlier in this same call, is above 0. With thumbnailname
                ' "deck_" and splashslide "3" the image is slides/deck_3.jpg. A non-numeric
                ' splashslide makes CDbl throw and skips the splash.
                If CDbl(splashslide) > 0 And totalthumbnails > 0 Then
                    slidelink = New Uri("slides/" + thumbnailname + splashslide + ".jpg", UriKind.RelativeOrAbsolute)
                    slides.Source = New BitmapImage(New Uri(slidelink.ToString, UriKind.Relative))
                    mySlideFader.Begin()
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds one rectangle per slide thumbnail in ThumbnailsViewer, at most once. hasloadedThumbs
    ''' guards against adding the items twice.
    ''' </summary>
    Public Sub LoadThumbs()

        Try
        Catch ex As Exception

        End Try

        Try


            Try

                ' And binds tighter than Or, so this reads as (isLocal = 1 And not loaded) Or
                ' (deliverymode = "local" And not loaded). HtmlPage.Window.CreateInstance asks the
                ' page's script to create a "localthumbnail_id" object.
                If isLocal = 1 And hasloadedThumbs = 0 Or deliverymode = "local" And hasloadedThumbs = 0 Then
                    Try
                        HtmlPage.Window.CreateInstance("localthumbnail_id")
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception

            End Try


            ' The strip is built only if totalthumbnails is nonzero when this line runs. The flag
            ' is set before the loop, so a failure partway through never leads to the items being
            ' added a second time.
            If hasloadedThumbs = 0 And totalthumbnails <> 0 Then
                hasloadedThumbs = 1

                ' With fewer than 6 thumbnails the scroll arrows are hidden and each rectangle is
                ' 180x135. With 6 or more the arrows stay and each is 170x110. For example, 4
                ' slides give four 180x135 tiles without arrows, and 8 give 170x110 tiles with
                ' arrows.
                If totalthumbnails < 6 Then
                    thumb_left_btn.Visibility = Windows.Visibility.Collapsed
                    thumb_right_btn.Visibility = Windows.Visibility.Collapsed
                End If

                ' The loop runs from 1, so it does nothing for a negative count. Items are added
                ' in loop order, so the item at index i-1 shows thumb_i.
                For i As Integer = 1 To totalthumbnails

                    Try
                        ' Thumbnail paths follow slides/<thumbnailname>thumb_<i>.jpg, for example
                        ' slides/deck_thumb_1.jpg.
                        thumb_source = New Uri("slides/" + thumbnailname + "thumb_" + CType(i, String) + ".jpg", UriKind.RelativeOrAbsolute)
                        thumb_image = New BitmapImage

                        ' The failure handler is attached before UriSource is set, so a missing
                        ' image reaches thumbimagefailed, which ignores it. The rectangle is still
                        ' added, with an empty fill.
                        AddHandler thumb_image.ImageFailed, AddressOf thumbimagefailed

                        Try
                            thumb_image.UriSource = thumb_source
                        Catch ex As Exception

                        End Try

                        Try


                            rect_thumbnail = New Rectangle
                            rectThumbBrush = New ImageBrush()
                            rectThumbBrush.ImageSource = thumb_image
                            rect_thumbnail.Fill = rectThumbBrush

                            ' The rectangle itself ignores hit tests, so clicks and hovers go to
                            ' the viewer's item container, which drives selection.
                            rect_thumbnail.IsHitTestVisible = False

                            If totalthumbnails > 5 Then
                                rect_thumbnail.Width = 170
                                rect_thumbnail.Height = 110
                                rect_thumbnail.RadiusX = 7
                                rect_thumbnail.RadiusY = 7

                            Else
                                rect_thumbnail.Width = 180
                                rect_thumbnail.Height = 135
                                rect_thumbnail.RadiusX = 7
                                rect_thumbnail.RadiusY = 7
                            End If



                        Catch ex As Exception

                        End Try

                        Try
                            ThumbnailsViewer.Items.Add(rect_thumbnail)

                        Catch ex As Exception

                        End Try


                    Catch ex As Exception

                    End Try

                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub thumbimageopened(ByVal sender As Object, ByVal e As System.Windows.ExceptionRoutedEventArgs)

        Try

        Catch ex As Exception

        End Try

    End Sub


    Public Sub thumbimagefailed(ByVal sender As Object, ByVal e As System.Windows.ExceptionRoutedEventArgs)

        Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' While IsAutoTaggingThumbnail is 1, every selection change is ignored. Otherwise
    ''' JumptoThumbnail runs only when MouseisWithinViewer is True, so a change made while the
    ''' pointer is outside the viewer does not jump.
    ''' </summary>
    Private Sub ThumbnailsViewer_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs)


        Try
            If IsAutoTaggingThumbnail = 1 Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            If MouseisWithinViewer = True Then
                JumptoThumbnail()
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
