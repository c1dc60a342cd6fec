' Handles the main form's events for canned break slides, URL sending, caption menu routing,
' slide-delivery checks, encoder error recovery, source selection, external device reactivation,
' zoom, help and whiteboard capture. Many handlers check the shared Isrecording flag first, so
' sending slides, URLs and captures only happens while recording. VerifySlideTimer starts a
' background HEAD request and then reads the SlideVerificationCounter that request updates. Modal
' prompts are shown with OpenMessageBox, and the handler then spins on the shared FormResponse
' value until the prompt changes it. Almost every step has its own Try block, so one failure does
' not stop the steps after it.
Imports System.IO

Imports System.Threading
Imports System.Net

Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Profiles

Imports Microsoft.Expression.Encoder.Types
Imports Microsoft.Expression.Encoder.ScreenCapture

Imports System.Threading.Thread

Imports System.Drawing.Imaging

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form


#Region "Browser"

    ''' <summary>
    ''' Loads the "on break" bitmap into the image browser and, while recording with automatic
    ''' capture on, sends it as a slide at once.
    ''' </summary>
    Private Sub OnBreak_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnBreak_btn.Click

        ' Set before the Try, so the custom-slide flag is raised even when the bitmap later fails
        ' to load.
        wavelevel.CustomSlideLoaded = 1

        Try
            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Ready"
            ' The file name is appended directly to AppPathy and SourcePlayerFiles, so together
            ' they must end in a separator.
            wavelevel.BrowsePicLocation = AppPathy & SourcePlayerFiles & "onbreak.bmp"

            Try
                ' Image.FromFile throws for a missing or unreadable file; the inner Catch disables
                ' the send button and shows "File Not Compatible" instead of reaching the outer
                ' handler.
                BrowsePic.Image = System.Drawing.Image.FromFile(BrowsePicLocation.Replace("\"c, IO.Path.DirectorySeparatorChar))
                ImageBrowser_SendFile_btn.Enabled = True

            Catch ex As Exception
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "File Not Compatible"
            End Try

            Try
                ' VB's And evaluates both sides, so the checkbox is read even when not recording;
                ' any SendImageSlide failure is ignored here.
                If Isrecording = 1 And AutoMaticImageSlideCapture.CheckState = CheckState.Checked Then
                    SendImageSlide()
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' The same error code is used by all three canned-slide handlers.
            errorhandling.ErrorHandler("IFLS5")
        End Try

    End Sub

    '//******************************************************
    Private Sub WebBrowser1_DocumentCompleted_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    '//******************************************************
    Private Sub ViewLog_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLog_btn.Click
        'Captions button for viewing caption logs

        Try

            ' Opens logs.txt from ZenleRiaSettingsPath in Notepad from the Windows folder; any
            ' failure to launch is ignored.
            Shell(Environment.GetEnvironmentVariable("SystemRoot") & "\notepad.exe " & ZenleRiaSettingsPath & "logs.txt", AppWinStyle.NormalFocus)

        Catch ex As Exception
        End Try

    End Sub

    '//******************************************************
    Private Sub SendURL_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendURL_btn.Click

        Try
            ' URLs are only sent while recording; otherwise the click does nothing.
            If Isrecording = 1 Then
                pic.Image = ImageList1.Images(13)
                ' The Absolute kind makes the constructor throw for relative or malformed text;
                ' that exception is swallowed after the icon has already changed, so nothing is
                ' inserted.
                SendURLPreviewURI = New Uri(Browser_URLBox.Text, UriKind.Absolute)
                ExpressionInsertScript(wavelevel.SendURLPreviewURI.ToString)
            End If
        Catch ex As Exception
        End Try

    End Sub

    '//******************************************************
    Private Sub SendURL_btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendURL_btn.MouseEnter
        Try
            Status_txt.Text = "Send the URL"
        Catch ex As Exception
        End Try
    End Sub

    '//******************************************************
    Private Sub SendURL_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendURL_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Image Slider"

    '//******************************************************
    Private Sub Mainscreen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    '//******************************************************
    Private Sub Send_As_Start_slide_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_As_Start_slide_btn.Click
        'Inserts the most recent slide into the caption stream.

        Try
            ' Leaves before the start marker or slide is touched when not recording.
            If Isrecording <> 1 Then
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        Try
            ' Marks the slide about to be sent as the start slide; for example, with Slides = 4
            ' the marker becomes 5.
            Startmarker = Slides + 1
        Catch ex As Exception

        End Try

        Try
            SendImageSlide()

        Catch ex As Exception
            errorhandling.ErrorHandler("SSLI1")
        End Try

        Try
            ImageBrowser_File1.Focus()
        Catch ex As Exception
        End Try

    End Sub

    '//******************************************************
    Private Sub Resuming_From_Break_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Resuming_From_Break_btn.Click

        ' Same sequence as the "on break" handler, but with the "resuming from break" bitmap.
        wavelevel.CustomSlideLoaded = 1

        Try
            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Ready"
            wavelevel.BrowsePicLocation = AppPathy & SourcePlayerFiles & "resumingfrombreak.bmp"

            Try
                BrowsePic.Image = System.Drawing.Image.FromFile(BrowsePicLocation.Replace("\"c, IO.Path.DirectorySeparatorChar))
                ImageBrowser_SendFile_btn.Enabled = True

            Catch ex As Exception
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "File Not Compatible"
            End Try

            Try
                If Isrecording = 1 And AutoMaticImageSlideCapture.CheckState = CheckState.Checked Then
                    SendImageSlide()
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            errorhandling.ErrorHandler("IFLS5")
        End Try

    End Sub

    '//******************************************************
    Private Sub EventStartingShortly_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventStartingShortly_btn.Click

        ' Same sequence as the "on break" handler, but with the "event is about to start" bitmap.
        wavelevel.CustomSlideLoaded = 1

        Try
            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Ready"
            wavelevel.BrowsePicLocation = AppPathy & SourcePlayerFiles & "theeventisabouttostart.bmp"

            Try
                BrowsePic.Image = System.Drawing.Image.FromFile(BrowsePicLocation.Replace("\"c, IO.Path.DirectorySeparatorChar))
                ImageBrowser_SendFile_btn.Enabled = True

            Catch ex As Exception
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "File Not Compatible"
            End Try

            Try
                If Isrecording = 1 And AutoMaticImageSlideCapture.CheckState = CheckState.Checked Then
                    SendImageSlide()
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            errorhandling.ErrorHandler("IFLS5")
        End Try

    End Sub

#End Region

#Region "Caption Streams"

    '//******************************************************
    Private Sub CaptionerContextMenu_cm_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CaptionerContextMenu_cm.ItemClicked

        Try
            ' Routing depends on the exact item text; a renamed menu item silently does nothing.
            Dim str As String = e.ClickedItem.ToString

            If str = "Capture" Then
                ' Each action runs through its button's click handler, and only when that button
                ' is enabled, so the menu obeys the same state rules as the buttons.
                If SendCaption.Enabled = True Then
                    SendCaption_Click(sender, e)
                End If

            ElseIf str = "Clear" Then
                If ClearCaption.Enabled = True Then
                    ClearCaption_Click(sender, e)
                End If

            ElseIf str = "Paste" Then
                If CaptionPaste_btn.Enabled = True Then
                    CaptionPaste_btn_Click(sender, e)
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Timers"

    '//*****************************************************
    Private Sub VerifySlideTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifySlideTimer.Tick
        'Verifies that slides are being successfully delivered

        Try
            ' Delivery is checked only for live webcasts; otherwise the indicator logic below runs
            ' on whatever counter value is already set.
            If LiveWebcast = 1 Then ' Check is ZenleRia is verifing as a webcast or broadcast

                ' Builds the public URL of the latest slide; for example, with Slides = 7 the path
                ' ends in "/slides/" & SlidesPostfix & "7.jpg". The worker thread reads this
                ' shared field.
                VerifySlideTimerIdentifier = SWebRoot & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & FTPRemoteFolderPath & "/slides/" & SlidesPostfix & Slides & ".jpg"

                Try
                    ' A new thread is started on every tick; as a background thread it does not
                    ' keep the process alive, and its low priority keeps it behind the UI.
                    SlideDeliveryThread = New Thread(New ThreadStart(AddressOf VerifySlideDeliveryThread))
                    SlideDeliveryThread.IsBackground = True
                    SlideDeliveryThread.Priority = ThreadPriority.BelowNormal
                    SlideDeliveryThread.Start()

                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try

        ' The HEAD request just started runs on its own thread; the counter is read once it has
        ' finished (waiting up to one timer interval; one still running is read on a later tick).
        ' At 0 the indicator turns green and checking stops; at 1
        ' or 2 it turns orange and the timer keeps polling; above 2 it turns red and polling
        ' stops. For example, three failed requests give 3, which shows red.
        Try
            ' Join blocks the UI thread for up to one timer interval; if the request is still
            ' running, this tick leaves the indicator unchanged.
            If SlideDeliveryThread IsNot Nothing AndAlso Not SlideDeliveryThread.Join(VerifySlideTimer.Interval) Then Exit Sub
            If SlideVerificationCounter = 0 Then

                SlideVerificationIndicator.BackColor = Color.Green
                VerifySlideTimer.Enabled = False
                SlideVerificationCounter = 0
            End If

            ' One or two failures show orange and leave the timer running, so the same slide is
            ' requested again on the next tick.
            If SlideVerificationCounter > 0 And SlideVerificationCounter <= 2 Then

                SlideVerificationIndicator.BackColor = Color.Orange

                Exit Sub
            End If


            ' More than two failures end the retries; the red colour stays until the timer is
            ' enabled again elsewhere.
            If SlideVerificationCounter > 2 Then

                VerifySlideTimer.Enabled = False
                SlideVerificationIndicator.BackColor = Color.Red
                Exit Sub
            End If

        Catch ex As Exception

        End Try

    End Sub

    '//*****************************************************
    Sub VerifySlideDeliveryThread()

        Try

            Try

                ' Runs on the worker thread started by VerifySlideTimer_Tick and uses the URL that
                ' tick stored. HEAD asks only for headers, so the image body is not downloaded.
                VerifySliderequest = WebRequest.Create(New Uri(VerifySlideTimerIdentifier))
                VerifySliderequest.Method = "HEAD"
                ' GetResponse throws a WebException for error status codes and network failures,
                ' which sends control to the Catch that counts failures.
                VerifySlideresponse = VerifySliderequest.GetResponse
                VerifySlideresponse.Close()
                ' A successful request stops further checks and leaves the counter unchanged, so
                ' the next tick's read finds it as before.
                VerifySlideTimer.Enabled = False
                VerifySliderequest = Nothing
                VerifySlideresponse = Nothing

            Catch ex As Exception
                ' Only failures change the counter, and this method never resets it; the tick
                ' handler reads it after joining this thread.
                SlideVerificationCounter = SlideVerificationCounter + 1


                VerifySliderequest = Nothing
                VerifySlideresponse = Nothing
                Exit Sub
            End Try

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Live QA Routines"

    '//*****************************************************
    Private Sub Mainscreen_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

    End Sub

    '//********************************************************************************************************
    Private Sub VolumeLevelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeLevelTimer.Tick
        'Updates the volume meter for the Encoder Preview Window.

        Try

            ' CInt rounds the encoder's volume value to the nearest integer, rounding halves to
            ' even, for the meter.
            VuMeter1.Level = CInt(encoderjob.CurrentAudioVolume)

        Catch ex As Exception
        End Try

    End Sub

    '//********************************************************************************************************
    Private Sub HearbeatTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeartbeatTimer.Tick

        Try
            ' Plays "Speech On.Wav" from the images folder on every tick as an audible heartbeat;
            ' a load failure is reported and ends the tick.
            Sound.SoundLocation = AppPathy & "images" & "\" & "Speech On" & ".Wav"
            Sound.Load()
            Sound.Play()
        Catch ex As Exception
            errorhandling.ErrorHandler("HRT01")
            Exit Sub
        End Try

    End Sub

    '//********************************************************************************************************
    Private Sub PowerPoint_Dir1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_Dir1.SelectedIndexChanged

    End Sub

#End Region

#Region "ZenleRia Error Handlers"

    '//********************************************************************************************************
    Sub ExpressionCom()

    End Sub

    '//********************************************************************************************************
    Private Sub ErrorTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorTimer.Tick
        'This timer monitors the software for error and performs the approriate reactions.

        'This routine sets the ZenleRia Window to 1,1 at all times to prevent the window from being moved beyond the 
        '1,1 point which is the upper left corner. - Should work on all display configurations.

        Try

            ' Only for desktop capture profiles without an external video window, the form is
            ' pulled back to (1,1) whenever it has moved.
            If (ProfileFormat = "VDESKTOP" Or ProfileFormat = "ADESKTOP") And SExternalVideoWindow = 0 Then

                Try
                    If Me.Left = 1 And Me.Top = 1 Then
                        'No changes will occur as the ZenleRia Window is doing well. 


                    Else

                        Me.Left = 1
                        Me.Top = 1


                    End If

                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
        End Try

        If ExpressionEncoderError = 1 Then

            ' Detaching the status handler and stopping this timer first keeps the error path
            ' below from running again on later ticks.
            RemoveHandler encoderjob.Status, AddressOf EncoderJobStatus
            ErrorTimer.Enabled = False

        End If

        If ExpressionEncoderError = 1 Then
            ' -9999 is a value the message box never returns, so the loop below waits until the
            ' operator acknowledges the prompt.
            FormResponse = -9999

            OpenMessageBox("Mainscreen", "", "ZenleRia encountered a critical error. Encoding will now stop!", 0, 1)

            ' Only a response of 1 ends the wait; Me.Update repaints the form and Sleep(1) yields
            ' while the UI thread is held here.
            While FormResponse <> 1
                Me.Update()
                Sleep(1)
            End While
        End If

        Try

            If ExpressionEncoderError = 1 Then
                ' Runs the normal Stop button handler so encoding shuts down the same way as a
                ' manual stop.
                StopStreaming_Click(sender, e)
            End If

        Catch ex As Exception
        End Try

        Try
            If ExpressionEncoderError = 1 Then
                ' The flag is cleared last; with the timer already disabled, the error is handled
                ' only once.
                ExpressionEncoderError = 0
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region


#Region "Source Selections"

    '//********************************************************************************************************
    Private Sub TargetAudienceDropList_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TargetAudienceDropList.SelectionChangeCommitted
        Try
            ' Changing the target audience marks the encoder as not yet run with the new settings.
            HasRunEncoder = 0
        Catch ex As Exception
        End Try

        Try   'Reloads the dropdown properties to it does not display a window.
            ' Closes the dropdown list and pauses briefly before the profile reset runs.
            TargetAudienceDropList.DroppedDown = False
            Delay(1)

        Catch ex As Exception
        End Try

        Try
            ' Both device-change flags are cleared so ProfileDeviceChangeReset treats this as a
            ' profile change, not a device change.
            AudioDeviceChanged = 0
            VideoDeviceChanged = 0

            ProfileDeviceChangeReset()
        Catch ex As Exception
        End Try

    End Sub

    '//******************************************************************************
    Private Sub cboVideoSource1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVideoSource1.SelectionChangeCommitted
        'Prevents Decklink audio from being combined with other video devices.

        Try
            ' A non-Decklink video source cannot be paired with Decklink audio. If either list has
            ' no selection, the exception skips this check and the reset below still runs.
            If cboVideoSource1.SelectedItem.ToString <> "Decklink Video Capture" And cboAudioSource1.SelectedItem.ToString = "Decklink Audio Capture" Then
                ' The wait loop ends on a response of 0 or 1, so 9999 keeps it waiting until the
                ' prompt is answered.
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Decklink Audio can only be combined with Decklink Video!", 0, 1)

                While FormResponse <> 1 And FormResponse <> 0
                    Me.Update()
                    Sleep(1)
                End While

                ' Leaves without resetting the profile, so the rejected video choice is not
                ' applied.
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        Try   'Reloads the dropdown properties to it does not display a window.
            cboVideoSource1.DroppedDown = False
            Delay(1)

        Catch ex As Exception
        End Try

        Try
            ' Marks only the video device as changed for ProfileDeviceChangeReset.
            VideoDeviceChanged = 1
            AudioDeviceChanged = 0
            ProfileDeviceChangeReset()
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "External Device Control"

    '//********************************************************************************************************
    Private Sub ExternalCaptureDeviceList_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExternalCaptureDeviceList.SelectionChangeCommitted

        ' Choosing a different external device tears down the current preview and source, then
        ' starts the preview for the new selection.
        Try
            CloseExternalDevice_btn.Enabled = True
        Catch ex As Exception
        End Try

        Try   'Reloads the dropdown  properties to it does not display a window.
            ExternalCaptureDeviceList.DroppedDown = False
            Delay(1)
        Catch ex As Exception
        End Try

        Try
            ' Automatic capture and its timer are stopped before the device is torn down, so no
            ' capture runs during the switch.
            ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
            ExternalTimer_timer.Enabled = False

        Catch ex As Exception
        End Try

        Try

            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Deactivating External Device..."

        Catch ex As Exception
        End Try

        Try
            DeactivateExternalDevicePreview()

        Catch ex As Exception
            errorhandling.ErrorHandler("DEAT1")

        End Try

        Try
            ' The previous source is removed only when the external job holds at least one device
            ' source.
            If encoderexternaljob.DeviceSources.Count >= 1 Then

                encoderexternaljob.RemoveDeviceSource(liveexternalsrc)

            End If

        Catch ex As Exception
        End Try

        Try
            ExternalCaptureDeviceisActivated = 0

        Catch ex As Exception
        End Try

        Try
            ActivateExternalDevice_btn.Enabled = True

        Catch ex As Exception
        End Try

        Try
            ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
            ExternalTimer_timer.Enabled = False

        Catch ex As Exception
        End Try

        Try
            ' A failure here is logged under "DEAT2", but the steps below still mark the device as
            ' activated and enable its buttons.
            ExpressionEnableExternalDevicePreview()
        Catch ex As Exception
            errorhandling.ErrorHandler("DEAT2")

        End Try

        Try
            ExternalCaptureDeviceisActivated = 1

        Catch ex As Exception
        End Try

        RunCodeStats("SP7")

        Try
            ActivateExternalDevice_btn.Enabled = False
            CloseExternalDevice_btn.Enabled = True
            btnsnapshot.Enabled = True
            CapExternal_btn.Enabled = True

            ' Configuration is unlocked only when not recording.
            If Isrecording = 0 Then
                Config_btn.Enabled = True
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Browser Controls"

    '//********************************************************************************************************
    Private Sub Image_Zoomin_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image_Zoomin_button.Click
        'Adjust display properites to accomodate awkward images properly.
        Try
            ' Enlarges the preview to 640x480 near the form's left edge for images that do not fit
            ' the default box.
            BrowsePic.Left = 4
            BrowsePic.Top = 96
            BrowsePic.Width = 640
            BrowsePic.Height = 480

        Catch ex As Exception
        End Try

    End Sub

    '//********************************************************************************************************
    Private Sub Zoom_100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom_100.Click
        'Returns browser window properties to its default state.

        Try
            ' Restores the default 434x334 preview at its normal position.
            BrowsePic.Left = 205
            BrowsePic.Top = 92
            BrowsePic.Width = 434
            BrowsePic.Height = 334

        Catch ex As Exception
        End Try

    End Sub

#End Region


#Region "Capture Methods"

#Region "Desktop Capture"

    Public Sub HelpDisplay_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpDisplay_btn.Click
        'Displays the help window.
        Try

        Catch ex As Exception
        End Try

        Try

        Catch ex As Exception
        End Try

        Try

        Catch ex As Exception
        End Try

        Try
            ' Opens the compiled help file under AppPathy's "User Guide" folder; any failure to
            ' open it is ignored.
            Help.ShowHelp(Me, AppPathy & "\User Guide\ZenleRia.chm")

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Standard Capture"

    Private Sub GrabThumbnail_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabThumbnail_btn.Click
        'This module enables the operator to Manually Capture a Slide from the Encoder Preview and 
        'inject the image into the Caption stream.

        Try
            ' Manual capture applies only to the desktop video profile while recording;
            ' CaptureMode tells CaptureBitmap to take the image from the video window.
            If ProfileFormat = "VDESKTOP" And Isrecording = 1 Then
                CaptureMode = "VideoWindow"
                CaptureBitmap()
            End If

        Catch ex As Exception
            errorhandling.ErrorHandler("VWIN1")
            Exit Sub
        End Try
    End Sub

#End Region

#End Region

#Region "Whiteboard"

    Private Sub Whiteboard_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("WhiteboardTab")
            Status_txt.Text = "Whiteboard"
            WhiteboardDrawState = "Freehand"

            ' A new Graphics is created over the bitmap b each time the whiteboard is opened, and
            ' it replaces the previous one in g1.
            g1 = Graphics.FromImage(b)
        Catch ex As Exception
            errorhandling.ErrorHandler("WBRD1")
        End Try
    End Sub

    Private Sub whiteboard_capture_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_capture_button.Click
        Try
            ' The whiteboard is captured only while recording and when WhiteBoardHasEntered is not
            ' 1.
            If WhiteBoardHasEntered <> 1 And Isrecording <> 0 Then
                CaptureMode = "Whiteboard"
                CaptureBitmap()
            End If
        Catch ex As Exception
            errorhandling.ErrorHandler("WBCAP")
        End Try
    End Sub

    Private Sub Whiteboard_colorpicker_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_colorpicker_btn.Click
        Try
            With Whiteboard_ColorDialog
                ' The dialog result is not checked; on Cancel, .Color still holds the dialog's
                ' last colour, so the box keeps that colour.
                .ShowDialog()
                whiteboard_colorbox.BackColor = .Color
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "Variable Dictionary"

    '    SourcePlayerFiles  Variable defines the file path for the location of replacement browser images.

#End Region

End Class
