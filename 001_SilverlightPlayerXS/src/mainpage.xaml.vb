' Handles mouse input for the slide thumbnail strip and two overlay panels of the player page, and
' hides interface buttons by a numeric state. The arrow and hover handlers set MouseisWithinViewer
' and thumbslidejumpoverride and move ThumbnailsViewer.SelectedIndex. Releasing the mouse over the
' viewer calls JumptoThumbnail, which loads the slide image for the selected thumbnail and calls
' jumptoslide to seek the media player to that slide's timeline marker. While
' thumbslidejumpoverride is 1, JumptoThumbnail loads nothing and seeks nothing, so the arrow
' handlers set it on enter and click and clear it on leave.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Shapes
Imports System.Windows.Media.Imaging
Imports System.Windows.Browser


Partial Public Class Page
    Inherits System.Windows.Controls.UserControl

    Private Sub ThumbnailsViewer_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub thumbtack_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
    End Sub

    ''' <summary>
    ''' Marks the pointer as inside the thumbnail area; the leave handlers set it back to False.
    ''' </summary>
    Private Sub ThumbnailsViewer_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = True
    End Sub

    ''' <summary>
    ''' Setting the override here means an arrow press only moves the selection, without
    ''' JumptoThumbnail loading a slide or seeking.
    ''' </summary>
    Private Sub thumb_left_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = True
        thumbslidejumpoverride = 1
    End Sub

    ''' <summary>
    ''' Resetting the override on leave lets a later release over a thumbnail reach
    ''' JumptoThumbnail's loading branch again.
    ''' </summary>
    Private Sub thumb_left_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = False
        thumbslidejumpoverride = 0
    End Sub


    ''' <summary>
    ''' Steps the selection back one thumbnail; thumbnailscrollratio ends up 1 in every delivery
    ''' mode, so the mode checks do not change the step.
    ''' </summary>
    Private Sub thumb_left_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            thumbslidejumpoverride = 1
            thumbnailscrollratio = 1
            If deliverymode = "live" Then
                thumbnailscrollratio = 1
            End If
            If deliverymode = "local" Or deliverymode = "ondemand" Then
                'jump one video thumbnail

                thumbnailscrollratio = 1

            End If
            Try

                ' Both branches step back by one while the ratio is 1, stopping at the first thumbnail.
                If ThumbnailsViewer.SelectedIndex - thumbnailscrollratio > 0 Then


                    ThumbnailsViewer.SelectedIndex = ThumbnailsViewer.SelectedIndex - thumbnailscrollratio
                Else
                    ' Example: from index 0, Math.Max(-1, 0) keeps the selection at 0 instead of
                    ' assigning -1.
                    ThumbnailsViewer.SelectedIndex = Math.Max(ThumbnailsViewer.SelectedIndex - 1, 0)
                End If

            Catch ex As Exception

            End Try


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Steps the selection forward by thumbnailscrollratio, which is 1 in every delivery mode;
    ''' there is no upper clamp here.
    ''' </summary>
    Private Sub thumb_right_btn_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            thumbslidejumpoverride = 1
            thumbnailscrollratio = 1
            If deliverymode = "live" Then

                thumbnailscrollratio = 1

                If livethumbnailcounter > 10 Then
                End If
            End If

            If deliverymode = "local" Or deliverymode = "ondemand" Then
                'jump one video thumbnail

                thumbnailscrollratio = 1
                thumbnailscrollratio = 1
            End If


            'wher thumbnail jump is placed

            Try
                ' Example: at index 4 the selection becomes 5; an exception from setting an index
                ' past the last item is swallowed by the inner Catch.
                ThumbnailsViewer.SelectedIndex = ThumbnailsViewer.SelectedIndex + thumbnailscrollratio

            Catch ex As Exception

            End Try


        Catch ex As Exception

        End Try

    End Sub

    Private Sub thumb_right_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = True
        thumbslidejumpoverride = 1
    End Sub

    Private Sub thumb_right_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = False
        thumbslidejumpoverride = 0
    End Sub

    Private Sub HelpStack_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            ' Only hides the help panel; a click never makes it visible again.
            If HelpStack.Visibility = Visibility.Visible Then
                HelpStack.Visibility = Visibility.Collapsed
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub InfoStack_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            ' The info panel and its border are collapsed together, so the border is not left
            ' showing on its own.
            If InfoStack.Visibility = Visibility.Visible Then
                InfoStack.Visibility = Visibility.Collapsed
                InfoBorder.Visibility = Visibility.Collapsed

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ThumbnailBorder_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
    End Sub

    Private Sub Thumbnailstackpanel_MouseLeftButtonDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ThumbnailsViewer_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = False
        ' Clears the slide image path that JumptoThumbnail records on each load in local and
        ' ondemand modes.
        lastLoadThumbnailName = ""
    End Sub

    Private Sub Thumbnailstackpanel_MouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = True
    End Sub

    Private Sub Thumbnailstackpanel_MouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        MouseisWithinViewer = False

    End Sub

    ''' <summary>
    ''' Maps the scroll bar value onto a thumbnail index, value times totalthumbnails, rounded by
    ''' CInt; e.g. 0.5 with 40 thumbnails selects index 20.
    ''' </summary>
    Private Sub ThumbnailScrollBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of System.Double))
        Try
            ' IsAutoTaggingThumbnail is 1 only while the index is assigned; if the assignment
            ' throws, the reset below is skipped and the flag stays 1.
            IsAutoTaggingThumbnail = 1
            ThumbnailsViewer.SelectedIndex = CInt(totalthumbnails * ThumbnailScrollBar.Value)
            IsAutoTaggingThumbnail = 0


        Catch ex As Exception

        End Try

    End Sub


    Private Sub ThumbnailScrollBar_MouseLeftButtonUp(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ThumbnailsViewer_MouseLeftButtonUp(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        Try
            ' Mouse release over the viewer is where the selected thumbnail is turned into a slide
            ' image and a seek.
            JumptoThumbnail()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shows the slide for ThumbnailsViewer.SelectedIndex and seeks playback to it; every failure
    ''' is swallowed, leaving the current slide and position unchanged.
    ''' </summary>
    Sub JumptoThumbnail()
        Try

            ' Live mode takes the image path directly from livethumbnailarray at the selected
            ' index and performs no seek.
            If deliverymode = "live" Then
                ' Nothing is loaded in the videodesktop display mode or while the arrow override
                ' is 1.
                If thumbslidejumpoverride <> 1 And DisplayMode <> "videodesktop" And DisplayMode <> "videodesktop" Then
                    slides.Source = New BitmapImage(New Uri(livethumbnailarray(ThumbnailsViewer.SelectedIndex).ToString, UriKind.Relative))

                End If
            End If

            ' Local and ondemand modes build the image path from the index and then seek to the
            ' matching marker.
            If deliverymode = "local" Or deliverymode = "ondemand" Then 'ondemand and local
                If thumbslidejumpoverride <> 1 Then 'prevents multiple image changes
                    Try
                        If DisplayMode <> "videodesktop" And DisplayMode <> "videodesktop" Then
                            ' The fade animation starts before the new image source is set.
                            mySlideFader.Begin()
                            ' Audio-only and slide modes build the same path: "slides/" &
                            ' thumbnailname & (index + 1) & ".jpg"; e.g. index 2 gives
                            ' thumbnailname followed by 3.jpg.
                            If isaudioonly = 1 Then
                                If ThumbnailsViewer.SelectedIndex = 0 Then
                                    slides.Source = New BitmapImage(New Uri("slides/" & thumbnailname & CType(ThumbnailsViewer.SelectedIndex + 1, Integer).ToString & ".jpg", UriKind.Relative))
                                    lastLoadThumbnailName = "slides/" & thumbnailname & CType(ThumbnailsViewer.SelectedIndex + 1, Integer).ToString & ".jpg"
                                Else
                                    slides.Source = New BitmapImage(New Uri("slides/" & thumbnailname & CType(ThumbnailsViewer.SelectedIndex + 1, Integer).ToString & ".jpg", UriKind.Relative))
                                    lastLoadThumbnailName = "slides/" & thumbnailname & CType(ThumbnailsViewer.SelectedIndex + 1, Integer).ToString & ".jpg"
                                End If
                            Else
                                slides.Source = New BitmapImage(New Uri("slides/" & thumbnailname & CType(ThumbnailsViewer.SelectedIndex + 1, Integer).ToString & ".jpg", UriKind.Relative))
                                lastLoadThumbnailName = "slides/" & thumbnailname & CType(ThumbnailsViewer.SelectedIndex + 1, Integer).ToString & ".jpg"
                            End If

                        End If

                    Catch ex As Exception

                    End Try


                    ' Audio-only mode passes the raw index while slide mode passes index + 1, so
                    ' selecting index 3 seeks to the marker numbered 3 for audio and 4 for slides.
                    If isaudioonly = 1 Then 'the mp3 thumbnails include the first thumb. this image is not displayed and results in an invalid thumb
                        If ThumbnailsViewer.SelectedIndex = 0 Then
                            jumptoslide("", ThumbnailsViewer.SelectedIndex)
                        Else
                            jumptoslide("", ThumbnailsViewer.SelectedIndex)
                        End If
                    Else 'display slide images
                        ' Thumbnail index 0 corresponds to the marker whose number before ".htm"
                        ' is 1.
                        jumptoslide("", ThumbnailsViewer.SelectedIndex + 1)
                    End If


                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves playback to the slide marker of the given slide: the marker whose text holds
    ''' slidename or, when slidename is "", whose number before ".htm" equals slidenumber, e.g. 12
    ''' in "slides/=lectures=Intro-Bio-D-T=12.htm". With no such marker the position is kept.
    ''' </summary>
    Public Sub jumptoslide(ByVal slidename As String, ByVal slidenumber As Integer)
        Try
            ' Markers are scanned in the player's order and the first match wins.
            For Each slidemarker As TimelineMarker In mediaplayer.Markers
                If slidemarker.Text.Contains("slides") Then
                    ' Val of an empty match is 0, so a slides marker without digits before ".htm"
                    ' matches only when slidenumber is 0.
                    If (slidename <> "" And slidemarker.Text.Contains(slidename)) Or (slidename = "" And Val(System.Text.RegularExpressions.Regex.Match(slidemarker.Text, "(\d+)\.htm").Groups(1).Value) = slidenumber) Then
                        ' SlidePosition keeps the marker time as well as applying it to the
                        ' player.
                        SlidePosition = slidemarker.Time
                        mediaplayer.Position = SlidePosition
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Hides a fixed set of controls for each State by making them fully transparent, not
    ''' hit-testable and cursorless; nothing here shows them again, and values outside 2 to 9 change
    ''' nothing.
    ''' </summary>
    Sub EnableInterfaceButtonState(ByVal State As Integer)

        Try

            'captions and slides only
            If State = 2 Then
                ' State 2 hides the caption button only.
                caption_btn.IsHitTestVisible = False
                caption_btn.Opacity = 0.0
                caption_btn.Cursor = Cursors.None

            End If

            If State = 3 Then

                ' State 3 hides the chat button only.
                chat_btn.Opacity = 0.0
                chat_btn.IsHitTestVisible = False
                chat_btn.Cursor = Cursors.None

            End If

            'captions, chat  and slides only
            If State = 4 Then
                ' State 4 hides the caption and chat buttons.
                caption_btn.IsHitTestVisible = False
                caption_btn.Opacity = 0.0
                caption_btn.Cursor = Cursors.None
                chat_btn.Opacity = 0.0
                chat_btn.IsHitTestVisible = False
                chat_btn.Cursor = Cursors.None

            End If


            'captions, chat, details and slides only
            If State = 5 Then
                ' State 5 adds the details button to the caption and chat buttons.
                caption_btn.IsHitTestVisible = False
                caption_btn.Opacity = 0.0
                caption_btn.Cursor = Cursors.None
                chat_btn.Opacity = 0.0
                chat_btn.IsHitTestVisible = False
                chat_btn.Cursor = Cursors.None
                details_btn.Opacity = 0.0
                details_btn.IsHitTestVisible = False
                details_btn.Cursor = Cursors.None

            End If


            'captions, chat, details, help  and slides only
            If State = 6 Then
                ' State 6 hides caption, chat, details and help, and also runs the page's html
                ' link hiding.
                caption_btn.IsHitTestVisible = False
                caption_btn.Opacity = 0.0
                caption_btn.Cursor = Cursors.None
                chat_btn.Opacity = 0.0
                chat_btn.IsHitTestVisible = False
                chat_btn.Cursor = Cursors.None
                details_btn.Opacity = 0.0
                details_btn.IsHitTestVisible = False
                details_btn.Cursor = Cursors.None
                ' CreateInstance runs the host page's hidehtmllinks script object; States 6, 7, 8
                ' and 9 call it, and State 7 does nothing else.
                help_btn.IsHitTestVisible = False
                help_btn.Opacity = 0.0
                help_btn.Cursor = Cursors.None
                'removes html links
                HtmlPage.Window.CreateInstance("hidehtmllinks")

            End If
            'disable html links
            If State = 7 Then
                'removes html links
                HtmlPage.Window.CreateInstance("hidehtmllinks")

            End If

            'chat and slides only
            If State = 8 Then

                ' State 8 hides the chat button and the html links.
                chat_btn.Opacity = 0.0
                chat_btn.IsHitTestVisible = False
                chat_btn.Cursor = Cursors.None
                'removes html links
                HtmlPage.Window.CreateInstance("hidehtmllinks")

            End If
            'slides only
            If State = 9 Then

                ' State 9 hides chat, the html links and the caption button.
                chat_btn.Opacity = 0.0
                chat_btn.IsHitTestVisible = False
                chat_btn.Cursor = Cursors.None
                'removes html links
                HtmlPage.Window.CreateInstance("hidehtmllinks")
                caption_btn.IsHitTestVisible = False
                caption_btn.Opacity = 0.0
                caption_btn.Cursor = Cursors.None
            End If


        Catch ex As Exception

        End Try

    End Sub

End Class
