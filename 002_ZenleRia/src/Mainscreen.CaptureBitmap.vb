' Part of the main form that ends a recording or webcast, inserts captions, and captures slides.
' WebcastComplete either keeps the session files (refreshing safari.wvx and the preview path) or
' deletes the whole session folder, then re-enables the UI. CaptureBitmap bumps the slide counter
' and builds file and HTML names from the encoder's current time. It then runs the capture routine
' chosen by wavelevel.CaptureMode and, unless wavelevel.SlideCaptureError was raised, records the
' slide and tells the encoder about it. Most steps sit in their own Try, so one failure reports a
' short code to ErrorHandler and the later steps still run.
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Drawing2D


Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a session ends: handles the local files according to wavelevel.KeepLocalFile, then
    ''' restores controls, status text and progress, and returns to the user entry tab.
    ''' </summary>
    Public Sub WebcastComplete()

        Try

            If wavelevel.KeepLocalFile = 1 Then

                ' The old safari.wvx is deleted first because File.Copy without an overwrite flag
                ' throws if the destination already exists.
                IO.File.Delete(wavelevel.CompleteFilePath & "safari.wvx")

            End If

        Catch ex As Exception
            ErrorHandler("WCC1")

        End Try

        Try

            If wavelevel.KeepLocalFile = 1 Then

                IO.File.Copy(wavelevel.CompleteFilePath & "stream.wvx", wavelevel.CompleteFilePath & "safari.wvx")

            End If

        Catch ex As Exception
            ErrorHandler("WCC5")

        End Try

        Try

            ' With KeepLocalFile = 0 the session folder and everything under it, slides included,
            ' is removed recursively. Any other value takes the Else branch, so a value such as 2
            ' skips the delete and copy above but still sets the preview path.
            If wavelevel.KeepLocalFile = 0 Then

                IO.Directory.Delete(wavelevel.SubFolderPath, True)

            Else

                wavelevel.PreviewLastWebcastFile = wavelevel.CompleteFilePath & "stream_001.wmv"

            End If

        Catch ex As Exception
            ' A failure here is only reported when EncoderFailure is not 1.
            If wavelevel.EncoderFailure <> 1 Then

                ErrorHandler("WCC6")

            End If
        End Try

        Try
            If wavelevel.EncoderFailure = 1 Then

                'Dont push a new URL
            End If
        Catch ex As Exception

        End Try

        Try

            Me.Enabled = True

        Catch ex As Exception

        End Try

        Try

            StartStreaming.Enabled = True

        Catch ex As Exception

        End Try

        Try

            StopStreaming.Enabled = False

        Catch ex As Exception

        End Try

        Try
            ' On a system that is not single-user, ExitButton keeps whatever state it already had.
            If wavelevel.SingleUserSystem = 1 Then

                ExitButton.Enabled = True

            End If

        Catch ex As Exception

        End Try

        Try

            Profiles.Enabled = True

        Catch ex As Exception

        End Try

        Try

            ' The bar is shown full here and set back to 0 further down, after the tabs are
            ' re-enabled.
            ProgressBar.Value = 100
            pic.Image = ImageList1.Images.Item(0)

        Catch ex As Exception

        End Try

        Try

            UploadWebcastManual_btn.Enabled = True

        Catch ex As Exception

        End Try


        Try

            StreamingStatus.ForeColor = Color.Black
            ' The ready text depends on whether the session was a live webcast or only a
            ' recording.
            If wavelevel.LiveWebcast = 1 Then

                StreamingStatus.Text = "Ready to Record/Webcast"

            Else

                StreamingStatus.Text = "Ready to Record"

            End If

        Catch ex As Exception

        End Try

        Try

            PreviewLocal.Enabled = True
            PreviewLastLive_btn.Enabled = True
            PlayLocal.Enabled = True


        Catch ex As Exception
            Exit Try
        End Try


        Try

            ' Copies the settings flag into wavelevel so later code can read whether the service
            ' was in use for this session.
            If settingsmanagement.SUseZenleRiaService = 1 Then

                wavelevel.WasAbletoUseZenleRiaWebService = 1

            Else

                wavelevel.WasAbletoUseZenleRiaWebService = 0

            End If

        Catch ex As Exception

        End Try


        Try

            ' Update forces pending paints of the form to run synchronously before the tab buttons
            ' are enabled.
            For i = 1 To 2

                Me.Update()

            Next

            sUserInfoMainTab.Enabled = True

            Try

                For i = 1 To 2

                    Me.Update()

                Next

            Catch ex As Exception

            End Try
            sUserInfoMainTab.Enabled = True
            Profile_tab_btn.Enabled = True

        Catch ex As Exception

            ErrorHandler("WCC10")
            StatusCode_tb.Refresh()

        End Try

        Try

            ProgressBar.Value = 0

        Catch ex As Exception

        End Try

        Try

            If wavelevel.ProfileFormat = "VIDEO" Then

            End If

        Catch ex As Exception

            ErrorHandler("WCC14")

        End Try

        Try

            ' SelectTab by name throws when no tab has that name; the error is swallowed and the
            ' current tab stays selected.
            Mainscreen_tabcontrol.SelectTab("UserEntryTab")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies the caption box into wavelevel.CaptionMessage and sends it to the encoder only when
    ''' it is non-empty. The box is then cleared and focused, even if sending failed. An empty box
    ''' still overwrites CaptionMessage with an empty string.
    ''' </summary>
    Public Sub InsertCaption()
        Try
            wavelevel.CaptionMessage = CaptionerTextBox.Text
        Catch ex As Exception
            ErrorHandler("IC1")

        End Try
        Try

            If CaptionerTextBox.Text <> "" Then

                ExpressInsertCaption(wavelevel.CaptionMessage.ToString)

            End If


        Catch ex As Exception
            ErrorHandler("IC2")

        End Try
        Try


        Catch ex As Exception
            ErrorHandler("IC3")

        End Try

        Try

            CaptionerTextBox.Focus()
            wavelevel.Temp = ""
            CaptionerTextBox.Text = wavelevel.Temp

        Catch ex As Exception
            ErrorHandler("IC5")


        End Try


    End Sub

    ''' <summary>
    ''' Captures one slide and registers it: the counter is bumped, names are built, the
    ''' mode-specific capture runs, and then the HTML page, FTP upload, arrays, encoder script and
    ''' verification indicator are handled. The steps after the capture check SlideCaptureError.
    ''' </summary>
    Public Sub CaptureBitmap()

        Try
            ' Clears the error flag left by any previous capture before the checks below read it.
            errorhandling.RunCodeStats("00")
            StatusCode_tb.Text = "00"
            wavelevel.SlideCaptureError = 0
        Catch ex As Exception

        End Try

        Try
            SlideVerificationIndicator.Visible = False
        Catch ex As Exception

        End Try


        Try
            ' With both CaptureLock and LiveWebcast set to 1, the method returns before the
            ' counter changes. The capture buttons further down are not re-enabled on this path.
            If wavelevel.CaptureLock = 1 And wavelevel.LiveWebcast = 1 Then
                Exit Sub
            End If

            Try
                'Apparently Does not increment slides if CaptureLock
                wavelevel.Slides = wavelevel.Slides + 1

            Catch ex As Exception
                ErrorHandler("CB2")

            End Try
            Try

                ' The encoder's current time becomes the slide number. Val(CStr(...)) turns it
                ' into the numeric tag used in the HTML paths and the marker text.
                lEncTime = ExpressionCurrentTime()
                wavelevel.SlideNumber = lEncTime


                wavelevel.BitmapFileTag = Val(CStr(wavelevel.SlideNumber))

                ' The bitmap tag goes one folder above FTPRemoteFolderPath; the insert tag is just
                ' "/" followed by the tag.
                wavelevel.HTMLBitmapTag = "" & wavelevel.FTPRemoteFolderPath & "/../" & wavelevel.BitmapFileTag
                wavelevel.HTMLInsertTag = "/" & wavelevel.BitmapFileTag

                ' With SlidesPostfix "s" and Slides 5, these are ...\slides\s5.htm and
                ' ...\slides\directs5.htm. Unlike the image names below, these keep their
                ' backslashes.
                wavelevel.HTMLOutputFileName = wavelevel.SubFolderPath & "\slides\" & wavelevel.SlidesPostfix & wavelevel.Slides & ".htm"
                wavelevel.HTMLOutputFileNameDirect = wavelevel.SubFolderPath & "\slides\direct" & wavelevel.SlidesPostfix & wavelevel.Slides & ".htm"
            Catch ex As Exception
                ErrorHandler("CB10")
            End Try

            Try


                ' Backslashes are replaced with the platform separator. On Windows this leaves the
                ' path unchanged.
                wavelevel.sFileName = (wavelevel.SubFolderPath & "\slides\" & wavelevel.SlidesPostfix & wavelevel.Slides & ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar)
                wavelevel.sFileNameBitmap = (wavelevel.SubFolderPath & "\slides\" & wavelevel.SlidesPostfix & wavelevel.Slides & ".png").Replace("\"c, IO.Path.DirectorySeparatorChar)

                wavelevel.ThumbFileName = (wavelevel.SubFolderPath & "\slides\" & wavelevel.SlidesPostfix & "thumb_" & wavelevel.Slides & ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar)


            Catch ex As Exception

                ErrorHandler("CB11")

            End Try

            Try

                ' A mode that matches none of the cases runs no capture routine, but all the steps
                ' below still run.
                Select Case wavelevel.CaptureMode

                    Case "Screen"

                        screencaptureprocessing.ScreenCapture()

                    Case "ImageCapture"

                        screencaptureprocessing.ImageCapture()

                    Case "External"

                        screencaptureprocessing.ExternalImageCapture()

                    Case "PowerPoint"

                        screencaptureprocessing.PowerPointCapture()

                    Case "Webbrowser"

                        screencaptureprocessing.WebCapture()

                    Case "ChatBrowser"

                        screencaptureprocessing.ChatCapture()

                    Case "VideoWindow"

                        screencaptureprocessing.VideoWindow()

                    Case "Whiteboard"

                        screencaptureprocessing.WhiteBoardCapture()

                End Select

            Catch ex As Exception

                ErrorHandler("CB12")

            End Try

            Try
                'Prepare One Slide Caching HTML File
                screencaptureprocessing.ProcessHTMLBitmap()

            Catch ex As Exception

                ErrorHandler("CB20")

            End Try


            Try
                ' The upload happens only for a live webcast with FTP delivery enabled and no
                ' capture error.
                If wavelevel.LiveWebcast = 1 And wavelevel.SlideCaptureError = 0 And settingsmanagement.SUseFTPDelivery = 1 Then

                    ftpmodule.FTPUploadBitmapStream()

                End If

            Catch ex As Exception

                ErrorHandler("CB31")

            End Try

            Try
                ' Undoes the earlier increment, so the next capture reuses the same number. For
                ' example, 5 goes back to 4 and the next capture again produces 5.
                If wavelevel.SlideCaptureError = 1 Then

                    wavelevel.Slides = wavelevel.Slides - 1


                End If

            Catch ex As Exception


            End Try

            Try
                ' The arrays are indexed by slide number. A number past an array's upper bound
                ' throws, and the exception is reported as CB32.
                If wavelevel.SlideCaptureError = 0 Then


                    wavelevel.ThumbnailArrayImage(wavelevel.Slides) = wavelevel.SlidesPostfix & "thumb_" & wavelevel.Slides & ".jpg"
                    wavelevel.ThumbnailArrayTime(wavelevel.Slides) = wavelevel.lEncTime

                End If

            Catch ex As Exception

                ErrorHandler("CB32")

            End Try


            Try
                If wavelevel.SlideCaptureError = 0 Then


                    ' Tells the encoder to emit a script command pointing at this slide's relative
                    ' HTML page.
                    expressionencoder.ExpressionInsertScript("slides/" & wavelevel.SlidesPostfix & wavelevel.Slides & ".htm")

                End If

            Catch ex As Exception

                ErrorHandler("CB33")

            End Try

            Try
                If wavelevel.SlideCaptureError = 0 Then


                    wavelevel.URLArrayText(wavelevel.Slides) = "slides/" & wavelevel.SlidesPostfix & wavelevel.Slides & ".htm"
                    wavelevel.URLArrayTime(wavelevel.Slides) = wavelevel.lEncTime

                End If

            Catch ex As Exception
                ErrorHandler("CB34")
            End Try

            Try
                If wavelevel.SlideCaptureError = 0 Then


                    ' Str puts a leading space before a non-negative number, so the marker text
                    ' starts with a space. The marker time is one unit before the encoder time and
                    ' clamped at 0: a time of 12 gives 11, and a time of 0 gives 0.
                    wavelevel.MarkerArrayText(wavelevel.Slides) = Str(CDbl(wavelevel.BitmapFileTag))

                    wavelevel.MarkerArrayTime(wavelevel.Slides) = wavelevel.lEncTime - 1

                    If wavelevel.MarkerArrayTime(wavelevel.Slides) < 0 Then
                        wavelevel.MarkerArrayTime(wavelevel.Slides) = 0
                    End If

                End If

            Catch ex As Exception
                ErrorHandler("CB40")
            End Try

            Try

                ' For live sessions with verification turned on, the indicator turns orange and
                ' the verification timer starts with its counter at zero.
                If settingsmanagement.SVerifySlideTransfers = 1 And wavelevel.LiveWebcast = 1 And wavelevel.SlideCaptureError = 0 Then

                    wavelevel.SlideVerificationCounter = 0

                    SlideVerificationIndicator.BackColor = Color.Orange

                    SlideVerificationIndicator.Visible = True

                    VerifySlideTimer.Enabled = True

                End If


            Catch ex As Exception
                ErrorHandler("CB40A")
            End Try

            Try

                ' The capture buttons are re-enabled on every path that gets past the early exit.
                ScreenCapture_btn.Enabled = True
                PowerPoint_SendSlide_btn.Enabled = True


                btnsnapshot.Enabled = True

            Catch ex As Exception
                ErrorHandler("CB41")
            End Try

            Try

                StreamingStatus.ForeColor = Color.Black
            Catch ex As Exception

            End Try

            Try


            Catch ex As Exception
                ErrorHandler("CB43")
            End Try


            Try



            Catch ex As Exception

            End Try

        Catch ex As Exception
            ErrorHandler("CB44")

        End Try



    End Sub
    Private Sub UploadtoServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub StreamingStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' While recording, sends the encoder the current slide's page again without changing the slide
    ''' counter, and reports "Slide Repeated".
    ''' </summary>
    Private Sub AdMarker_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Try

            If wavelevel.Isrecording <> 0 Then

                Try

                    StreamingStatus.Text = ""

                Catch ex As Exception
                    ErrorHandler("AMA1")

                End Try

                Try

                    ExpressionEncoder.ExpressionInsertScript("slides/" & wavelevel.SlidesPostfix & wavelevel.Slides & ".htm")


                Catch ex As Exception
                    ErrorHandler("AMA2")

                End Try
                Try
                    StreamingStatus.Text = ("Slide Repeated")

                Catch ex As Exception
                    ErrorHandler("AMA3")

                End Try
            End If


        Catch ex As Exception
            ErrorHandler("AMA4")

        End Try


    End Sub

    Private Sub BasicEditTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' Str adds a leading space, so 40 percent shows as "Adding File Markers  40%
            ' Complete", with two spaces before the number.
            StreamingStatus.Text() = "Adding File Markers " & Str(wavelevel.lpercentComplete) & "% Complete"
        Catch ex As Exception
            ErrorHandler("BET1")

        End Try

    End Sub

    ''' <summary>
    ''' Re-enables the whole form and the stop button.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Me.Enabled = True

            StopStreaming.Enabled = True

        Catch ex As Exception

        End Try


    End Sub

    Public Sub SendURL()
        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub AudioMixer_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Str adds a leading space to the device number, so device 2 gives "sndvol32 /r/d 2".
            ' If the program cannot be started, the error is ignored silently.
            Shell("sndvol32 /r/d" & Str(wavelevel.CorrectAudioDevice), AppWinStyle.NormalNoFocus)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub help_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' Opens the compiled help file by a relative name; any failure is ignored.
            Help.ShowHelp(Me, "ZenleRia.chm")

        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception


        End Try

    End Sub

    Private Sub EncoderPos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' The two checks are independent. When both LiveWebcast and RunAsServerDynamic are 1, two chat
    ''' pages open: one under SWebRoot and one at the adapter address selected in adaptercombo.
    ''' </summary>
    Private Sub Chat_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChatinBrowser_btn.Click
        Try

            If wavelevel.LiveWebcast = 1 Then
                StartBrowser(settingsmanagement.SWebRoot & UserName_tbox.Text & "/chatpage.html")
            End If

        Catch ex As Exception
            ErrorHandler("CHAT1")
        End Try

        Try
            If wavelevel.RunAsServerDynamic = 1 Then

                StartBrowser("http://" & adaptercombo.SelectedItem & "/" & UserName_tbox.Text & "/chatpage.html")

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Calls ContractIn, then resumes layout on the form; errors in either step are ignored.
    ''' </summary>
    Private Sub Contractin_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Contractin_btn.Click

        Try

        Catch ex As Exception

        End Try
        Try

            ContractIn()

        Catch ex As Exception

        End Try
        Try
            Me.ResumeLayout()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Closes any open configuration window, then shows it again owned by this form; errors in
    ''' either step are ignored.
    ''' </summary>
    Private Sub Configuration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Configuration.Click

        Try


            ZenleRiaConfig.Close()

        Catch ex As Exception

        End Try

        Try

            ZenleRiaConfig.Show(Me)

        Catch ex As Exception

        End Try

    End Sub


End Class
