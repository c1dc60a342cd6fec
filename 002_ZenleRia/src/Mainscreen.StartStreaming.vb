' Handles the Start Streaming button: it checks the session settings and the user-entry fields,
' cleans and copies the entered text into shared session variables, resets per-session counters
' and arrays, locks the settings controls, and only then calls Stream. Each step sits in its own
' Try block, so a failure in one step is passed to ErrorHandler with a short code (or silently
' dropped) and the next step still runs. Each check that fails returns early. Most of these shows
' a message through OpenMessageBox after setting FormResponse, and re-enables StartStreaming. The
' order matters: every check runs before any controls are disabled, and the profile-dependent
' steps read ProfileFormat after it has been re-read from the audience list.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports MediaHandlerPro
Imports System.Timers
Imports Microsoft.mshtml
Imports System.Text.RegularExpressions
Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form


#Region "Section 1"


    Public Sub StartStreaming_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StartStreaming.Click

        Try

            ' Keeps the main window above other windows while the session starts.
            Me.TopMost = True

        Catch ex As Exception

        End Try

        Try
            ' Records that the web service path was taken, but only when both the live-webcast
            ' flag and the service option are set to 1.
            If LiveWebcast = 1 And SUseZenleRiaService = 1 Then

                WasAbletoUseZenleRiaWebService = 1

            End If
        Catch ex As Exception
        End Try


        Try

            StatusCodeRight_label.Text = ""

        Catch ex As Exception

        End Try

        Try

            ' This test reads the ProfileFormat value already held before it is re-read from the
            ' audience drop list further down. The image index is 14 for the two audio-style
            ' profiles and 1 for all others.
            If ProfileFormat = "AUDIO" Or ProfileFormat = "ADESKTOP" Then

                Panel_Preview.BackgroundImage = ImageList1.Images.Item(14)

                Panel_Preview.Refresh()

            Else

                Panel_Preview.BackgroundImage = ImageList1.Images.Item(1)

                Panel_Preview.Refresh()

            End If
        Catch ex As Exception

        End Try

        Try

            StatusCode_tb.Text = "OK"

            StatusCodeRight_label.Text = "OK"

        Catch ex As Exception

        End Try

        Try


            If SVerifySlideTransfers = 0 Then

                SlideVerificationIndicator.Visible = False

            End If

        Catch ex As Exception
        End Try
        Try
        Catch ex As Exception
            ErrorHandler("EX9")
        End Try
        Try
            ' Chooses the player template folder. The Catch branch falls back to the standard
            ' "\player\" folder, so SourcePlayerFiles is always set after this block.
            If SUseCustomizedPlayerFiles = 1 Then

                SourcePlayerFiles = "\CustomPlayer\"

            Else

                SourcePlayerFiles = "\player\"

            End If
        Catch ex As Exception
            SourcePlayerFiles = "\player\"
            ErrorHandler("UCPF1")
        End Try


        Try



            ' Column 1 of the profile table, in the row chosen in the audience list, holds the
            ' format string that the checks below compare against. If nothing is selected,
            ' SelectedIndex is -1 and the lookup throws, so ProfileFormat keeps its earlier value
            ' and UN27 is reported.
            ProfileFormat = WMEProfileArray(TargetAudienceDropList.SelectedIndex, 1)

        Catch ex As Exception


            ErrorHandler("UN27")
            StatusCode_tb.Refresh()

        End Try

        Try
            ' The local-server and share-folder options cannot both be on. When they are, the
            ' handler stops before changing any session state.
            If SRunAsServer = 1 And SWebcastFromShareFolder = 1 Then

                FormResponse = -9999

                OpenMessageBox("Mainscreen", "", "You cannot enable Run As Local Server and Webcast From Share Folder at the same time.", 0, 1)

                StartStreaming.Enabled = True

                Exit Sub

            End If

        Catch ex As Exception
        End Try

        Try
            ' A live webcast that uses XArchiver also requires FTP delivery to be on.
            If SUseFTPDelivery = 0 And LiveWebcast = 1 And SUseXArchiver = 1 Then

                FormResponse = -9999

                OpenMessageBox("Mainscreen", "", "The FTP service (Use FTP Delivery) must be enabled if you are using XArchiver!", 0, 1)

                StartStreaming.Enabled = True

                Exit Sub

            End If

        Catch ex As Exception

        End Try


        Try

            Try

                ' Device names come from the selected combo items. AudioDeviceID takes the combo's
                ' position instead, which is -1 when nothing is selected.
                VideoDevice1 = cboVideoSource1.SelectedItem

                AudioDevice1 = cboAudioSource1.SelectedItem

            Catch ex As Exception

                ErrorHandler("VSEL1")

            End Try

            Try

                CaptureDevice1 = cboExternalCaptureDevices.SelectedItem

            Catch ex As Exception

                ErrorHandler("CSEL1")

            End Try

            Try

                AudioDeviceID = cboAudioSource1.SelectedIndex

            Catch ex As Exception
                ErrorHandler("ASEL1")

            End Try


        Catch ex As Exception

            ErrorHandler("UNE1")
            StatusCode_tb.Refresh()

        End Try

        Try

            ' An unregistered copy only gets a warning here. Unlike the checks below, it does not
            ' stop the start.
            RegistrationTimerActive = 0


            If sIsRegistered = 0 Then

                FormResponse = -9999

                OpenMessageBox("Mainscreen", "", "ZenleRia Studio is not registered. It will stop automatically in 5 minutes. Please register!", 0, 1)

            End If


        Catch ex As Exception

            ErrorHandler("NRM01")

        End Try

        Try

            ' The literal "Required" left in either FTP credential means the account has not been
            ' activated. This blocks live webcasts only.
            If LiveWebcast = 1 AndAlso (SFTPUsername = "Required" Or SFTPPassword = "Required") Then

                Mainscreen_tabcontrol.SelectTab("UserEntryTab")

                FormResponse = -9999

                OpenMessageBox("Mainscreen", "", "You must activate your account to enable live webcasting.", 0, 1)


                StartStreaming.Enabled = True

                Exit Sub

            End If

        Catch ex As Exception

            ErrorHandler("AIAR1")

        End Try


        Try


            ' An empty video source list blocks only the VIDEO and VDESKTOP profiles. Audio
            ' profiles fall through the empty Else and continue.
            If cboVideoSource1.Items.Count > 0 Then


            Else

                If ProfileFormat = "VIDEO" Or ProfileFormat = "VDESKTOP" Then

                    FormResponse = -9999
                    Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                    OpenMessageBox("Mainscreen", "", "Video webcasting is not possible. Please connect a video device and restart ZenleRia Studio.", 0, 1)
                    StartStreaming.Enabled = True
                    Exit Sub
                Else

                End If
            End If

        Catch ex As Exception
            ErrorHandler("UNE1A")
            StatusCode_tb.Refresh()
        End Try

        Try
            'Modify Capture Device source here 

            If VideoDevice1 = "No video device" Then

                ' "No video device" is the placeholder item that can be selected in the video
                ' combo. Like the empty-list case, it only blocks the video profiles.
                If ProfileFormat = "VIDEO" Or ProfileFormat = "VDESKTOP" Then

                    FormResponse = -9999
                    Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                    OpenMessageBox("Mainscreen", "", "Video webcasting is not possible. Please connect a video device and restart ZenleRia Studio .", 0, 1)
                    StartStreaming.Enabled = True
                    Exit Sub

                Else

                End If
            End If

        Catch ex As Exception
            ErrorHandler("UNE1B")
            StatusCode_tb.Refresh()
        End Try


        Try


            'Modify Capture Device source above
            If AudioDevice1 = "No audio device" Then

                ' The audio placeholder blocks every profile, because each profile needs an audio
                ' source.
                FormResponse = -9999
                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                OpenMessageBox("Mainscreen", "", "No audio device has been detected. Please connect an audio device and restart ZenleRia Studio.", 0, 1)

                StartStreaming.Enabled = True

                Exit Sub

            End If


        Catch ex As Exception

            ErrorHandler("UNE5")
            StatusCode_tb.Refresh()

        End Try

        Try


            ' An empty format means the profile lookup never produced a value.
            If ProfileFormat = "" Then


                FormResponse = 9999
                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                OpenMessageBox("Mainscreen", "", "You have not selected a session profile!", 0, 1)
                StartStreaming.Enabled = True

                Exit Sub


            End If

        Catch ex As Exception

            ErrorHandler("UNE8")
            StatusCode_tb.Refresh()

        End Try

        Try
            ' Only these four exact spellings of the placeholder are rejected. For example,
            ' "USERNAME" passes this test.
            If UserName_tbox.Text = "username" Or UserName_tbox.Text = "Username" Or UserName_tbox.Text = "Required" Or UserName_tbox.Text = "required" Then

                UserName_tbox.BackColor = Color.Beige

                FormResponse = 9999

                'I.e machine is not set up for webcasting 
                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                OpenMessageBox("Mainscreen", "", "You have not provided a valid username.", 0, 1)

                StartStreaming.Enabled = True

                Exit Sub

            End If

        Catch ex As Exception

            ErrorHandler("UNE84")
            StatusCode_tb.Refresh()

        End Try

        Try

            ' Clears any encoder failure flag left over from an earlier session before streaming
            ' starts again.
            EncoderFailure = 0

        Catch ex As Exception
            ErrorHandler("UNE9")
            StatusCode_tb.Refresh()

        End Try

        If LiveWebcast = 0 Then
            Try


                ' Non-live sessions always use the pull mode.
                PushPull = "Pull"


            Catch ex As Exception


                ErrorHandler("UNE16")
                StatusCode_tb.Refresh()


            End Try

        End If

        Try


            ' If the session is not live and SRunAsServer is 1, RunAsServerDynamic becomes 1. If
            ' it is not live and the option is off, the GoTo skips any assignment and leaves the
            ' earlier value in place. A live session sets it to 0.
            If LiveWebcast = 0 Then
                'Run As Server option is set based on source folder specification

                If SRunAsServer = 1 Then

                    RunAsServerDynamic = 1


                Else

                    ' The jump target is inside the same Try block, so this only skips the
                    ' assignment and does not leave the block.
                    GoTo EndTryRunAsServer

                End If


            Else

                RunAsServerDynamic = 0

            End If

