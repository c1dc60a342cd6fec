' Handles the settings, device, caption, web-browser and image-browser controls of the main
' window, sharing state through form-level fields. Many handlers show a note with OpenMessageBox
' after seeding FormResponse with a value other than 0 or 1. They then loop on Me.Update and
' Sleep(1) until FormResponse becomes 1 or 0. Save copies control values into the S-prefixed
' fields before SaveXMLSettingsUser runs. In the image browser a drive choice sets the folder
' list, a folder change moves the file list and its watcher, and a file choice loads the preview
' and may send it as a slide.
Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the username in two steps, creates the account through ftpCreateServerAccount, then
    ''' reports success. The empty-name branch returns right after opening its note, without the
    ''' wait loop the later branches use.
    ''' </summary>
    Private Sub TestFTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Len(UserName_tbox.Text) = 0 Then
            Try
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "You have not provided a username!", 0, 1)
                Exit Sub
            Catch ex As Exception
                ErrorHandler("UAP1")
            End Try
        Else
            ' Jumps to the label on the next line, so a non-empty name goes on to the placeholder
            ' check.
            GoTo StartOver
        End If
StartOver:
        Try
            ' Only these two exact spellings are rejected; "USERNAME" or " username" pass on to
            ' account creation.
            If UserName_tbox.Text = "username" Or UserName_tbox.Text = "Username" Then
                FormResponse = 9999
                OpenMessageBox("Mainscreen", "", "Invalid username. Unable to create your account. Please provide a valid username!", 0, 1)
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandler("UNE84")
            StatusCode_tb.Refresh()
        End Try
        ' Runs only once both checks have passed, just before the account is created.
        RunCodeStats("CRP1")
        Try
            ' Any exception here is reported, waited on and ends the method, so the success note
            ' below appears only when creation returned normally.
            ftpCreateServerAccount(UserName_tbox.Text)
        Catch ex As Exception
            ErrorHandler("CSA1")
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Unable to create your account!", 0, 1)
            ' FormResponse was seeded with 9999, so this loop keeps repainting the form and
            ' sleeping 1 ms until something sets it to 0 or 1.
            While Not (FormResponse = 1 Or FormResponse = 0)
                Me.Update()
                Sleep(1)
            End While
            Exit Sub
        End Try
        Try
            FormResponse = 9999
            OpenMessageBox("Mainscreen", "", "Your account has been activated.", 0, 1)
            While Not (FormResponse = 1 Or FormResponse = 0)
                Me.Update()
                Sleep(1)
            End While
        Catch ex As Exception
        End Try
    End Sub

    '##Save Settings Dialog
    Private Sub SaveSettings_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettings_btn.Click
        ' Device choices are copied in their own Try, so a failure here is ignored and the text
        ' fields below are still saved. An empty selection stores Nothing.
        Try
            SAudioDevice = cboAudioSource1.SelectedItem
            SVideoDevice = cboVideoSource1.SelectedItem
            SExternalDevice = cboExternalCaptureDevices.SelectedItem
            SAudioInputName = CStr(cboAudioInputPins.SelectedItem)
        Catch ex As Exception
        End Try
        Try
            SPresenterName = PresenterName_tbox.Text
            SPresenterEmail = EmailAddress_tbox.Text
            SWebcastTitle = WebcastTitle_tbox.Text
            SUserName = UserName_tbox.Text
            SRemoteFolder = WebcastFolder_tbox.Text
            ' Any LiveWebcast value other than 1 is stored as 0; for example 2 becomes 0.
            If LiveWebcast = 1 Then
                SLiveWebcast = 1
            Else
                SLiveWebcast = 0
            End If
        Catch ex As Exception
            ErrorHandler("USV2")
        End Try
        Try
            ' The folder text goes into SStreamSubFolder as well as SRemoteFolder, so both hold
            ' the same string after saving.
            SStreamSubFolder = WebcastFolder_tbox.Text
        Catch ex As Exception
            ErrorHandler("USV3")
        End Try
        Try
        Catch ex As Exception
            SAuthenticateViewer = 0
        End Try
        Try
            SProfileNameWME = CStr(TargetAudienceDropList.SelectedItem)
        Catch ex As Exception
        End Try
        Try
            ' The division gives a Double: a trackbar value of 50 yields 0.5 before it is stored.
            ' If reading the trackbar throws, the catch stores 65535 instead.
            SInputVolumeLevel = GTrackBar1.Value / 100
        Catch ex As Exception
            SInputVolumeLevel = 65535
        End Try
        Try
            ' The inner Catch rethrows, so every failure from SaveXMLSettingsUser reaches the
            ' outer handler. That handler reports it, waits for the note and exits before the
            ' success message.
            Try
                SaveXMLSettingsUser()
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            ErrorHandler("USV5")
            FormResponse = -9999
            OpenMessageBox("Mainscreen", "", "The settings could not be saved. You may need to run under administrator privilages on this system.", 0, 1)
            ' Seeded with -9999, so only a FormResponse of 1 or 0 ends this wait.
            While Not (FormResponse = 1 Or FormResponse = 0)
                Me.Update()
                Sleep(1)
            End While
            Exit Sub
        End Try
        Try
            ' Reached only when the save returned without an exception.
            FormResponse = -9999
            OpenMessageBox("Mainscreen", "", "The updated settings have been saved. ", 0, 1)
            While Not (FormResponse = 1 Or FormResponse = 0)
                Me.Update()
                Sleep(1)
            End While
        Catch ex As Exception
            ErrorHandler("USV10")
        End Try
    End Sub
    '***End Save Settings Dialog

    '#############################################################
    '####################Refresh Media Devices####################
    '#############################################################

    Private Sub RefreshDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshDev.Click
        ' Empties the three combo boxes and the external device list before the rescan, so entries
        ' found by Devices() are not added to stale ones.
        Try
            Try
                cboAudioSource1.Items.Clear()
                cboExternalCaptureDevices.Items.Clear()
                cboVideoSource1.Items.Clear()
                ExternalCaptureDeviceList.Items.Clear()
            Catch ex As Exception
            End Try
            Try
                ' The flag is zeroed before Devices() is called, so the rescan starts from a reset
                ' state each time the button is pressed.
                LockDeviceDetectionScanHasRun = 0
            Catch ex As Exception
            End Try
            Try
                Devices()
            Catch ex As Exception
                ErrorHandler("RDEV1")
            End Try
        Catch ex As Exception
            ErrorHandler("RDEV2")
        End Try
        Try
            ' Set whether or not Devices() threw, since its failure is caught above.
            StatusCode_tb.Text = "00"
        Catch ex As Exception
        End Try
        Try
            ' Reads the selection of the freshly filled audio combo. If nothing is selected,
            ' AudioDevice1 becomes Nothing and that is what the preview is given below.
            AudioDevice1 = cboAudioSource1.SelectedItem
        Catch ex As Exception
        End Try
        Try
            ' The audio preview restarts only when both flags are 0. Recording is stopped first
            ' and then restarted on the new device, each in its own Try, so a failed stop still
            ' lets the restart be attempted.
            If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
                Try
                    WaveExControl2.RecordStop()
                Catch ex As Exception
                    ErrorHandler("RDEV6")
                End Try
                Try
                    WaveExControl2.WaveInDevice = AudioDevice1
                    WaveExControl2.Record("")
                Catch ex As Exception
                    ErrorHandler("RDEV7")
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub
    '#############################################################
    '#################End Refresh Media Devices###################
    '#############################################################

    Private Sub cboAudioInputPins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Acts as a one-shot: it puts the status back to "Ready" and disables the timer, so it fires
    ''' once each time it is enabled.
    ''' </summary>
    Private Sub CaptionStatusTImer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionStatusTImer.Tick
        Try
            Status_txt.Text = "Ready"
        Catch ex As Exception
        End Try
        Try
            CaptionStatusTImer.Enabled = False
        Catch ex As Exception
            ErrorHandler("CAPS1")
        End Try
    End Sub

    Private Sub ClearCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCaption.Click
        Try
            ' The shared Temp field is emptied too, not only the caption box.
            Temp = ""
            CaptionerTextBox.Text = Temp
        Catch ex As Exception
            ErrorHandler("CAPI1")
        End Try
    End Sub

    '###################################################################
    '#######################Web Browser Control#########################
    '###################################################################
    Private Sub WebBrowserTab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowserTab.Validated
        ' Re-enables the address bar and navigation buttons whenever the browser tab is validated.
        Try
            UrlLabel.Enabled = True
            Browser_Back_btn.Enabled = True
            Browser_Forward_btn.Enabled = True
            Browser_Home_btn.Enabled = True
            Browser_URLBox.Enabled = True
        Catch ex As Exception
        End Try
        Try
            If ProfileFormat = "ADESKTOP" Or ProfileFormat = "VDESKTOP" Then
                'Do Nothing
            Else
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_Home_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browser_Home_btn.Click
        Try
            WebBrowser1.GoHome()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Back_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browser_Back_btn.Click
        Try
            ' The CanGoBack check skips the call when there is no history.
            If Me.WebBrowser1.CanGoBack Then
                Me.WebBrowser1.GoBack()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Forward_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browser_Forward_btn.Click
        Try
            If Me.WebBrowser1.CanGoForward Then
                Me.WebBrowser1.GoForward()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_refresh_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browser_refresh_btn.Click
        Try
            WebBrowser1.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only whitespace keys are examined, and Enter (Chr(13)) counts as whitespace, so only Enter
    ''' triggers navigation. The key is stored in keyVal before the Enter test.
    ''' </summary>
    Private Sub Browser_URLBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Browser_URLBox.KeyPress
        Try
            If Char.IsWhiteSpace(e.KeyChar) Then
                [keyVal] = e.KeyChar
                ' Check key code for ENTER
                If e.KeyChar = Chr(13) Then
                    If Not HasWebScheme(Browser_URLBox.Text) Then
                        Browser_URLBox.Text = "http://" & Browser_URLBox.Text
                        WebUri = New Uri(Browser_URLBox.Text)
                        WebBrowser1.Url = WebUri
                    Else
                        WebUri = New Uri(Browser_URLBox.Text)
                        WebBrowser1.Url = WebUri
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True when the address starts with http:// or https://, in any case. The URL boxes add
    ''' http:// in front of any other address.
    ''' </summary>
    Private Shared Function HasWebScheme(ByVal address As String) As Boolean
        Return address.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Or address.StartsWith("https://", StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Uses the same scheme rule as pressing Enter in the address box, so both paths build the same
    ''' Uri from the same text.
    ''' </summary>
    Private Sub Browser_Go_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not HasWebScheme(Browser_URLBox.Text) Then
                Browser_URLBox.Text = "http://" & Browser_URLBox.Text
                WebUri = New Uri(Browser_URLBox.Text)
                WebBrowser1.Url = WebUri
            Else
                WebUri = New Uri(Browser_URLBox.Text)
                WebBrowser1.Url = WebUri
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_Print_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            WebBrowser1.ShowPrintPreviewDialog()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Browser_Export_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browser_Export_btn.Click
        Try
            WebBrowser1.ShowSaveAsDialog()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The box is cleared first, so if Url is Nothing and ToString throws, the box stays empty
    ''' instead of showing the old address.
    ''' </summary>
    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        Try
            Browser_URLBox.Text = ""
        Catch ex As Exception
        End Try
        Try
            Browser_URLBox.Text = WebBrowser1.Url.ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When a location is set, the file, folder and drive lists are each pointed at it in separate
    ''' Try blocks, so one failure does not stop the others. Control reaches StartOver2 whether or
    ''' not the drive assignment throws.
    ''' </summary>
    Private Sub ImageBrowser_ShowPPTFolder_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageBrowser_ShowPPTFolder_btn.Click
        Try
            If ExportPPTFilesLocation <> "" And ExportPPTFilesLocation <> Nothing Then
                Try
                    ImageBrowser_File1.FileName = ExportPPTFilesLocation
                Catch ex As Exception
                End Try
                Try

                    ImageBrowser_Dir1.Path = ExportPPTFilesLocation
                Catch ex As Exception
                End Try
                Try
                    ImageBrowser_Drive1.Drive = ExportPPTFilesLocation
                    GoTo StartOver2
                Catch ex As Exception
                End Try
            Else
            End If
        Catch ex As Exception
        End Try
