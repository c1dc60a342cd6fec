' Event handlers for the main form's audio source, external device, local session preview and
' manual upload controls. Audio preview runs through WaveExControl2, which feeds both spectrum
' views. When the audio device or input pin changes, the old control is stopped and a new one is
' built, pointed at AudioDevice1, attached to both views and started. Local sessions are read from
' the folder in PreviewDirListBox1, which must hold stream_001.wmv (and webcast.xml for upload).
' User messages are modal: FormResponse is set to a sentinel, OpenMessageBox is shown, and a loop
' pumps Me.Update with Sleep(1) until the box writes 1 (or 0) back.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Screen
Imports System.Xml
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Net.NetworkInformation
Imports MediaHandlerPro
Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    Private Sub cboAudioSource1_SelectionChangeCommitted_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAudioSource1.SelectionChangeCommitted
        ''''' Change Audio Device
        '''''
        ''''' To stop an existing recording procedure when the input device has changed,
        ''''' the WaveExControl2.RecordStop action needs to start before the WaveExControl2.WaveInDevice
        ''''' property is set to the new audio input device.
        '''''

        Try
            ' VB's Not binds looser than =, so this rejects only Decklink audio paired with a
            ' non-Decklink video source; Exit Sub then leaves AudioDevice1 and the running preview
            ' as they were.
            If Not cboVideoSource1.SelectedItem.ToString = "Decklink Video Capture" And cboAudioSource1.SelectedItem.ToString = "Decklink Audio Capture" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Decklink Audio can only be combined with Decklink Video!", 0, 1)
                ' FormResponse starts at 9999 so the loop spins until the message box writes 1 or
                ' 0 back; Me.Update keeps the form painted while waiting.
                Do Until FormResponse = 1 Or FormResponse = 0 : Me.Update() : Sleep(1) : Loop
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            AudioDevice1 = cboAudioSource1.SelectedItem ' Get Information
        Catch ex As Exception
        End Try

        Try
            ' Closes the list before the slower device work below, and Delay(1) gives the combo a
            ' moment to redraw.
            cboAudioSource1.DroppedDown = False
            Delay(1)
        Catch ex As Exception
        End Try

        Try

            ' Marks the audio side, not video, as the changed device before the encoder profile is
            ' reset, so the reset can tell which source changed.
            AudioDeviceChanged = 1
            VideoDeviceChanged = 0
            ExpressionEncoder.ProfileDeviceChangeReset()

        Catch ex As Exception
        End Try

        Try
            ' The local WaveEx preview is rebuilt only when the Expression mixer is not in use.
            If SUseExpressionMixer = 0 Then
                ' Per the note above, recording must stop on the old instance before it is
                ' replaced, or capture on the previous device is left running.
                WaveExControl2.RecordStop()
                AudioDevice1 = cboAudioSource1.SelectedItem ' Get Information
                WaveExControl2 = New TAPIEx.WaveExNet.WaveExControl()

                ''''' Note that the value below is generated from the TAPIEx.WaveExNet.WaveExControl property page
                ''''' on a per developer license basis. It will run in runtime mode if it is set to an empty value ("")
                WaveExControl2.AboutLicenseKey = "YOUR_WAVEEX_LICENSE_KEY"

                WaveExControl2.WaveInDevice = AudioDevice1
                ' Both spectrum views must be re-pointed at the new instance; they would otherwise
                ' keep the stopped control as their source.
                SpectrumViewCtrl1.Source = WaveExControl2
                SpectrumViewCtrl2.Source = WaveExControl2
                WaveExControl2.Record("")
            End If
        Catch ex As Exception
            ErrorHandler("CAS03")
        End Try

        Try
            ' Sits in its own Try, so the encoder is asked to enable the device even if the
            ' preview rebuild above failed.
            Call ExpressionEncoder.ExpressionEnableCaptureDevice() ' Activate the device through the Encoder
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CloseExternalDevice_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseExternalDevice_btn.Click
        Try
        Catch ex As Exception
        End Try
        Try
            ' Automatic capture and its timer are turned off before the preview is torn down, so
            ' the timer cannot act on a device that is closing.
            ExternalAutomaticCapture_cbox.CheckState = CheckState.Unchecked
            ExternalTimer_timer.Enabled = False
        Catch ex As Exception
        End Try
        Try
            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Deactivating External Device, Please Wait..."
        Catch ex As Exception
        End Try
        Try
            ExpressionEncoder.DeactivateExternalDevicePreview()
        Catch ex As Exception
            ErrorHandler("DEAT1")
        End Try
        Try
            ' Clears the activated flag and swaps the two buttons, so the device can be activated
            ' again; this runs even when deactivation raised an error.
            ExternalCaptureDeviceisActivated = 0
        Catch ex As Exception
        End Try
        Try
            ActivateExternalDevice_btn.Enabled = True
        Catch ex As Exception
        End Try
        Try
            CloseExternalDevice_btn.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerfiySCaudiomixer_btn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerfiySCaudiomixer_btn.Click
        Try
            ' Str puts a leading space before positive numbers, so a CorrectAudioDevice of 2 gives
            ' "sndvol32 /r/d 2".
            If OSVersion <= 5 Then 'Windows XP
                Shell("sndvol32 /r/d" + Str(CorrectAudioDevice), AppWinStyle.NormalNoFocus)
            Else  'Windows 7
                ' On later Windows versions this opens the Sound control panel on its Recording
                ' tab.
                Shell("rundll32.exe Shell32.dll,Control_RunDLL mmsys.cpl,,recording", AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
        End Try

        Try
        Catch ex As Exception
        End Try
        Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub URL_btn_Click(sender As System.Object, e As System.EventArgs) Handles URL_btn.Click

        Try
            ' Stops local playback first so the player is not still playing while the page opens.
            Player.Ctlcontrols.stop()
        Catch ex As Exception

        End Try
        Try
            ' A live webcast previews from SWebRoot; with a user name of "demo" the page is
            ' SWebRoot + "demo/zenleria.html".
            If LiveWebcast = 1 Then
                Try
                    PreviewUri = SWebRoot + UserName_tbox.Text + "/zenleria.html"
                    StartBrowser(PreviewUri)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Try
            ' Without a live webcast, the local server is used only when RunAsServerDynamic is 1;
            ' if neither case holds, no page is opened.
            If RunAsServerDynamic = 1 And LiveWebcast = 0 Then
                PreviewUri = "http://localhost/" + UserName_tbox.Text + "/zenleria.html"
                StartBrowser(PreviewUri)
            End If
        Catch ex As Exception
        End Try
    End Sub


    Public Sub UploadWebcastManual_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadWebcastManual_btn.Click

        Try
            ' Streaming is locked out for the upload, and the orange filename box marks an upload
            ' in progress.
            StartStreaming.Enabled = False
            ManualUploadFilename_txt.BackColor = Color.Orange
        Catch ex As Exception
        End Try

        Try
            ' The player and preview picture are cleared before upload, so no file in the session
            ' folder is held open by playback.
            Player.Ctlcontrols.stop()
            Player.close()
        Catch ex As Exception

        End Try
        Try
            PreviewPictureBox.Image = Nothing
        Catch ex As Exception

        End Try
        Try
            PreviewPictureBox.BackgroundImage = My.Resources.slidepreview
        Catch ex As Exception

        End Try
        Try
            ' "Required" is the value the FTP fields hold before the user fills them in; the user
            ' is sent to the entry tab instead of uploading.
            If SFTPUsername = "Required" Or SFTPPassword = "Required" Then
                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "You must provide a valid FTP account to upload webcasts.", 0, 1)
                ' StartStreaming is re-enabled on every pass of the wait, so it is on again when
                ' the handler exits.
                Do Until FormResponse = 1 : Me.Update() : Sleep(1) : StartStreaming.Enabled = True : Loop '114.14
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        '''''''''''''''''''''''''''''''''''''''''''' Verify the existance of an upload folder name''''''
        Try
            If Len(UserName_tbox.Text) = 0 Then
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "To upload a local webcast you must provide a Username and Webcast folder name.", 0, 1)
                Do Until FormResponse = 1 : Me.Update() : Sleep(1) : StartStreaming.Enabled = True : Loop '114.14
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandler("UNE25")
        End Try

        ''''''''''''''''''''''''''''''''''''' Filter out any illegal characters for live streaming servers''''''
        Try
            Dim strIllegal2 As String
            ' Every character in this set, the space included, is removed from the three fields;
            ' "My Talk: Part-1" becomes "MyTalkPart1".
            strIllegal2 = "=+~`!/<>?\|*:'[]{};'" + Chr(34) + "<>,._-@#%^&$ "
            For i = 1 To Len(strIllegal2)
                Temp = Mid(strIllegal2, i, 1)
                PresenterName_tbox.Text = Replace(PresenterName_tbox.Text, Temp, "")   ' Presenter
                WebcastTitle_tbox.Text = Replace(WebcastTitle_tbox.Text, Temp, "")     ' Description
                WebcastFolder_tbox.Text = Replace(WebcastFolder_tbox.Text, Temp, "")   ' Publish
            Next
        Catch ex As Exception
            ErrorHandler("UNE28")
        End Try
        UploadProgressBar.Value = 0
        Try
            ' If the current folder holds no session, the path moves one level down into the
            ' selected subfolder before it is recorded as the upload location.
            If Not File.Exists(PreviewDirListBox1.Path + "\" + "stream_001.wmv") Then
                PreviewDirListBox1.Path = PreviewDirListBox1.Path + "\" + CStr(PreviewDirListBox1.SelectedItem)
            End If
        Catch ex As Exception
        End Try

        Try
            UploadLocalFilesLocation = PreviewDirListBox1.Path
        Catch ex As Exception
        End Try

        Try
            ' The folder must hold both stream_001.wmv and webcast.xml; a missing file shows a
            ' message, re-enables streaming and stops before any upload.
            If Not File.Exists(PreviewDirListBox1.Path + "\" + "stream_001.wmv") Then
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "A session does not exist in this folder. Please select a correct folder.", 0, 1)
                Do Until FormResponse = 1 : Me.Update() : Sleep(1) : Loop '114.14
                StartStreaming.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            If Not File.Exists(PreviewDirListBox1.Path + "\" + "webcast.xml") Then
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "A session XML file does not exist in this folder. Please select a correct folder.", 0, 1)
                Do Until FormResponse = 1 : Me.Update() : Sleep(1) : Loop '114.14
                StartStreaming.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            ' Both upload buttons are disabled before the transfer so a second upload cannot start
            ' from a click during it.
            UploadWebcastManual_btn.Enabled = False
            UploadWebcastManual_btn.Refresh()
        Catch ex As Exception
        End Try
        Try
            CreateLocalPodcast_btn.Enabled = False
        Catch ex As Exception
        End Try

        Status_txt.Text = "Connecting"
        ManualUploadFilename_txt.Text = "Manual Session Upload"
        Try
            UploadProgressBar.Visible = True
            ' The bar starts at 10 once the checks have passed, so the user sees that the upload
            ' has begun.
            UploadProgressBar.Value = 10
            UploadProgressBar.Refresh()
            Status_txt.Text = "Uploading..."
        Catch ex As Exception
        End Try
        Try
            ' The FTP transfer runs only when FTP delivery is on; otherwise no upload takes place
            ' and the status still returns to Ready.
            If SUseFTPDelivery = 1 Then
                Call ftpManualUpload()
            End If
        Catch ex As Exception
            ErrorHandler("UNE40")
        End Try
        Try
            Status_txt.Text = "Ready"
        Catch ex As Exception
        End Try

    End Sub

    Private Sub PreviewDriveListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewDriveListBox1.SelectedIndexChanged
        Try
            ' Moves the folder list to the root of the chosen drive.
            PreviewDirListBox1.Path = PreviewDriveListBox1.Drive
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PlayLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayLocal.Click
        Try
            If PreviewPictureBox IsNot Nothing Then
                PreviewPictureBox.Image = Nothing
                PreviewPictureBox.BackgroundImage = My.Resources.slidepreview
            End If
        Catch ex As Exception
        End Try
        Try
            PreviewLabel.Text = "Previewing Local Session"
            ' PreviewingLive records which preview is active: 0 for a session picked from the
            ' folder list.
            PreviewingLive = 0
            ' Local playback is muted while a live webcast is running and audible otherwise.
            If LiveWebcast = 1 Then
                Player.settings.mute = True
            Else
                Player.settings.mute = False
            End If
            Player.settings.invokeURLs = False 'Cancel ads when playing in the player
            Player.settings.volume = 100

        Catch ex As Exception

        End Try

        Try
            ' Descends into the selected subfolder only when the folder holds no session yet,
            ' e.g. "D:\Sessions" plus "S1" gives "D:\Sessions\S1".
            If Not File.Exists(PreviewDirListBox1.Path + "\" + "stream_001.wmv") Then PreviewDirListBox1.Path = PreviewDirListBox1.Path + "\" + CStr(PreviewDirListBox1.SelectedItem)
        Catch ex As Exception
        End Try

        Try
            ' The URL is set last, so mute, URL handling and volume are in place before the file
            ' loads.
            Player.URL = PreviewDirListBox1.Path + "\" + "stream_001.wmv"
        Catch ex As Exception
        End Try

    End Sub
    Private Sub PreviewLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewLocal.Click
        Try

            If PreviewPictureBox.Image IsNot Nothing Then
                PreviewPictureBox.Image = Nothing
                PreviewPictureBox.BackgroundImage = My.Resources.slidepreview
            End If

        Catch ex As Exception
        End Try

        Try

            PreviewLabel.Text = "Previewing Last Local Session"
            ' 3 marks a preview of the last recorded session, which plays from CompleteFilePath
            ' rather than the folder list.
            PreviewingLive = 3
            If LiveWebcast = 1 Then
                Player.settings.mute = True
            Else
                Player.settings.mute = False
            End If
            Player.settings.invokeURLs = False 'Cancel ads when playing in the player
            Player.settings.volume = 100
        Catch ex As Exception

        End Try

        Try
            Player.URL = CompleteFilePath + "\" + "stream_001.wmv"
        Catch ex As Exception
        End Try

    End Sub
    Private Sub UploadFileSystemWatcher_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles UploadFileSystemWatcher.Changed, UploadFileSystemWatcher.Created, UploadFileSystemWatcher.Deleted
        Try
            ' Any create, change or delete in the watched folder refreshes the folder list so new
            ' sessions appear.
            PreviewDirListBox1.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PreviewDirListBox1_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewDirListBox1.Change
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub networkstatus_btn_Click(sender As System.Object, e As System.EventArgs) Handles networkstatus_btn.Click
        Try
            ' The form is disabled while the message box waits, so its other controls cannot be
            ' used during the wait loop.
            Me.Enabled = False
            If IsConnectionAvailable() = True Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Your network connection is active.", 0, 1)
                Do Until FormResponse = 1 : Me.Update() : Sleep(1) : Loop '114.14 
                Me.Enabled = True
                Exit Sub
            End If
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Live webcasting is not possible at this time. Please check your network connection and firewall!", 0, 1)
            Do Until FormResponse = 1 : Me.Update() : Sleep(1) : Loop '114.14
            Me.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboAudioInputPins_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAudioInputPins.SelectionChangeCommitted
        Try
            ' Resets the status code shown to the user before the audio chain is restarted.
            StatusCode_tb.Text = "00"
        Catch ex As Exception
        End Try

        Try
            WaveExControl2.RecordStop()
        Catch ex As Exception
            ErrorHandler("AMPSA")
        End Try

        Try
            ' The device is read from the audio source combo, not from this pin list.
            AudioDevice1 = cboAudioSource1.SelectedItem
        Catch ex As Exception
            ErrorHandler("ASSC2")
        End Try

        Try
            ' The rebuild follows the same stop, replace, attach and record order as the source
            ' change handler; RunCodeStats tags trace how far it got.
            If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
                Try
                    RunCodeStats("WAV01")
                    WaveExControl2.RecordStop()
                    RunCodeStats("WAV02")
                Catch ex As Exception
                    ErrorHandler("AMPSA")
                End Try
                Try
                    RunCodeStats("WAV02")
                    WaveExControl2.RecordStop()
                    WaveExControl2 = New TAPIEx.WaveExNet.WaveExControl()

                    ''''' Note that the value below is generated from the TAPIEx.WaveExNet.WaveExControl property page
                    ''''' on a per developer license basis. It will run in runtime mode if it is set to an empty value ("")
                    WaveExControl2.AboutLicenseKey = "YOUR_WAVEEX_LICENSE_KEY"
                    WaveExControl2.WaveInDevice = AudioDevice1
                    SpectrumViewCtrl1.Source = WaveExControl2
                    SpectrumViewCtrl2.Source = WaveExControl2
                    WaveExControl2.Record("")
                    RunCodeStats("WAV04")
                Catch ex As Exception
                    ErrorHandler("ASC11")
                End Try
            End If
        Catch ex As Exception
            ErrorHandler("ASC12")
        End Try
        Try
            If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
                ' The stored level is a fraction scaled to the track bar; 0.75 sets the bar to 75.
                GTrackBar1.Value = CInt(SInputVolumeLevel * 100)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Return, so the integer result is always 0.
    ''' </summary>
    Private Function WaveExControl2_OnDebug(ByVal Sender As Object, ByVal e As TAPIEx.WaveExNet.OnDebugArgs) As Integer Handles WaveExControl2.OnDebug
        Try

        Catch ex As Exception
        End Try
    End Function

    Private Sub pic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic.Click
        Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PreviewLastLive_btn_Click(sender As System.Object, e As System.EventArgs) Handles PreviewLastLive_btn.Click
        Try
            ' In VB a Nothing string compares equal to "", so the first test alone skips both an
            ' empty and a Nothing path.
            If Not SubFolderPath = "" And SubFolderPath IsNot Nothing Then
                PreviewUri = SubFolderPath + "\silverlight.html"
                StartBrowser(PreviewUri)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both peak handlers return the default 0 and act on no peak data.
    ''' </summary>
    Public Function SpectrumViewCtrl1_OnPeak(ByVal Sender As Object, ByVal e As TAPIEx.SpectrumViewNet.OnPeakArgs) As Integer Handles SpectrumViewCtrl1.OnPeak
    End Function

    Private Function SpectrumViewCtrl2_OnPeak(ByVal Sender As Object, ByVal e As TAPIEx.SpectrumViewNet.OnPeakArgs) As Integer Handles SpectrumViewCtrl2.OnPeak
    End Function

    Private Sub PresentationStarts_btn_Click(sender As System.Object, e As System.EventArgs) Handles PresentationStarts_btn.Click
        ' Set before the Try, so the custom slide flag is raised even if loading the image fails.
        CustomSlideLoaded = 1
        Try
            Status_txt.ForeColor = Color.Black
            Status_txt.Text = "Ready"

            BrowsePicLocation = AppPathy + SourcePlayerFiles + "presentationstarts.bmp"
            Try
                ' The separator replace leaves the path as it is on Windows, where the separator
                ' is already a backslash.
                BrowsePic.Image = System.Drawing.Image.FromFile(BrowsePicLocation.Replace("\"c, IO.Path.DirectorySeparatorChar))
                ' The marker points at the slide after the current count; with Slides at 4 it
                ' becomes 5.
                Startmarker = Slides + 1
                ImageBrowser_SendFile_btn.Enabled = True

            Catch ex As Exception
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = Color.Black
                Status_txt.Text = "File Not Compatible"
            End Try

            Try
                ' A slide is sent only while recording; this runs even after a failed image load,
                ' because that failure is caught in the Try above.
                If Isrecording = 1 Then SendImageSlide()
            Catch ex As Exception
            End Try

        Catch ex As Exception
            ErrorHandler("IFLS1")
        End Try
    End Sub

End Class