EndTryRunAsServer:

        Catch ex As Exception

        End Try


        Try


            ' Repeats the live-session reset, so RunAsServerDynamic is 0 for a live webcast
            ' whatever happened in the block above.
            If LiveWebcast = 1 Then

                RunAsServerDynamic = 0

            End If


        Catch ex As Exception

        End Try

        Try


            StreamPath = SStreamFolder

            ' A missing folder is created twice over. Directory.CreateDirectory does not throw
            ' when the folder already exists, so it succeeds after MkDir. Any exception here shows
            ' the folder message and stops the start.
            If DirExists(StreamPath) = True Then


            Else

                MkDir(StreamPath)
                RunCodeStats("MDD1")

                System.IO.Directory.CreateDirectory(StreamPath)
                RunCodeStats("MDD2")


            End If


        Catch ex As Exception

            ErrorHandler("UNE12")
            FormResponse = 9999

            Mainscreen_tabcontrol.SelectTab("UserEntryTab")
            OpenMessageBox("Mainscreen", "", "Unable to create the session folder. Please select an alternate folder in the Configuration Panel!", 0, 1)
            StartStreaming.Enabled = True

            Exit Sub


        End Try

        Try


            ' Clears earlier beige highlights so that, after the checks below, only the field that
            ' is still empty is marked.
            UserName_tbox.BackColor = Color.White

            WebcastTitle_tbox.BackColor = Color.White

            WebcastFolder_tbox.BackColor = Color.White

            PresenterName_tbox.BackColor = Color.White

        Catch ex As Exception
            ErrorHandler("UNC5")
            StatusCode_tb.Refresh()
        End Try


        Try


            ' The required fields are checked in this order: username, title, folder, presenter.
            ' The first empty one is highlighted and focused, and the handler returns without
            ' showing a message box.
            If Len(UserName_tbox.Text) = 0 Then


                pic.Image = ImageList1.Images.Item(8)

                Mainscreen_tabcontrol.SelectTab("UserEntryTab")

                UserName_tbox.BackColor = Color.Beige

                UserName_tbox.Focus()

                Exit Sub


            End If


        Catch ex As Exception
            ErrorHandler("UNE25")
            StatusCode_tb.Refresh()
        End Try

        Try


            If Len(WebcastTitle_tbox.Text) = 0 Then

                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                pic.Image = ImageList1.Images.Item(8)
                WebcastTitle_tbox.Focus()
                WebcastTitle_tbox.BackColor = Color.Beige

                Exit Sub


            End If


        Catch ex As Exception

            ErrorHandler("UNE27")
            StatusCode_tb.Refresh()


        End Try

        Try

            If Len(WebcastFolder_tbox.Text) = 0 Then
                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                pic.Image = ImageList1.Images.Item(8)

                WebcastFolder_tbox.Focus()
                WebcastFolder_tbox.BackColor = Color.Beige

                Exit Sub


            End If
        Catch ex As Exception
            ErrorHandler("UNE27")
            StatusCode_tb.Refresh()
        End Try

        Try


            If Len(PresenterName_tbox.Text) = 0 Then

                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                pic.Image = ImageList1.Images.Item(8)
                PresenterName_tbox.Focus()
                PresenterName_tbox.BackColor = Color.Beige

                Exit Sub


            End If


        Catch ex As Exception

            ErrorHandler("UN28A")
            StatusCode_tb.Refresh()


        End Try


        Try
            'check for an @ sign 

            For i = 1 To Len(UserName_tbox.Text)


                ' A username that contains "@", such as an email address, is rejected here. This
                ' happens before the strip below would have removed the character.
                If Mid(UserName_tbox.Text, i, 1) = "@" Then
                    pic.Image = ImageList1.Images.Item(8)
                    Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                    UserName_tbox.Focus()

                    Exit Sub


                End If
            Next i


        Catch ex As Exception
            ErrorHandler("UNR28")
            StatusCode_tb.Refresh()

        End Try


        Try
            ' Removes each listed character from the title, folder and username, then turns spaces
            ' into underscores. Underscore is not in this list, so existing underscores survive.
            ' For example, "My Talk: Part-1.2" becomes "My Talk Part12" and then "My_Talk_Part12".
            sBadChar = "=+~`!/<>?\|*:'[]{};'" & Chr(34) & "<>,.-@#%^&$"

            For i = 1 To Len(sBadChar)
                Temp = Mid(sBadChar, i, 1)

                WebcastTitle_tbox.Text = Replace(WebcastTitle_tbox.Text, Temp, "")
                WebcastFolder_tbox.Text = Replace(WebcastFolder_tbox.Text, Temp, "")
                UserName_tbox.Text = Replace(UserName_tbox.Text, Temp, "")

            Next i

            sBadChar = " "

            ' sBadChar is now one character long, so this loop runs once and only replaces spaces.
            For i = 1 To Len(sBadChar)
                Temp = Mid(sBadChar, i, 1)
                WebcastTitle_tbox.Text = Replace(WebcastTitle_tbox.Text, Temp, "_")
                WebcastFolder_tbox.Text = Replace(WebcastFolder_tbox.Text, Temp, "_")
                UserName_tbox.Text = Replace(UserName_tbox.Text, Temp, "_")
            Next i

            ' Stripping can empty a field that passed the length checks above. For example, a
            ' title of "???" becomes "", so that field is marked and the start stops.
            If Len(WebcastTitle_tbox.Text) = 0 Or Len(WebcastFolder_tbox.Text) = 0 Then
                Mainscreen_tabcontrol.SelectTab("UserEntryTab")
                pic.Image = ImageList1.Images.Item(8)
                If Len(WebcastTitle_tbox.Text) = 0 Then WebcastTitle_tbox.BackColor = Color.Beige
                If Len(WebcastFolder_tbox.Text) = 0 Then WebcastFolder_tbox.BackColor = Color.Beige
                Exit Sub
            End If


        Catch ex As Exception

            ErrorHandler("UNE20")
            StatusCode_tb.Refresh()

        End Try


        Try

            ' The presenter name uses a list that also removes underscores, and its spaces are
            ' kept. For example, "J. Doe_Smith" becomes "J DoeSmith".
            sBadChar = "=+~`!/<>?\|*:'[]{};'" & Chr(34) & "<>,._-@#%^&$"


            For i = 1 To Len(sBadChar)
                Temp = Mid(sBadChar, i, 1)

                PresenterName_tbox.Text = Replace(PresenterName_tbox.Text, Temp, "")

            Next i


        Catch ex As Exception
            ErrorHandler("UNE21")
            StatusCode_tb.Refresh()
        End Try


        Try


            ' The cleaned text is copied into two sets of shared variables: the ...String values
            ' and the S-prefixed recording properties. The push mount point is taken from the
            ' username, so these copies are only made after all cleaning is done.
            CourseNameString = WebcastTitle_tbox.Text

            PresenterNameString = PresenterName_tbox.Text

            PresenterNameStringGlobal = PresenterName_tbox.Text

            PresenterEmailString = EmailAddress_tbox.Text

            'Recording Properties

            SUserName = UserName_tbox.Text

            SPresenterName = PresenterName_tbox.Text

            SWebcastTitle = WebcastTitle_tbox.Text

            SRemoteFolder = WebcastFolder_tbox.Text

            SPresenterEmail = EmailAddress_tbox.Text

            'PushPull Properties

            PushMountPointFirst = (UserName_tbox.Text)

        Catch ex As Exception

            ErrorHandler("UNE13")
            StatusCode_tb.Refresh()

        End Try


        Try
            StatusCode_tb.ForeColor = Color.Black
        Catch ex As Exception

        End Try


        Try

            ' Desktop profiles turn off screen capture and disable the capture, external capture
            ' and PowerPoint buttons. Other profiles set ScreenCaptureEnabled to 1. The snapshot
            ' button is disabled in both cases.
            If ProfileFormat = "ADESKTOP" Or ProfileFormat = "VDESKTOP" Then

                ScreenCaptureEnabled = 0

                btnsnapshot.Enabled = False
                ScreenCapture_btn.Enabled = False
                CapExternal_btn.Enabled = False
                PowerPointMain_btn.Enabled = False

            Else

                ScreenCaptureEnabled = 1

                btnsnapshot.Enabled = False

            End If

        Catch ex As Exception

            ErrorHandler("MSL4")
            StatusCode_tb.Refresh()


        End Try

        Try
            ' With automatic external capture on, the manual capture buttons are disabled whatever
            ' the profile.
            If SAutoExternalCapture = 1 Then
                CapExternal_btn.Enabled = False
                ScreenCapture_btn.Enabled = False
            End If
        Catch ex As Exception
            ErrorHandler("DISC01")
        End Try

        Try

            ' Only the VIDEO profile leaves ShowVideo as it was here, but it is disabled again for
            ' every profile when the device controls are locked below.
            If ProfileFormat = "VIDEO" Then

                'Show Video Connects button

            Else

                ShowVideo.Enabled = False
                'Hide Video Connects button

            End If

        Catch ex As Exception

            ErrorHandler("MSL7")

        End Try


        Try

            'MENU INDICATOR 

            UploadWebcastManual_btn.Enabled = False


        Catch ex As Exception

        End Try


        Try

            ' Slide and caption counters start from zero for each new session.
            SlideNumber = 0

            Slides = 0
            CaptionSlide = 0

            StreamingStatus.ForeColor = Color.Black


            StreamingStatus.Text = "Activating. Can Take 30+ Seconds..."
            ConnectStatus.Text = ""

            ' Forces a repaint so the "Activating" text is visible before the long Stream call
            ' runs.
            Me.Update()

        Catch ex As Exception

            ErrorHandler("STC1")

        End Try


        Try

            ' Recording, marker and capture-lock state are reset for the new session. CaptureLock
            ' is cleared again just before streaming starts.
            Isrecording = 0

            Markers = 0

            CaptureLock = 0

        Catch ex As Exception
            ErrorHandler("STC2")
            StatusCode_tb.Refresh()
        End Try


        Try

            'Hide the captioner tab until it is needed. 

            CaptionerTab.Hide()


            ' Array.Clear sets every element to its default value and keeps each array's length,
            ' so the SMIL, marker, thumbnail and URL arrays can be reused across sessions.
            ' ArraySMILPosition is set to -1, one below the first index.
            System.Array.Clear(SmilArrayTime, 0, SmilArrayTime.Length)
            System.Array.Clear(SmilArrayCaption, 0, SmilArrayCaption.Length)

            ArraySMILPosition = -1

            System.Array.Clear(MarkerArrayText, 0, MarkerArrayText.Length)
            System.Array.Clear(MarkerArrayTime, 0, MarkerArrayTime.Length)

            System.Array.Clear(ThumbnailArrayImage, 0, ThumbnailArrayImage.Length)
            System.Array.Clear(ThumbnailArrayTime, 0, ThumbnailArrayTime.Length)

            System.Array.Clear(URLArrayText, 0, URLArrayText.Length)
            System.Array.Clear(URLArrayTime, 0, URLArrayTime.Length)


        Catch ex As Exception

            ErrorHandler("STC3")
            StatusCode_tb.Refresh()
        End Try

        Try

            IsCaptioning = 0

        Catch ex As Exception
            ErrorHandler("STC4")
        End Try

        Try

        Catch ex As Exception

            ErrorHandler("STC5")
            StatusCode_tb.Refresh()

        End Try

        Try


            ' The preview meter is pointed at the chosen audio device and stopped only when audio
            ' previewing is on and the Expression mixer is not in use.
            If SDisableAudioPreviewing = 0 And SUseExpressionMixer = 0 Then
                WaveExControl2.WaveInDevice = AudioDevice1
                WaveExControl2.RecordStop()
            End If


        Catch ex As Exception

            ErrorHandler("AWM31")
            StatusCode_tb.Refresh()

        End Try


        Try

            EncoderFailure = 0

        Catch ex As Exception

        End Try

        Try


            CaptureLock = 0

        Catch ex As Exception
            ErrorHandler("CLCL1")
        End Try


        Try

            'See if person is capturing
            If ProfileFormat = "VDESKTOP" Or ProfileFormat = "ADESKTOP" Then

                'Shut this tab off if the person is Capturing

            Else

                'If person is not capturing then make sure they do

                Mainscreen_tabcontrol.SelectTab("ImageBrowserTab")

            End If

        Catch ex As Exception

            ErrorHandler("STAB01")

        End Try

        'Preview the start Slide

        Try


            ' Desktop profiles with auto-prep on switch to the image browser and load the start
            ' slide, from the custom files folder or the player folder. Backslashes are mapped to
            ' the platform separator. If the image file is missing, Image.FromFile throws, STAB02
            ' is reported, and the start still continues.
            If ProfileFormat = "VDESKTOP" Or ProfileFormat = "ADESKTOP" Then


                If SAutoPrepVdesktop = 1 Then


                    Mainscreen_tabcontrol.SelectTab("ImageBrowserTab")

                    CustomSlideLoaded = 1

                    If SUseCustomFiles = 1 Then

                        BrowsePicLocation = AppPathy & "\customfiles\vdesktopstartslide.bmp"

                    Else
                        BrowsePicLocation = AppPathy & "\player\vdesktopstartslide.bmp"
                    End If


                    BrowsePic.Image = Image.FromFile(BrowsePicLocation.Replace("\"c, IO.Path.DirectorySeparatorChar))

                    ' Calls the zoom-in click handler directly, with Nothing as its event
                    ' arguments.
                    Image_Zoomin_button_Click(Image_Zoomin_button, Nothing)

                End If
            End If

        Catch ex As Exception

            ErrorHandler("STAB02")

        End Try


        Try


        Catch ex As Exception

            ErrorHandler("SUSC02")

        End Try


        Try

            ' Locks the user-info tab, the profile, device and configuration controls, and then
            ' StartStreaming itself, so settings cannot change while the session runs.
            sUserInfoMainTab.Enabled = False

            Profile_tab_btn.Enabled = False

        Catch ex As Exception
            ErrorHandler("LD33")
            StatusCode_tb.Refresh()
        End Try

        Try


            Devices_btn.Enabled = False

            ShowVideo.Enabled = False

            Config_btn.Enabled = False


        Catch ex As Exception

        End Try

        Try


            StartStreaming.Enabled = False

        Catch ex As Exception

            ErrorHandler("SSEN0")


        End Try

        Try

            ' Clears the encoder-stopped flag before Stream runs, so a value left from an earlier
            ' session is not read as a stop.
            expressionencoder.ExpressionHasStoppedEncoding = False

        Catch ex As Exception

        End Try

        ' Reached only when every check above has passed and the session state has been reset. Any
        ' exception from Stream is reported as STR01.
        Try

            'Start applications if necessary 


            Stream()

        Catch ex As Exception
            ErrorHandler("STR01")
        End Try


    End Sub


#End Region

#Region "Section 2"



#End Region

#Region "Section 3"



#End Region

End Class