StartOver2:
        Try
            Try
                ImageBrowser_File1.Select()
            Catch ex As Exception
            End Try
            Try
                ' An exception here, for example on an empty list, is swallowed and focusing still
                ' runs.
                ImageBrowser_File1.SelectedItem = 0
            Catch ex As Exception
            End Try
            Try
                ImageBrowser_File1.Focus()
                GoTo StartOver201
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
' This block assigns ExportPPTFilesLocation to the three lists again. It runs whether or not the
' location was empty.
StartOver201:
        Try
            Try
                ImageBrowser_File1.FileName = ExportPPTFilesLocation
            Catch ex As Exception
            End Try
            Try
                ImageBrowser_Dir1.Path = ExportPPTFilesLocation
            Catch ex As Exception
            End Try
            Try

                ImageBrowser_Drive1.Drive = ExportPPTFilesLocation
                GoTo StartOver202
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
StartOver202:
        Try
            ImageBrowser_File1.Select()
            ' Selecting index 0 throws when the file list is empty. The catch then just moves on,
            ' leaving nothing selected.
            ImageBrowser_File1.SelectedIndex = 0
            ImageBrowser_File1.Focus()
        Catch ex As Exception
            If ImageBrowser_File1.Items.Count <> 0 Then
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the preview and setting the folder list to the drive root triggers
    ''' ImageBrowser_Dir1_Change, which moves the file list and watcher in turn.
    ''' </summary>
    Private Sub ImageBrowswer_Drive1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageBrowser_Drive1.SelectedIndexChanged
        Try
            Status_txt.ForeColor = System.Drawing.Color.Black
            Status_txt.Text = "Ready"
        Catch ex As Exception
        End Try
        Try
            BrowsePic.Image = Nothing
            ImageBrowser_Dir1.Path = ImageBrowser_Drive1.Drive
        Catch
            ErrorHandler("IBDC")
        End Try
    End Sub

    Private Sub ImageBroswer_File1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageBrowser_File1.SelectedIndexChanged
        Try
            ' CustomSlideLoaded is reset on each file choice, before the new image is loaded.
            CustomSlideLoaded = 0
            Status_txt.ForeColor = System.Drawing.Color.Black
            Status_txt.Text = "Ready"
            BrowsePicLocation = IO.Path.Combine(ImageBrowser_File1.Path, ImageBrowser_File1.FileName)
            Try
                ' The new image is assigned before the old one is disposed, so the picture box
                ' never holds a disposed image. If loading fails, the previous picture stays on
                ' screen while Send is disabled.
                Dim oldPic As Image = BrowsePic.Image
                BrowsePic.Image = Image.FromFile(BrowsePicLocation)
                If oldPic IsNot Nothing Then oldPic.Dispose()
                ImageBrowser_SendFile_btn.Enabled = True
            Catch ex As Exception
                ImageBrowser_SendFile_btn.Enabled = False
                Status_txt.ForeColor = System.Drawing.Color.Black
                Status_txt.Text = "File Not Compatible"
            End Try
            Try
                ' While recording (Isrecording = 1) with automatic capture checked, every file
                ' choice sends the slide at once. This happens even if the load above failed.
                If Isrecording = 1 And AutoMaticImageSlideCapture.CheckState = System.Windows.Forms.CheckState.Checked Then
                    SendImageSlide()
                End If
            Catch
                ErrorHandler("IFS3")
            End Try
            Try
                ' Focus goes back to the list so arrow keys keep stepping through files.
                ImageBrowser_File1.Focus()
            Catch
                ErrorHandler("IFS4")
            End Try
        Catch
            ErrorHandler("IFS8")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the preview so an image from the previous folder is not left showing.
    ''' </summary>
    Private Sub ImageBrowser_Dir1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageBrowser_Dir1.SelectedIndexChanged
        Try
            Status_txt.ForeColor = System.Drawing.Color.Black
            Status_txt.Text = "Ready"
            BrowsePic.Image = Nothing
        Catch
            ErrorHandler("IBDI1")
        End Try
    End Sub

    ''' <summary>
    ''' The watcher copies the file list's path, so change events come from the folder being shown.
    ''' </summary>
    Private Sub ImageBrowser_Dir1_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageBrowser_Dir1.Change
        Try
            ImageBrowser_File1.Path = ImageBrowser_Dir1.Path
            ImageBrowser_FileSystemWatcher1.Path = ImageBrowser_File1.Path
        Catch
            ErrorHandler("IBDR1")
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the file list whenever the watcher reports a change in the watched folder. Any
    ''' error from the refresh is ignored.
    ''' </summary>
    Private Sub ImageBrowser_FileSystemWatcher1_Changed(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles ImageBrowser_FileSystemWatcher1.Changed
        Try
            ImageBrowser_File1.Refresh()
        Catch ex As Exception
        End Try
    End Sub
End Class
