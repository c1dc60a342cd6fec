' Copies the current values of this form's configuration controls, plus some device and title
' controls on Mainscreen, into the S-prefixed settings fields, then shows a "saved" message and
' waits for the user to answer it. Each field is read in its own Try block, so a control that
' throws loses only that one setting and all the later ones are still copied. Most failures go to
' ErrorHandler with a short code, and some handlers also store a fallback value. Check boxes
' become 1 or 0, two drop-down lists are turned into words, and text boxes are copied as typed.
' The closing wait loop returns only after FormResponse is set elsewhere to 0 or 1.
Imports VB = Microsoft.VisualBasic

Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form
#Region "Saving Config"

    ''' <summary>
    ''' Only fills settings fields from controls; none of this method's own statements write
    ''' anything to a file or the registry.
    ''' </summary>
    Sub SaveConfig()

        ' The outer handler reports OSC02 for anything that escapes the per-field blocks; nearly
        ' every statement has its own handler, so this code shows up only for failures outside
        ' them.
        Try
            'Save Configuration

            Try
                ' Text is copied exactly as typed, so an empty box stores an empty string rather
                ' than a default.
                SFTPUsername = FTPAccount_tbox.Text
            Catch ex As Exception
                ' The code names the field that failed; this handler sets no fallback, so the
                ' field keeps the value it had before SaveConfig ran.
                ErrorHandler("SCFC1")
            End Try

            Try
                SFTPPassword = FTPAccountPassword_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC2")
            End Try


            Try
                ' The parentheses do not change the value; the box text is stored as is.
                SXarchiverPassword = (XarchiverPassword_tbox.Text)
            Catch ex As Exception
                ErrorHandler("SCFC3")
            End Try

            Try

            Catch ex As Exception

            End Try

            Try
                ' Only CheckState.Checked gives 1; Unchecked and the three-state Indeterminate
                ' both give 0. The Catch is empty, so a failure here is silent and the old value
                ' stays.
                If EncoderExclusive_cbox.CheckState = CheckState.Checked Then
                    SEncoderExclusiveMode = 1
                Else
                    SEncoderExclusiveMode = 0
                End If
            Catch ex As Exception

            End Try

            Try
                ' Index 0 maps to "Push" and 1 to "Pull"; any other index, such as -1 when nothing
                ' is selected, matches neither test and leaves SPushPull as it was.
                If PushPull.SelectedIndex = 0 Then
                    SPushPull = "Push"
                End If
                If PushPull.SelectedIndex = 1 Then
                    SPushPull = "Pull"
                End If
            Catch ex As Exception
                ErrorHandler("SCFC4")
            End Try
            Try
                ' Stores the position in the list, not the adapter text; when no entry is
                ' selected, SelectedIndex is -1 and that is what gets stored.
                SAdapterNumber = adapters.SelectedIndex
            Catch ex As Exception
                ErrorHandler("SCFC5")
            End Try
            Try

                ' If reading the box throws, the handler stores 0 and also sets the box to Checked
                ' on screen.
                If PreloadPowerPoint_cbox.CheckState = CheckState.Checked Then
                    SPreloadPowerPoint = 1
                Else
                    SPreloadPowerPoint = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC6")
                SPreloadPowerPoint = 0
                PreloadPowerPoint_cbox.CheckState = CheckState.Checked
            End Try

            Try
                SFTPServer = FTPServer.Text
            Catch ex As Exception
                ErrorHandler("SCFC7")
            End Try
            Try
                ' If SFTPServerPort has a numeric type, text such as "abc" fails to convert, the
                ' Catch reports SCFC8, and the previous port is kept.
                SFTPServerPort = (FTPServerPort.Text)
            Catch ex As Exception
                ErrorHandler("SCFC8")
            End Try
            Try
                ' The subdirectory switch and the subdirectory path in the next block are saved
                ' separately, so the path is stored even when the switch is 0.
                If UseFTPSubdirect_Cbox.CheckState = CheckState.Checked Then
                    SFTPUseSubDirectory = 1
                Else
                    SFTPUseSubDirectory = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC9")
            End Try
            Try
                SFTPSubDirectory = FTPSubDirect_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC10")
            End Try
            Try
                ' Like most text fields here, this has no fallback; a failure keeps the previous
                ' value.
                SUserName = UserName.Text
            Catch ex As Exception
                ErrorHandler("SCFC11")
            End Try

            Try
                SXarchiverPassword = (XarchiverPassword_tbox.Text)
            Catch ex As Exception
                ErrorHandler("SCFC12")
            End Try

            Try
                ' Push server, stream port and stream folder are copied as raw text with no format
                ' check.
                SPushServer = PushServer.Text
            Catch ex As Exception
                ErrorHandler("SCFC13")
            End Try

            Try
                SStreamPort = StreamPort1.Text
            Catch ex As Exception
                ErrorHandler("SCFC14")
            End Try

            Try
                SStreamFolder = StreamFolder.Text
            Catch ex As Exception
                ErrorHandler("SCFC15")
            End Try

            'Save Video Device Drop Box Settings
            Try
                ' Reads from the Mainscreen form, not this one. SelectedItem is the selected list
                ' entry object, or Nothing when no entry is selected, so the stored device can be
                ' Nothing.
                SVideoDevice = Mainscreen.cboVideoSource1.SelectedItem
            Catch ex As Exception
                ErrorHandler("SCFC16")
            End Try

            'Save Audio Device Drop Box Settings
            Try
                ' Same pattern as the video source: the value is whatever entry is selected on
                ' Mainscreen when the save runs.
                SAudioDevice = Mainscreen.cboAudioSource1.SelectedItem
            Catch ex As Exception
                ErrorHandler("SCFC17")
            End Try

            'Save USB Device Drop Box Settings
            Try
                ' Captures the external capture device picked on Mainscreen; Nothing if that list
                ' has no selection.
                SExternalDevice = Mainscreen.cboExternalCaptureDevices.SelectedItem
            Catch ex As Exception
                ErrorHandler("SCFC18")
            End Try
            'USB Drop Audio Source
            Try
                ' The audio input pin for the external device, again taken from Mainscreen's
                ' selection.
                SAudioInputName = Mainscreen.cboAudioInputPins.SelectedItem
            Catch ex As Exception
                ErrorHandler("SCFC19")
            End Try

            'Save Presenter Name Field
            Try
                ' Presenter name and webcast title come from Mainscreen's text boxes, so edits
                ' made there are saved together with this form's settings.
                SPresenterName = Mainscreen.PresenterName_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC20")
            End Try

            'Save Webcast Title Field
            Try
                SWebcastTitle = Mainscreen.WebcastTitle_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC21")
            End Try

            'Save External Device Video Number Field
            Try
                ' The same CustomVideoInput text is also stored in SByPassDevicePort further down,
                ' so both fields end up with identical text.
                SCustomVideoInput = CustomVideoInput.Text
            Catch ex As Exception
                ErrorHandler("SCFC23")
            End Try

            'Save Deinterlace Switch
            Try

                If deinterlace_cbox.CheckState = CheckState.Checked Then
                    SDeinterlace = 1
                Else
                    SDeinterlace = 0
                End If

            Catch ex As Exception
                ErrorHandler("SCFC24")
            End Try

            'Save Selected Number from Deinterlace Drop Down List
            Try
                ' Stores the list position as a number; -1 when nothing is selected. If reading
                ' the list throws, 0 is stored before the error is reported.
                SDeinterlaceMode = Deinterlace_dropdownlist.SelectedIndex

            Catch ex As Exception
                SDeinterlaceMode = 0
                ErrorHandler("SCFD24")
            End Try


            'Save Custom Video Input Dialog Box
            Try
                ' Second copy of the CustomVideoInput text, this time into SByPassDevicePort.
                SByPassDevicePort = CustomVideoInput.Text
            Catch ex As Exception
                ErrorHandler("SCFC26")
            End Try

            'Save Live Webcast Check Box
            Try
                If LiveWebcast.CheckState = CheckState.Checked Then
                    SLiveWebcast = 1
                Else
                    SLiveWebcast = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC28")
            End Try

            Try
                If DisableAudioPreviewingYesNo.CheckState = CheckState.Checked Then
                    SDisableAudioPreviewing = 1
                Else
                    SDisableAudioPreviewing = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC29")
            End Try

            Try
                ' The stream prefix and the Smooth Streaming and Flash prefixes that follow are
                ' copied as typed; nothing joins or checks them here.
                SStreamPrefix = StreamingPrefix.Text
            Catch ex As Exception
                ErrorHandler("SCFC32")
            End Try

            'Save Silverlight Streaming
            Try
                SLiveSmoothStreamingPrefix = LiveSmoothStreamingServer_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCF32A")
            End Try

            'Save Flash Streaming
            Try
                SFlashServerPrefix = FlashServerPrefix_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCC33")
            End Try

            'Save Post Streaming
            Try
                SPostStreamingPrefix = PostDelivery_textbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC33")
            End Try
            'Save Email Enable Check Box
            Try
                If EmailWebcastLink_checkbox.CheckState = CheckState.Checked Then
                    SSendEmail = 1
                Else
                    SSendEmail = 0
                End If
            Catch ex As Exception
                ' On failure, email sending is turned off (0) rather than left at its previous
                ' value.
                SSendEmail = 0
                ErrorHandler("SCFC34")
            End Try

            Try
                ' Web root text is stored without a trailing-slash or path check.
                SWebRoot = WebRoot_textbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC35")
            End Try

            'Save Post Streaming
            Try
                SPostStreamingPrefix = PostDelivery_textbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC36")
            End Try

            'Save Lock Device Detection Check Box
            Try
                If LockDeviceDetection_cbox.CheckState = CheckState.Checked Then
                    SLockDeviceDetection = 1
                Else
                    SLockDeviceDetection = 0
                End If
            Catch ex As Exception
                ' Same fail-off rule: a failed read stores 0.
                SLockDeviceDetection = 0
                ErrorHandler("SCFC36")
            End Try

            'Save Server Check Box
            Try
                If RunAsServer_cbox.CheckState = CheckState.Checked Then
                    SRunAsServer = 1
                Else
                    SRunAsServer = 0
                End If
            Catch ex As Exception
                ' A failed read turns server mode off rather than keeping the old setting.
                SRunAsServer = 0
                ErrorHandler("SCFC38")
            End Try

            'Save Webcast Log Check Boxes
            Try
                If SaveWebcastLog_cbox.CheckState = CheckState.Checked Then
                    SSaveLog = 1
                Else
                    SSaveLog = 0
                End If
            Catch ex As Exception
                ' Logging, PNG saving and local SMTP below all follow the same rule: Checked gives
                ' 1, anything else or a failure gives 0.
                SSaveLog = 0
                ErrorHandler("SCFC40")
            End Try

            'Save Bitmap Save Check Box
            Try
                If SavePNGBitmaps_cbox.CheckState = CheckState.Checked Then
                    SPNGImageSave = 1
                Else
                    SPNGImageSave = 0
                End If
            Catch ex As Exception
                SPNGImageSave = 0
                ErrorHandler("SCFC41")
            End Try

            'Save SMTP Server Check Box
            Try
                If UseLocalSMPT_cbox.CheckState = CheckState.Checked Then
                    SUseSMTP = 1
                Else
                    SUseSMTP = 0
                End If
            Catch ex As Exception
                SUseSMTP = 0
                ErrorHandler("SCFC42")
            End Try

            Try
                ' The SMTP server has no fallback, unlike the address, password and username
                ' blocks after it.
                SMTPServer = SMTPServer_tbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC43")
            End Try

            Try
                SLocalAdminEmail = LocalAdminEmail_tbox.Text
            Catch ex As Exception
                ' On failure a fixed placeholder address is stored, so the field is never left
                ' holding an earlier user's address after an error.
                SLocalAdminEmail = "user@email.com"
                ErrorHandler("SCFC44")

            End Try

            Try
                SMTPPassword = SMTPPassword_tbox.Text
            Catch ex As Exception
                ' The fallback is the literal text "None", not an empty string, so code reading
                ' SMTPPassword sees "None" after a failure.
                SMTPPassword = "None"
                ErrorHandler("SCFC45")
            End Try
            Try
                SMTPUsername = SMTPUsername_tbox.Text
            Catch ex As Exception
                ' Same literal "None" fallback for the SMTP username.
                SMTPUsername = "None"
                ErrorHandler("SCFC46")
            End Try

            'Save Publish Point Settings
            Try

            Catch ex As Exception

            End Try
            Try
                ' Each of the five publishing point fields (user name, password, site, realm,
                ' flags) falls back to the literal "None" and reports its own code.
                SWMSUsername = PublishPointUserName_tbox.Text
            Catch ex As Exception
                SWMSUsername = "None"
                ErrorHandler("SCFC47")
            End Try
            Try
                SWMSPassword = PublishPointPassword_tbox.Text
            Catch ex As Exception
                SWMSPassword = "None"
                ErrorHandler("SCFC48")
            End Try
            Try
                SWMSSite = PublishPointSite_tbox.Text
            Catch ex As Exception
                SWMSSite = "None"
                ErrorHandler("SCFC49")
            End Try
            Try
                SWMSRealm = PublishPointRealm_tbox.Text
            Catch ex As Exception
                SWMSRealm = "None"
                ErrorHandler("SCFC50")
            End Try
            Try
                ' Flags are kept as the text typed in the box; nothing here parses them.
                SWMSFlags = PublishPointFlags_tbox.Text
            Catch ex As Exception
                SWMSFlags = "None"
                ErrorHandler("SCFC51")
            End Try


            Try
                SChatURL = Chat_URL_tbox.Text
            Catch ex As Exception
                ' On failure a fixed placeholder chat address is stored.
                SChatURL = "http://www.yourchatlink.com"
                ErrorHandler("SCF52")
            End Try
            Try
                ' Index 0 gives "ASP", 1 gives "None" and 2 gives "URL"; "None" is a real choice
                ' in the list as well as the failure fallback. Any other index, such as -1, leaves
                ' SChatType unchanged.
                If Chat_Type_DropBox.SelectedIndex = 0 Then
                    SChatType = "ASP"
                ElseIf Chat_Type_DropBox.SelectedIndex = 1 Then
                    SChatType = "None"
                ElseIf Chat_Type_DropBox.SelectedIndex = 2 Then
                    SChatType = "URL"
                End If
            Catch ex As Exception
                SChatType = "None"
                ErrorHandler("SCF53")
            End Try
            'Save Use Customized Player
            Try
                ' The player, slide timing and WVX upload switches below all fall back to 0 on
                ' failure.
                If CustomizedPlayerFiles_cbox.CheckState = CheckState.Checked Then
                    SUseCustomizedPlayerFiles = 1
                Else
                    SUseCustomizedPlayerFiles = 0
                End If
            Catch ex As Exception
                SUseCustomizedPlayerFiles = 0
                ErrorHandler("SCFC54")
            End Try
            'Save Suppress Slides
            Try
                If SuppressSlideTiming_cbox.CheckState = CheckState.Checked Then
                    SSuppressSlideTiming = 1
                Else
                    SSuppressSlideTiming = 0
                End If
            Catch ex As Exception
                SSuppressSlideTiming = 0
                ErrorHandler("SCFC55")
            End Try

            Try
                If ByPassWVXUpload_cbox.CheckState = CheckState.Checked Then
                    SBypassLiveWVXUploading = 1
                Else
                    SBypassLiveWVXUploading = 0
                End If
            Catch ex As Exception
                SBypassLiveWVXUploading = 0
                ErrorHandler("SCFC56")
            End Try

            Try
                ' On failure the fixed text "000000" is stored after the error is reported.
                SSilverlightSkin = SilverlightSkin_Tbox.Text
            Catch ex As Exception
                ErrorHandler("SCFC57")
                SSilverlightSkin = "000000"
            End Try

            Try
                ' This handler stores 1 and does not call ErrorHandler, so a failure here leaves
                ' no report.
                SEnabledSilverlightButtons = EnabledSilverlightButtons_tbox.Text
            Catch ex As Exception
                SEnabledSilverlightButtons = 1
            End Try

            Try
                ' Slide transfer checking and heartbeat both fall back to 0 if the box cannot be
                ' read.
                If VerifySlideTransfers_cbox.CheckState = CheckState.Checked Then
                    SVerifySlideTransfers = 1
                Else
                    SVerifySlideTransfers = 0
                End If
            Catch ex As Exception
                SVerifySlideTransfers = 0
                ErrorHandler("SCFC58")
            End Try

            Try
                If ProvideHeartBeat_cbox.CheckState = CheckState.Checked Then
                    SProvideHeartbeat = 1
                Else
                    SProvideHeartbeat = 0
                End If
            Catch ex As Exception
                SProvideHeartbeat = 0
                ErrorHandler("SCFC60")
            End Try

            'Save Use Custom Files 
            Try
                ' The custom files, trace and auto-activate switches that follow also store 0 on
                ' failure.
                If UseCustomFiles_cbox.CheckState = CheckState.Checked Then
                    SUseCustomFiles = 1
                Else
                    SUseCustomFiles = 0
                End If
            Catch ex As Exception
                SUseCustomFiles = 0
                ErrorHandler("SCFC61")

            End Try

            'Save Trace Debug
            Try
                ' If this box cannot be read, tracing is stored as off.
                If TraceDebug_cbox.CheckState = CheckState.Checked Then
                    STraceDebug = 1
                Else
                    STraceDebug = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC63")
                STraceDebug = 0

            End Try

            'Save Trace Run Time
            Try
                If TraceRuntime_cbox.CheckState = CheckState.Checked Then
                    STraceRuntime = 1
                Else
                    STraceRuntime = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC63")
                STraceRuntime = 0

            End Try

            'Save Auto Activate External Device
            Try
                If AutoActivateExternalSource_cbox.CheckState = CheckState.Checked Then
                    SAutoActivateExternalSource = 1
                Else
                    SAutoActivateExternalSource = 0
                End If
            Catch ex As Exception
                SAutoActivateExternalSource = 0
                ErrorHandler("SCFC64")

            End Try

            'Save Generate Audio Files
            Try
                ' A failed read stores 0, so MP3 generation is off after an error.
                If GenerateMP3_cbox.CheckState = CheckState.Checked Then
                    SGenerateMP3 = 1
                Else
                    SGenerateMP3 = 0
                End If
            Catch ex As Exception
                SGenerateMP3 = 0
                ErrorHandler("SCFC65")
            End Try

            'Save Enable Transfer Video
            Try
                ' Unlike the blocks just above, this handler stores no fallback; a failure keeps
                ' the previous delivery setting.
                If UseFTPDelivery_cbox.CheckState = CheckState.Checked Then
                    SUseFTPDelivery = 1
                Else
                    SUseFTPDelivery = 0
                End If
            Catch ex As Exception
                ErrorHandler("SCFC66")
            End Try

            Try
                ' The inner Try reports OFC67 and stores nothing; the empty outer Catch only sees
                ' exceptions raised outside the inner block.
                Try
                    If AutoSlideVDESKTOP_cbox.CheckState = CheckState.Checked Then
                        SAutoPrepVdesktop = 1
                    Else
                        SAutoPrepVdesktop = 0
                    End If
                Catch ex As Exception
                    ErrorHandler("OFC67")
                End Try
            Catch ex As Exception

            End Try


            Try
                ' These switches report an error but set no fallback, so a failure keeps the
                ' previous value.
                If ExpressionProInstalled_cbox.CheckState = CheckState.Checked Then
                    SExpressionProInstalled = 1
                Else
                    SExpressionProInstalled = 0
                End If
            Catch ex As Exception
                ErrorHandler("OFC68")
            End Try

            'Save Enable Custom Start Slide 
            Try
                If EnableCustomStartSlide_cbox.CheckState = CheckState.Checked Then
                    SEnableCustomStartSlide = 1
                Else
                    SEnableCustomStartSlide = 0
                End If
            Catch ex As Exception
                ErrorHandler("OFC69")
            End Try


            Try


                If lockstreamprefix_cbox.CheckState = CheckState.Checked Then
                    SLockStreamPrefix = 1
                Else
                    SLockStreamPrefix = 0
                End If

            Catch ex As Exception
                ErrorHandler("OFC70")
            End Try

            Try

                ' As with the desktop switch above, the inner Try reports the error and the outer
                ' Catch is empty.
                Try
                    SWebCaptionURL = WebCaptionURL_tbox.Text
                Catch ex As Exception
                    ErrorHandler("OF71")
                End Try

            Catch ex As Exception

            End Try

            Try
                ' The service switch and the service address in the next block are saved
                ' separately, so the address is stored even when the service is switched off.
                If UseWebService_checkbox.CheckState = CheckState.Checked Then
                    SUseZenleRiaService = 1
                Else
                    SUseZenleRiaService = 0
                End If
            Catch ex As Exception
                ErrorHandler("OF72")
            End Try

            Try
                SZenleRiaServiceAddress = WebServiceAddress_tbox.Text
            Catch ex As Exception
                ErrorHandler("OF73")
            End Try


            'Save Delivery Prefs
            Try
                ' Checked stores 1 for progressive delivery; a failure is reported and the old
                ' value stays.
                If UseProgressPost_cbox.CheckState = CheckState.Checked Then
                    SUseProgressiveDelivery = 1
                Else
                    SUseProgressiveDelivery = 0
                End If
            Catch ex As Exception
                ErrorHandler("OF74")
            End Try

            Try
                If UseCaptionURLinPlayers_cbox.CheckState = CheckState.Checked Then
                    SUseWebCaptionURLinPlayers = 1
                Else
                    SUseWebCaptionURLinPlayers = 0
                End If
            Catch ex As Exception
                ErrorHandler("OF75")
            End Try

            Try
                If ExternalVideoWindow_cbox.CheckState = CheckState.Checked Then
                    SExternalVideoWindow = 1
                Else
                    SExternalVideoWindow = 0
                End If
            Catch ex As Exception
                ErrorHandler("OF76")
            End Try

            Try
                ' The SMTP port is taken as raw text; if SSMTPPort is numeric, non-numeric text
                ' lands in the Catch and the old port stays.
                SSMTPPort = smtpport_tbox.Text
            Catch ex As Exception
                ErrorHandler("OF77")
            End Try

            Try
                If SMTP_useTLS_cbox.CheckState = CheckState.Checked Then
                    SSMTPUseTLS = 1
                Else
                    SSMTPUseTLS = 0
                End If
            Catch ex As Exception
                ErrorHandler("OF77")
            End Try


            'Save Input Switching Support
            Try
                ' From here on every Catch is empty: a failed read keeps the old value and
                ' produces no report.
                If EnableInputSwitching.CheckState = CheckState.Checked Then
                    SEnableVideoInputSwitching = 1
                Else
                    SEnableVideoInputSwitching = 0
                End If
            Catch ex As Exception

            End Try
            Try
                ' The second custom video input is stored as typed, next to the first one saved
                ' earlier.
                SCustomVideoInputSecond = CustomVideoInputSecond_tbox.Text
            Catch ex As Exception

            End Try

            Try
                If UseExpressionMixer_cbox.CheckState = CheckState.Checked Then
                    SUseExpressionMixer = 1
                Else
                    SUseExpressionMixer = 0
                End If
            Catch ex As Exception

            End Try


            Try
                If StretchVideo_cbox.CheckState = CheckState.Checked Then
                    SStretchVideo = 1
                Else
                    SStretchVideo = 0
                End If
            Catch ex As Exception

            End Try

            'Save Audio Input Line
            Try
                ' The audio input line text is copied with no check.
                SAudioInputLine = AudioInputLine_tbox.Text
            Catch ex As Exception

            End Try

            'Save Webcast From Share Folder
            Try
                If WebcastfromShareFolder_cbox.CheckState = CheckState.Checked Then
                    SWebcastFromShareFolder = 1
                Else
                    SWebcastFromShareFolder = 0
                End If

            Catch ex As Exception

            End Try

            Try
                If multicast_cbox.CheckState = CheckState.Checked Then
                    SUseMulticast = 1
                Else
                    SUseMulticast = 0
                End If
            Catch ex As Exception

            End Try

            'Save Auto Caption
            Try
                If AutoCaptionOn_cbox.CheckState = CheckState.Checked Then
                    SAutoCaptionOn = 1
                Else
                    SAutoCaptionOn = 0
                End If
            Catch ex As Exception

            End Try

            'Save Custom VideoFormat Field
            Try
                ' This is the last setting copied before the confirmation is shown.
                SCustomVideoFormat = CustomVideoFormat_tbox.Text
            Catch ex As Exception

            End Try

            Try
                ' The 9999 sentinel is set before the box opens, so a 0 or 1 left over from an
                ' earlier dialog cannot end the wait below at once.
                FormResponse = 9999
                ' Shown after every field has been copied, so it appears even if some blocks above
                ' reported errors.
                OpenMessageBox("Configure", "", "The settings have been saved. Please exit and restart Studio.", 0, 1)
                ' Polls until something outside this method sets FormResponse to 1 or 0; if
                ' neither value ever arrives, SaveConfig never returns.
                Do Until FormResponse = 1 Or FormResponse = 0
                    ' Update repaints any invalid areas of this form between polls, and Sleep(1)
                    ' spaces out the checks.
                    Update()
                    Sleep(1)
                Loop
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Reached only for exceptions outside the per-field handlers and outside the
            ' message-box block.
            ErrorHandler("OSC02")
        End Try

    End Sub

#End Region


End Class
