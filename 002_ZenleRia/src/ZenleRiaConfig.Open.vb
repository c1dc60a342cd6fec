' Fills the configuration form's controls from the S-prefixed settings values: text settings go
' into text boxes, 0/1 flags become checkbox states, and a few string or numeric settings become
' list selections. Each assignment sits in its own Try block, so a bad value is reported through
' ErrorHandler with a distinct code and the method goes on to the next setting instead of giving
' up on the rest. Some blocks put a fallback value into the control before reporting, and the
' final group of blocks ignores failures without any report. The first group of general settings
' behaves differently: a failure there shows a message box and holds the method in a wait loop
' until FormResponse becomes 1. The method only reads the settings values, so the form shows
' whatever they hold at the moment of the call.
Partial Class ZenleRiaConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called to load the form; it writes control properties only and returns nothing. Later blocks
    ''' do not depend on earlier ones succeeding, except that the two PushPull checks and the
    ''' repeated password and post-delivery assignments overlap.
    ''' </summary>
    Public Sub OpenConfig()
        ' Outer guard for anything that escapes an inner block, such as a fallback assignment
        ' inside a Catch that throws again or ErrorHandler itself throwing. When that happens,
        ' every setting after the failing block is skipped and only OCC01 is reported.
        Try


            'general settings
            Try

                ' These four assignments share one Try, so if FTPServer fails, UserName, the
                ' archiver password and the stream port are all left unset. Only this group
                ' triggers the blocking message box.
                FTPServer.Text = SFTPServer
                UserName.Text = SUserName
                XarchiverPassword_tbox.Text = SXarchiverPassword
                StreamPort1.Text = SStreamPort
            Catch ex As Exception
                ' Resetting FormResponse to a value the loop never accepts makes sure that a 1
                ' left over from an earlier prompt cannot end the wait immediately.
                FormResponse = -9999
                OpenMessageBox("Configure", "", "Unable to load configuration Settings.", 0, 1)
                ' Waits for the response to the box opened above, repainting the form and sleeping
                ' briefly on each pass. Nothing in this method sets FormResponse to 1, so the
                ' method stays here until its value changes while the loop runs.
                Do Until FormResponse = 1
                    Me.Update()
                    Sleep(1)
                Loop

            End Try
            Try


                FTPServerPort.Text = SFTPServerPort
            Catch ex As Exception
                ' Each block passes its own code string, so a logged code points to the exact
                ' setting that failed to load.
                ErrorHandler("OFC01")
            End Try
            Try
                ' Typical flag mapping: only a value of exactly 1 checks the box. Zero, 2 or -1
                ' all leave it unchecked, so any non-1 value reads as off.
                If SFTPUseSubDirectory = 1 Then
                    UseFTPSubdirect_Cbox.CheckState = CheckState.Checked
                Else
                    UseFTPSubdirect_Cbox.CheckState = CheckState.Unchecked
                End If

            Catch ex As Exception
                ErrorHandler("OFC02")
            End Try
            Try
                FTPSubDirect_tbox.Text = SFTPSubDirectory
            Catch ex As Exception
                ErrorHandler("OFC03")
            End Try
            Try
                If SSendEmail = 1 Then
                    EmailWebcastLink_checkbox.CheckState = CheckState.Checked
                Else
                    EmailWebcastLink_checkbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC05")
            End Try
            Try
                WebRoot_textbox.Text = SWebRoot
            Catch ex As Exception
                ErrorHandler("OFC06")
            End Try


            Try
                PostDelivery_textbox.Text = SPostStreamingPrefix
            Catch ex As Exception
                ErrorHandler("OFC07")
            End Try


            Try
                ' This repeats the earlier assignment to the main password box, which means the
                ' box is still filled if the first general group failed before reaching it. The
                ' verify box gets the same value so the two start out matching.
                XarchiverPassword_tbox.Text = SXarchiverPassword
                XarchiverPassword_verify_tbox.Text = SXarchiverPassword

            Catch ex As Exception
                ErrorHandler("OFC08")
            End Try
            Try
                PushServer.Text = SPushServer
            Catch ex As Exception
                ErrorHandler("OFC09")
            End Try
            Try
                ' Only the exact string "Push" selects index 0; every other value leaves the
                ' current selection untouched here. "Pull" is handled in a later block, so the two
                ' checks together cover both choices.
                If SPushPull = "Push" Then
                    PushPull.SelectedIndex = 0

                End If
            Catch ex As Exception
                ErrorHandler("OFC10")
            End Try
            'custom chat
            Try
                Chat_URL_tbox.Text = SChatURL
            Catch ex As Exception
                ErrorHandler("OFC11")
            End Try

            Try
                ' Maps the chat type string to a list position: "ASP" gives 0, "None" gives 1 and
                ' "URL" gives 2. Any other string, including an empty one, leaves the previous
                ' selection in place.
                If SChatType = "ASP" Then
                    Chat_Type_DropBox.SelectedIndex = 0
                ElseIf SChatType = "None" Then
                    Chat_Type_DropBox.SelectedIndex = 1
                ElseIf SChatType = "URL" Then
                    Chat_Type_DropBox.SelectedIndex = 2

                End If
            Catch ex As Exception
                ErrorHandler("OFC12")
            End Try


            Try
                If SPNGImageSave = 1 Then
                    SavePNGBitmaps_cbox.CheckState = CheckState.Checked
                Else
                    SavePNGBitmaps_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC14")
            End Try
            Try
                If SSaveLog = 1 Then
                    SaveWebcastLog_cbox.CheckState = CheckState.Checked
                Else
                    SaveWebcastLog_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC15")
            End Try

            Try
                If SRunAsServer = 1 Then
                    RunAsServer_cbox.CheckState = CheckState.Checked
                Else
                    RunAsServer_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC16")
            End Try
            Try
                If SUseSMTP = 1 Then
                    UseLocalSMPT_cbox.CheckState = CheckState.Checked
                Else
                    UseLocalSMPT_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC17")
            End Try
            Try
                ' The SMTP settings names lack the leading S used elsewhere, but they are read the
                ' same way.
                SMTPServer_tbox.Text = SMTPServer

            Catch ex As Exception
                ErrorHandler("OFC18")
            End Try
            Try
                LocalAdminEmail_tbox.Text = SLocalAdminEmail

            Catch ex As Exception
                ErrorHandler("OFC19")

            End Try
            Try
                SMTPUsername_tbox.Text = SMTPUsername
            Catch ex As Exception
                ErrorHandler("OFC20")

            End Try
            Try
                SMTPPassword_tbox.Text = SMTPPassword
                ' Both SMTP password boxes receive the same value so they start equal.
                SMTPPassword_verify_tbox.Text = SMTPPassword
            Catch ex As Exception
                ErrorHandler("OFC21")
            End Try
            Try
                ' Completes the PushPull mapping: "Pull" selects index 1. A value such as "push"
                ' in lower case or "" matches neither check under the default binary string
                ' comparison, so the list keeps whatever it showed before.
                If SPushPull = "Pull" Then
                    PushPull.SelectedIndex = 1
                End If
            Catch ex As Exception
                ErrorHandler("OFC22")
            End Try
            Try
                ' The stored number is used directly as a list position. With three adapters
                ' listed, a stored 5 is past the end, so the setter throws, OFC23 is reported and
                ' the selection stays unchanged; -1 clears the selection.
                adapters.SelectedIndex = SAdapterNumber
            Catch ex As Exception
                ErrorHandler("OFC23")
            End Try
            Try
                ' The deinterlace mode is also used directly as a list position.
                Deinterlace_dropdownlist.SelectedIndex = SDeinterlaceMode

            Catch ex As Exception
                ' On failure the first entry is selected before reporting. If the list has no
                ' items, this fallback throws as well, control jumps to the outer handler, and
                ' every later setting is skipped.
                Deinterlace_dropdownlist.SelectedIndex = 0
                ErrorHandler("OFD24")
            End Try
            Try
                If SDisableAudioPreviewing = 1 Then
                    DisableAudioPreviewingYesNo.CheckState = CheckState.Checked
                Else
                    DisableAudioPreviewingYesNo.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC24")
            End Try


            Try
                If SLockDeviceDetection = 1 Then
                    LockDeviceDetection_cbox.CheckState = CheckState.Checked
                Else
                    LockDeviceDetection_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC26")
                ' After a failed read, the box is forced to the off state so it does not keep an
                ' earlier checked state.
                LockDeviceDetection_cbox.CheckState = CheckState.Unchecked

            End Try
            Try
                If SPreloadPowerPoint = 1 Then
                    PreloadPowerPoint_cbox.CheckState = CheckState.Checked
                Else
                    PreloadPowerPoint_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC27")
                ' Same off-state fallback as the device-detection box above.
                PreloadPowerPoint_cbox.CheckState = CheckState.Unchecked

            End Try
            Try
                If SLiveWebcast = 1 Then
                    LiveWebcast.CheckState = CheckState.Checked
                Else
                    LiveWebcast.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC29")
            End Try
            Try
                CustomVideoInput.Text = SCustomVideoInput
            Catch ex As Exception
                ErrorHandler("OFC31")
            End Try
            Try
                If SDeinterlace = 1 Then
                    deinterlace_cbox.CheckState = CheckState.Checked
                Else
                    deinterlace_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC32")
            End Try
            Try
                StreamFolder.Text = SStreamFolder
            Catch ex As Exception
                ' If the folder cannot be loaded, a fixed default path is shown instead, so the
                ' box is never left with stale text.
                StreamFolder.Text = "C:\streams\"
                ErrorHandler("OFC33")
            End Try


            Try
                ' Writes the same prefix again that was written earlier in the method, so the
                ' result only differs when that earlier block failed.
                PostDelivery_textbox.Text = SPostStreamingPrefix
            Catch ex As Exception
                ErrorHandler("OFC34")
            End Try
            Try
                FlashServerPrefix_tbox.Text = SFlashServerPrefix
            Catch ex As Exception

                ' The code here is OFCA4, not a numbered one, so search for it as written.
                ErrorHandler("OFCA4")
            End Try
            Try
                StreamingPrefix.Text = SStreamPrefix
            Catch ex As Exception
                ErrorHandler("OFC35")
            End Try
            Try
                LiveSmoothStreamingServer_tbox.Text = SLiveSmoothStreamingPrefix
            Catch ex As Exception
                ErrorHandler("OFC3L")
            End Try
            Try
                PublishPointUserName_tbox.Text = SWMSUsername
            Catch ex As Exception
                ErrorHandler("OFC36")
            End Try
            Try
                PublishPointPassword_tbox.Text = SWMSPassword
                ' Both publishing point password boxes are filled with the same value so they
                ' start matching.
                PublishPointPassword_verify_tbox.Text = SWMSPassword
            Catch ex As Exception
                ErrorHandler("OFC37")
            End Try
            Try
                PublishPointSite_tbox.Text = SWMSSite
            Catch ex As Exception
                ErrorHandler("OFC38")
            End Try
            Try
                PublishPointRealm_tbox.Text = SWMSRealm
            Catch ex As Exception
                ErrorHandler("OFC39")
            End Try
            Try
                PublishPointFlags_tbox.Text = SWMSFlags
            Catch ex As Exception
                ErrorHandler("OFC40")
            End Try
            Try
                FTPAccount_tbox.Text = SFTPUsername
            Catch ex As Exception
                ' Shows the placeholder "Required" when the FTP account cannot be loaded, so the
                ' empty field is visible to the user.
                FTPAccount_tbox.Text = "Required"
                ErrorHandler("OFC41")
            End Try
            Try
                FTPAccountPassword_tbox.Text = SFTPPassword
                FTPAccountPassword_verify_tbox.Text = SFTPPassword
            Catch ex As Exception
                ' Only the main password box receives the placeholder; the verify box keeps
                ' whatever it held, so the two can differ after this fallback.
                FTPAccountPassword_tbox.Text = "Required"
                ErrorHandler("OFC42")
            End Try

            Try
                If SUseCustomizedPlayerFiles = 1 Then
                    CustomizedPlayerFiles_cbox.CheckState = CheckState.Checked
                Else
                    CustomizedPlayerFiles_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC43")
            End Try
            Try
                ' The skin and button settings are plain text copied as they stand; nothing here
                ' checks their format.
                EnabledSilverlightButtons_tbox.Text = SEnabledSilverlightButtons
            Catch ex As Exception
                ErrorHandler("OFD43")
            End Try
            Try
                If SBypassLiveWVXUploading = 1 Then
                    ByPassWVXUpload_cbox.CheckState = CheckState.Checked
                Else
                    ByPassWVXUpload_cbox.CheckState = CheckState.Unchecked
                End If

            Catch ex As Exception
                ErrorHandler("OFC44")
            End Try
            Try
                If SSuppressSlideTiming = 1 Then
                    SuppressSlideTiming_cbox.CheckState = CheckState.Checked
                Else
                    SuppressSlideTiming_cbox.CheckState = CheckState.Unchecked
                End If

            Catch ex As Exception
                ErrorHandler("OFC45")
            End Try
            Try
                SilverlightSkin_Tbox.Text = SSilverlightSkin
            Catch ex As Exception
                ErrorHandler("OFC46")
            End Try

            Try
                If SVerifySlideTransfers = 1 Then
                    VerifySlideTransfers_cbox.CheckState = CheckState.Checked
                Else
                    VerifySlideTransfers_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC47")
            End Try

            Try
                If SProvideHeartbeat = 1 Then
                    ProvideHeartBeat_cbox.CheckState = CheckState.Checked
                Else
                    ProvideHeartBeat_cbox.CheckState = CheckState.Unchecked
                End If

            Catch ex As Exception
                ErrorHandler("OFC50")
            End Try
            Try
                If SUseCustomFiles = 1 Then
                    UseCustomFiles_cbox.CheckState = CheckState.Checked
                Else
                    UseCustomFiles_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC51")
            End Try
            Try
                If STraceDebug = 1 Then
                    TraceDebug_cbox.CheckState = CheckState.Checked
                Else
                    TraceDebug_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC54")
            End Try
            Try
                If STraceRuntime = 1 Then
                    TraceRuntime_cbox.CheckState = CheckState.Checked
                Else
                    TraceRuntime_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC55")
            End Try
            Try
                If SAutoActivateExternalSource = 1 Then
                    AutoActivateExternalSource_cbox.CheckState = CheckState.Checked
                Else
                    AutoActivateExternalSource_cbox.CheckState = CheckState.Unchecked

                End If
            Catch ex As Exception
                ErrorHandler("OFC56")
            End Try
            Try
                If SGenerateMP3 = 1 Then
                    GenerateMP3_cbox.CheckState = CheckState.Checked
                Else
                    GenerateMP3_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC57")
            End Try
            Try
                If SUseFTPDelivery = 1 Then
                    UseFTPDelivery_cbox.CheckState = CheckState.Checked
                Else
                    UseFTPDelivery_cbox.CheckState = CheckState.Unchecked
                End If


            Catch ex As Exception
                ErrorHandler("OFC58")
            End Try
            Try
                If SAutoPrepVdesktop = 1 Then
                    AutoSlideVDESKTOP_cbox.CheckState = CheckState.Checked
                Else
                    AutoSlideVDESKTOP_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OFC59")
            End Try
            ' The inner Try already catches every exception from the checkbox assignment, so this
            ' outer OF61 handler runs only if ErrorHandler itself throws inside the inner Catch.
            Try

                Try

                    ' Same exactly-1 rule as the other flags.
                    If SExpressionProInstalled = 1 Then
                        ExpressionProInstalled_cbox.CheckState = CheckState.Checked
                    Else
                        ExpressionProInstalled_cbox.CheckState = CheckState.Unchecked
                    End If
                Catch ex As Exception
                    ErrorHandler("OFC60")
                End Try
            Catch ex As Exception
                ErrorHandler("OF61")
            End Try
            Try
                If SEnableCustomStartSlide = 1 Then
                    EnableCustomStartSlide_cbox.CheckState = CheckState.Checked
                Else
                    EnableCustomStartSlide_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF62")
            End Try
            Try
                If SLockStreamPrefix = 1 Then
                    lockstreamprefix_cbox.CheckState = CheckState.Checked
                Else
                    lockstreamprefix_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF63")
            End Try
            Try
                ' The caption URL is copied as text; the related flag that decides whether players
                ' use it is loaded a few blocks below.
                WebCaptionURL_tbox.Text = SWebCaptionURL
            Catch ex As Exception
                ErrorHandler("OF64")
            End Try
            Try
                If SUseZenleRiaService = 1 Then
                    UseWebService_checkbox.CheckState = CheckState.Checked
                Else
                    UseWebService_checkbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF65")
            End Try
            Try
                ' The service address is loaded independently of the use-service flag above, so it
                ' is shown even when that box is unchecked.
                WebServiceAddress_tbox.Text = SZenleRiaServiceAddress
            Catch ex As Exception
                ErrorHandler("OF66")
            End Try
            Try
                If SUseProgressiveDelivery = 1 Then
                    UseProgressPost_cbox.CheckState = CheckState.Checked
                Else
                    UseProgressPost_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF67")
            End Try
            Try
                If SUseWebCaptionURLinPlayers = 1 Then
                    UseCaptionURLinPlayers_cbox.CheckState = CheckState.Checked
                Else
                    UseCaptionURLinPlayers_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF68")
            End Try
            Try
                If SExternalVideoWindow = 1 Then
                    ExternalVideoWindow_cbox.CheckState = CheckState.Checked
                Else
                    ExternalVideoWindow_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF69")
            End Try
            Try
                ' The port is converted to its string form before it goes into the text box.
                smtpport_tbox.Text = SSMTPPort.ToString()
            Catch ex As Exception
                ErrorHandler("OF70")
            End Try
            Try
                ' TLS follows the same rule as the other flags: only 1 checks the box.
                If SSMTPUseTLS = 1 Then
                    SMTP_useTLS_cbox.CheckState = CheckState.Checked
                Else
                    SMTP_useTLS_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception
                ErrorHandler("OF71")
            End Try
            Try
                ' From here to the end, every Catch is empty. A failure is neither reported nor
                ' repaired, and the control simply keeps whatever it showed before the call.
                If SEnableVideoInputSwitching = 1 Then
                    EnableInputSwitching.CheckState = CheckState.Checked
                Else
                    EnableInputSwitching.CheckState = CheckState.Unchecked
                End If

            Catch ex As Exception

            End Try
            Try
                ' The second custom video input is loaded even when input switching is unchecked.
                CustomVideoInputSecond_tbox.Text = SCustomVideoInputSecond
            Catch ex As Exception

            End Try
            Try
                If SUseExpressionMixer = 1 Then
                    UseExpressionMixer_cbox.CheckState = CheckState.Checked
                Else
                    UseExpressionMixer_cbox.CheckState = CheckState.Unchecked

                End If
            Catch ex As Exception

            End Try
            Try
                If SStretchVideo = 1 Then
                    StretchVideo_cbox.CheckState = CheckState.Checked
                Else
                    StretchVideo_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception

            End Try
            Try
                ' Audio input line text is copied as it stands; a failure leaves the previous
                ' text.
                AudioInputLine_tbox.Text = SAudioInputLine
            Catch ex As Exception

            End Try
            Try
                If SWebcastFromShareFolder = 1 Then
                    WebcastfromShareFolder_cbox.CheckState = CheckState.Checked
                Else
                    WebcastfromShareFolder_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception

            End Try
            Try
                If SUseMulticast = 1 Then
                    multicast_cbox.CheckState = CheckState.Checked
                Else
                    multicast_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception

            End Try
            Try
                If SAutoCaptionOn = 1 Then
                    AutoCaptionOn_cbox.CheckState = CheckState.Checked
                Else
                    AutoCaptionOn_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception

            End Try
            Try
                ' The custom video format is plain text; a failure here also goes unreported.
                CustomVideoFormat_tbox.Text = SCustomVideoFormat
            Catch ex As Exception

            End Try
            Try
                ' The last flag follows the exactly-1 rule; after it, only the outer handler
                ' remains.
                If SEncoderExclusiveMode = 1 Then
                    EncoderExclusive_cbox.CheckState = CheckState.Checked
                Else
                    EncoderExclusive_cbox.CheckState = CheckState.Unchecked
                End If
            Catch ex As Exception

            End Try




        Catch ex As Exception
            ' Reached only through the escape paths described at the outer Try, since each inner
            ' block catches its own exceptions.
            ErrorHandler("OCC01")
        End Try
    End Sub

End Class
