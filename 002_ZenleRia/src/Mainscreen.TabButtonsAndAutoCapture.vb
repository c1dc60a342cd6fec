' Event handlers on the main form that switch tabs, show hover hints in the status bar, load the
' technical-difficulties slide, run timed captures from an external device, and open or save user
' profiles. Tab buttons and hover handlers only write to Mainscreen_tabcontrol and Status_txt.
' Automatic capture is a two-step chain: ExternalAutomaticCapture_cbox turns ExternalTimer_timer
' on or off, and each tick calls CaptureBitmap only while Isrecording is 1. Form state such as
' Isrecording, LiveWebcast, CaptureLock, CaptureMode and TempProfileLoaderSetting is read or
' written here. Nearly every handler wraps its steps in Try blocks that discard exceptions, so a
' failed step leaves the UI as it was without telling the user.
Imports System.Threading
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports System.Drawing
Imports edtFTPnetEx
Imports System.DirectoryServices
Imports Microsoft.Expression.Encoder.Catalog
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Devices
Imports System.Security
Imports System.ServiceModel
Imports MediaHandlerPro

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the bundled technical-difficulties bitmap into the image browser as if the user had
    ''' picked it. If recording and automatic slide capture are both on, it also sends it at once.
    ''' </summary>
    Private Sub TechnicalDifficulties_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalDifficulties_btn.Click
        ' Set first, outside every Try, so the custom-slide flag is 1 even when the image load or
        ' the send below fails.
        CustomSlideLoaded = 1
        Try
            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Ready"

            ' The path is built from the application folder and the player-files subfolder.
            ' BrowsePicLocation keeps it, so later code that reads that field sees this file
            ' rather than the last browsed one.
            BrowsePicLocation = AppPathy & SourcePlayerFiles & "technicaldifficulties.bmp"
            Try
                ' Backslashes are mapped to the platform separator; on Windows this leaves the
                ' path unchanged. A missing or unreadable file throws, and the catch below turns
                ' the send button off instead of leaving a stale image sendable.
                BrowsePic.Image = System.Drawing.Bitmap.FromFile(BrowsePicLocation.Replace("\"c, IO.Path.DirectorySeparatorChar))

                ImageBrowser_SendFile_btn.Enabled = True
            Catch ex As Exception
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "File Not Compatible"
            End Try

            Try
                ' VB's And evaluates both sides. The slide is sent only when Isrecording is
                ' exactly 1 and the checkbox is checked. A failure in SendImageSlide is swallowed
                ' here and never reaches ErrorHandler.
                If Isrecording = 1 And AutoMaticImageSlideCapture.CheckState = CheckState.Checked Then
                    SendImageSlide()

                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' Only failures outside the two inner Try blocks, such as setting the status text or
            ' building the path, reach this report.
            ErrorHandler("IFLS2")
        End Try
    End Sub

    ''' <summary>
    ''' Points the preview directory list at SStreamFolder, then syncs the drive list to that path.
    ''' </summary>
    Private Sub PreviewHome_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewHome_btn.Click
        Try
            PreviewDirListBox1.Path = SStreamFolder

            Try
                ' Has its own Try so a drive-list failure does not undo the directory change
                ' already made on the line above.
                PreviewDriveListBox1.Drive = PreviewDirListBox1.Path

            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checking the box disables the five manual capture buttons and starts ExternalTimer_timer.
    ''' Unchecking re-enables all five and stops the timer, whatever state those buttons were in
    ''' before.
    ''' </summary>
    Private Sub ExternalAutomaticCapture_cbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExternalAutomaticCapture_cbox.CheckedChanged
        'Automatic screen grabs from external device, disables any other options for capturing
        Try
            If ExternalAutomaticCapture_cbox.CheckState = CheckState.Checked Then
                btnsnapshot.Enabled = False
                CapExternal_btn.Enabled = False
                ScreenCapture_btn.Enabled = False
                PowerPoint_SendSlide_btn.Enabled = False
                Browser_SendImage_btn.Enabled = False

                'Creates the blackback placeholder image
                AutobmWb1 = New Bitmap((AppPathy & SourcePlayerFiles & "blackbox.bmp").Replace("\"c, IO.Path.DirectorySeparatorChar))
                ' Runs only if the placeholder bitmap above loaded. If that file cannot be opened,
                ' the exception skips this line, so the buttons stay disabled but no timed capture
                ' starts.
                ExternalTimer_timer.Enabled = True

            Else
                btnsnapshot.Enabled = True
                CapExternal_btn.Enabled = True
                ScreenCapture_btn.Enabled = True
                PowerPoint_SendSlide_btn.Enabled = True
                Browser_SendImage_btn.Enabled = True

                ' Stopping the timer is the only way ticks stop while recording, because the tick
                ' handler checks the checkbox but not the timer state.
                ExternalTimer_timer.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each tick takes one automatic external capture when recording is on and the checkbox is
    ''' checked; otherwise it does nothing. Both branches first bring the external tab into view and
    ''' widen the form if it is narrow. They differ in that a live webcast captures only when
    ''' CaptureLock is 0.
    ''' </summary>
    Private Sub ExternalTimer_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExternalTimer_timer.Tick
        'ExternalTimer_timer is fired continuously, ExternalAutomaticCapture_cbox checks if the automatic back is checked
        Try
            If Isrecording = 1 And ExternalAutomaticCapture_cbox.CheckState = CheckState.Checked Then
                ' Both flags are set on every qualifying tick before CaptureBitmap is reached, so
                ' they mark this capture as automatic even if a manual capture set them
                ' differently earlier.
                ExternalManualCapture = 0
                PermitExternalCapture = 1


                ' LiveWebcast = 0 means a non-live recording. In that case the capture runs on
                ' every tick without looking at CaptureLock.
                If LiveWebcast = 0 Then
                    'Expands out the application to show the external interface
                    Try
                        Mainscreen_tabcontrol.SelectTab("ExternalCaptureTab")
                        ' Forces a repaint so the tab switch shows before the capture work below
                        ' runs on the UI thread.
                        Me.Update()
                    Catch ex As Exception

                    End Try
                    Try
                        ' 1016 is the width threshold used in both branches. A narrower form is
                        ' expanded through ExpandOut before capturing.
                        If Me.Width < 1016 Then

                            ExpandOut()
                            Me.Update()
                        End If
                    Catch ex As Exception

                    End Try

                    ' CaptureMode is set just before CaptureBitmap so the capture call sees
                    ' "External" rather than whatever mode a manual capture left behind.
                    CaptureMode = "External"
                    CaptureBitmap()

                Else
                    'Expands out the application to show the external interface
                    Try
                        Mainscreen_tabcontrol.SelectTab("ExternalCaptureTab")
                        Me.Update()
                    Catch ex As Exception
                    End Try
                    Try
                        ' Unlike the non-live branch, there is no Me.Update after ExpandOut here,
                        ' so the repaint is left to the normal message loop.
                        If Me.Width < 1016 Then
                            ExpandOut()
                        End If
                    Catch ex As Exception
                    End Try


                    'Then go back and capture
                    If CaptureLock = 0 Then
                        ' Skipped entirely while CaptureLock is nonzero. A tick that lands during
                        ' a locked period is dropped rather than queued, and the next capture
                        ' waits a full interval.
                        CaptureMode = "External"
                        CaptureBitmap()
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Converts the slider's seconds to the timer's milliseconds: a slider value of 5 gives an
    ''' Interval of 5000. A value of 0 or less makes the WinForms Timer throw, and the catch leaves
    ''' the previous interval in place.
    ''' </summary>
    Private Sub ExternalAutoTrackbar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Adjusts the time interval for the auto capture
        Try
            ExternalTimer_timer.Interval = ExternalAutoCapture_slider.Value * 1000
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The image, browser, device, captioner, preview and PowerPoint hover handlers below come in
    ''' pairs. MouseEnter writes a hint for the control, and MouseLeave restores the name of the
    ''' section it sits in.
    ''' </summary>
    Private Sub ImageBack_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageBack_btn.MouseEnter
        Try
            Status_txt.Text = "Previous image"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImageFwd_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageFwd_btn.MouseEnter
        Try
            Status_txt.Text = "Next image"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Register_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Register_btn.Click
        Try
            ' Any exception from showing the registration window is discarded, so a failure here
            ' produces no message.
            Registration.Show(Me)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Each tab button selects a page by its Name key and then labels the status bar. If no page
    ''' has that name, SelectTab throws and the status text is left unchanged.
    ''' </summary>
    Private Sub PowerPoint_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_tab_btn.Click

        Try
            Mainscreen_tabcontrol.SelectTab("PowerPointViewerTab")
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Images_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Images_tab_btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("ImageBrowserTab")
            Status_txt.Text = "Image Browser"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebBrowser_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebBrowser_tab_btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("WebBrowserTab")
            Status_txt.Text = "Web Browser"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub External_Tab_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles External_Tab_Btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("ExternalCaptureTab")
            Status_txt.Text = "External Capture"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Captioner_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Captioner_tab_btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("CaptionerTab")
            Status_txt.Text = "Captioner"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Chat_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chat_tab_btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("ChatTab")
            Status_txt.Text = "Chat"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Profile_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Profile_tab_btn.Click
        Try
            Mainscreen_tabcontrol.SelectTab("UserEntryTab")
            Status_txt.Text = "Settings"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ViewUpload_tab_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewUpload_tab_btn.Click
        Try
            ' The "View/Upload" label set here is also what the preview and upload hover handlers
            ' restore on MouseLeave.
            Mainscreen_tabcontrol.SelectTab("PreviewTab")
            Status_txt.Text = "View/Upload"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handled on MouseUp rather than Click, so releasing any mouse button over the control moves
    ''' the PowerPoint folder list to the desktop.
    ''' </summary>
    Private Sub PowerPnt_Desktop_btn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PowerPnt_Desktop_btn.MouseUp
        Try
            PowerPoint_Dir1.Path = My.Computer.FileSystem.SpecialDirectories.Desktop
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PowerPnt_myDocs_btn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PowerPnt_myDocs_btn.MouseUp
        Try
            ' Same as the desktop handler, but targeting the user's documents folder.
            PowerPoint_Dir1.Path = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Back_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_Back_btn.MouseEnter
        Try
            Status_txt.Text = "Go back one page."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Forward_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_Forward_btn.MouseEnter
        Try
            Status_txt.Text = "Go forward one page."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_refresh_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_refresh_btn.MouseEnter
        Try
            Status_txt.Text = "Reload the current page."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebBrowserCopy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowserCopy.MouseEnter
        Try
            Status_txt.Text = "Copy selected text to the Clipboard."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Export_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_Export_btn.MouseEnter
        Try
            Status_txt.Text = "Export the page as an HTML document"
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' All browser-toolbar MouseLeave handlers reset to the same "Browser" label, whichever button
    ''' was hovered.
    ''' </summary>
    Private Sub Browser_Export_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_Export_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception

        End Try
    End Sub


    Private Sub WebBrowserCopy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowserCopy.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_refresh_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_refresh_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Forward_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_Forward_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Back_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser_Back_btn.MouseLeave
        Try
            Status_txt.Text = "Browser"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImageBack_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageBack_btn.MouseLeave
        Try
            Status_txt.Text = "Images"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImageFwd_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageFwd_btn.MouseLeave
        Try
            Status_txt.Text = "Images"
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnsnapshot_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsnapshot.MouseEnter
        Try
            Status_txt.Text = "Capture from an external device."
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the label the external-capture tab button sets, so the status bar matches the tab
    ''' after the hint disappears.
    ''' </summary>
    Private Sub btnsnapshot_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsnapshot.MouseLeave
        Try
            Status_txt.Text = "External Capture"
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ActivateExternalDevice_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateExternalDevice_btn.MouseEnter
        Try
            Status_txt.Text = "Preview (Activate) the external device."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ActivateExternalDevice_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateExternalDevice_btn.MouseLeave
        Try
            Status_txt.Text = "External Capture"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CloseExternalDevice_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseExternalDevice_btn.MouseLeave
        Try
            Status_txt.Text = "External Capture"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CloseExternalDevice_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseExternalDevice_btn.MouseEnter
        Try
            Status_txt.Text = "Deactivate (Stop) the external device."
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only if it is wired to an event by other means.
    ''' </summary>
    Private Sub ForceDisconnect_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Status_txt.Text = "Deactivate a frozen device (Panic!)."
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Likewise declared without a Handles clause.
    ''' </summary>
    Private Sub RefreshExternalResolution_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Status_txt.Text = "Refresh a device that has changed its resolution."
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no matching MouseLeave here, so the hint text stays until another handler overwrites
    ''' Status_txt.
    ''' </summary>
    Private Sub Config_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Config_btn.MouseEnter
        Try
            Status_txt.Text = "Displays capture device properties."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CaptionPaste_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaptionPaste_btn.MouseEnter
        Try
            Status_txt.Text = "Paste copied text from the clipboard."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CaptionPaste_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaptionPaste_btn.MouseLeave
        Try
            Status_txt.Text = "Captioner"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PreviewLive_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewLive.MouseEnter
        Try
            Status_txt.Text = "Preview the webcast in the player."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PreviewLive_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewLive.MouseLeave
        Try
            Status_txt.Text = "View/Upload"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub URL_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles URL_btn.MouseEnter
        Try
            Status_txt.Text = "Preview the webcast in a browser."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub URL_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles URL_btn.MouseLeave
        Try
            Status_txt.Text = "View/Upload"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PreviewLocal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewLocal.MouseEnter
        Try
            Status_txt.Text = "Preview the last recorded webcast in the player."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PreviewLocal_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewLocal.MouseLeave
        Try
            Status_txt.Text = "View/Upload"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PreviewLastLive_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewLastLive_btn.MouseEnter
        Try
            Status_txt.Text = "Preview the last recorded webcast in a browser."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PreviewLastLive_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewLastLive_btn.MouseLeave
        Try
            Status_txt.Text = "View/Upload"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UploadWebcastManual_btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles UploadWebcastManual_btn.MouseEnter
        Try
            Status_txt.Text = "Upload the selected webcast folder to the streaming server."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UploadWebcastManual_btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UploadWebcastManual_btn.MouseLeave
        Try
            Status_txt.Text = "View/Upload"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PPTAutocapture_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPTAutocapture.MouseEnter
        Try
            ' The leading space is part of the literal and shows in the status bar.
            Status_txt.Text = " Enable/Disable Automatic Slide Capturing."
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PPTAutocapture_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPTAutocapture.MouseLeave
        Try
            Status_txt.Text = "PowerPoint"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows an open dialog for XML profiles in the settings folder on the application's drive and
    ''' loads the chosen file through settingsmanagement.LoadUserProfile.
    ''' </summary>
    Private Sub OpenUserProfile_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenUserProfile_btn.Click
        Try
            ' GetPathRoot keeps only the drive root of the application folder. For an application
            ' in D:\Apps\Studio the dialog starts in D:\ZenleriaStudioSettings\profiles. The
            ' concatenation relies on the root ending in a separator, which a local drive root
            ' does.
            ProfileOpenDialog.InitialDirectory = _
                 System.IO.Path.GetPathRoot(My.Application.Info.DirectoryPath) & _
                 "ZenleriaStudioSettings\profiles"
        Catch ex As Exception
        End Try

        Try
            ' Set in a separate Try so a failure in building the initial directory does not stop
            ' the filter and title from being applied.
            ProfileOpenDialog.Filter = "User Profile (*.xml)|*.xml"
            ProfileOpenDialog.Title = "Open a User Profile"
        Catch ex As Exception
        End Try

        Try
            ' Cancelling the dialog skips both the load and the remembered path.
            If ProfileOpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                settingsmanagement.LoadUserProfile(ProfileOpenDialog.FileName)
                Try
                    ' The path is stored only after LoadUserProfile returns. If loading throws,
                    ' the outer catch skips this, and a later save still defaults to the
                    ' previously remembered profile.
                    TempProfileLoaderSetting = ProfileOpenDialog.FileName
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows a save dialog for an XML profile and writes the current settings through
    ''' settingsmanagement.SaveUserProfie when the user confirms.
    ''' </summary>
    Private Sub SaveProfile_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveProfile_btn.Click
        Try
            Profiles_saveDialog.FileName = PresenterName_tbox.Text
            Try
                ' Uses the same drive-root settings folder as the open dialog, so profiles are
                ' saved where the open dialog looks.
                Profiles_saveDialog.InitialDirectory = _
                     System.IO.Path.GetPathRoot(My.Application.Info.DirectoryPath) & _
                     "ZenleriaStudioSettings\profiles"
            Catch ex As Exception
            End Try

            Try
                ' Assigned after the presenter name, so whenever this line runs it replaces that
                ' name. The dialog then starts with the path of the profile last opened.
                Profiles_saveDialog.FileName = TempProfileLoaderSetting
                Profiles_saveDialog.Title = "Save a User Profile"
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try

        Try
            ' Kept outside the first block so the XML filter is applied even if setting the file
            ' name or folder failed.
            Profiles_saveDialog.Filter = "User Profile (*.xml)|*.xml"
        Catch ex As Exception
        End Try

        Try
            If Profiles_saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Nothing is written when the dialog is cancelled. A failure while saving is
                ' discarded, and TempProfileLoaderSetting is not updated by a save.
                settingsmanagement.SaveUserProfie(Profiles_saveDialog.FileName)
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
