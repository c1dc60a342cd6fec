' Runs the main form's startup in one long Load handler. It hides the form behind a splash screen,
' registers exception handlers, and prepares the whiteboard, settings folders and default XML
' settings. It then loads server and user settings and applies them to the controls. Next it fills
' the profile dropdown from a fixed twenty-row table, restores the saved profile, sets up audio
' devices, the network adapter and the encoders, and starts the audio preview. Nearly every step
' has its own Try, so a failure is logged through ErrorHandler with a short code (or ignored) and
' the next step still runs.
Option Strict Off
Option Explicit On

Imports WMPLib
Imports System.IO
Imports System.IO.Path
Imports System.IO.File
Imports System.IO.Stream
Imports System.Net.Dns
Imports System.String
Imports System.Xml
Imports System.Xml.XPath
Imports System.Math
Imports System.Diagnostics.Process
Imports System.Diagnostics.Environment
Imports System.Threading.Thread
Imports System.ServiceModel
Imports System.IO.Ports
Imports System.Management
Imports System.Data.OleDb
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Windows.Automation
Imports Microsoft.Expression.Encoder.Utilities
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    Private Sub Mainscreen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The main form is kept hidden for the whole load, and the splash screen stands in for
            ' it until the final steps reveal the form.
            Me.TopMost = False
        Catch ex As Exception
        End Try
        Try
            Me.Visible = False
        Catch ex As Exception
        End Try
        Try
            Splash.Show()
        Catch ex As Exception
        End Try
        ' Both this handler and MYExceptionHandler below are attached to the same
        ' UnhandledException event, so both run for one unhandled exception.
        AddHandler currentDomain.UnhandledException, New UnhandledExceptionEventHandler(AddressOf UnhandledExceptions) ' Create an app domain event handler that catches unhandled application exceptions
        ' All exception event handlers
        Try
            AddHandler currentDomain.UnhandledException, New UnhandledExceptionEventHandler(AddressOf MYExceptionHandler) ' Create an app domain event handler that catches unhandled application exceptions
            ' Application.ThreadException covers exceptions on the UI thread's message loop, which
            ' the AppDomain event does not route through these handlers.
            AddHandler Application.ThreadException, New System.Threading.ThreadExceptionEventHandler(AddressOf MYThreadHandler) ' Create a windows app domain event handler that catches thread exceptions
        Catch ex As Exception
        End Try
        Try

        Catch ex As Exception
        End Try
        Try

        Catch ex As Exception
            ErrorHandler("LOD10")
        End Try
        Try
            Me.SuspendLayout() 'Suspend the loading of pictures, etc
        Catch ex As Exception
            ErrorHandler("SUSPL")
        End Try

        Try
            ' AppPathy always ends in a backslash, so later code appends bare file names such as
            ' multiuser.xml or settings\registration.xml directly.
            AppPathy = My.Application.Info.DirectoryPath & "\"
        Catch ex As Exception
            ErrorHandler("LOD12")
        End Try
        '-----------------------------------------------------------------------------------------------------

        Try

        Catch ex As Exception

        End Try
        Try
            adaptercombo.Visible = False
        Catch ex As Exception

        End Try

        Try
            ' Index 2 is the third entry of the whiteboard font size list; setting it throws if
            ' the list has fewer than three items, and that failure is ignored.
            Whiteboard_fontsize_dropdown.SelectedIndex = 2
        Catch ex As Exception

        End Try

        Try
            VideoDesktopOverlay_picbox.Visible = False
            VideoDesktopShim_panel.Visible = False
        Catch ex As Exception

        End Try

        Try
            WhiteboardDrawState = "Freehand"
            WhiteBoardTextFollow_label.Visible = False
            ' Drawing goes into b, a transparent layer shown as the board's Image over its BackgroundImage.
            b = New Bitmap(whiteboard.Width, whiteboard.Height)
            whiteboard.Image = b
            ' g1 draws into b, so anything drawn through it appears in whiteboard.Image without
            ' touching the board's BackgroundImage.
            g1 = Graphics.FromImage(b)
        Catch ex As Exception

        End Try

        Try
            ' The handler is attached here, well before the caption browser is navigated further
            ' down, so the first page load still raises it.
            AddHandler CaptionWebBrowser.DocumentCompleted, AddressOf Me.CaptionWebBrowser_DocumentCompleted
        Catch ex As Exception

        End Try

        '-----------------------------------------------------------------------------------------------------
        Try
            'Check if Single or Multiuser
            If FileExists(AppPathy & "multiuser.xml") = True Then
                ' The mere presence of multiuser.xml beside the executable locks both the
                ' Configuration control and the save-settings button; the file's contents are not
                ' read here.
                Configuration.Enabled = False
                SaveSettings_btn.Enabled = False
            Else

                Configuration.Enabled = True
                SaveSettings_btn.Enabled = True
            End If
        Catch ex As Exception
            ErrorHandler("LOD14")
        End Try

        '-----------------------------------------------------------------------------------------------------
        'Create the ZenleRiaSettings folder if it does not already exist
        Try
            ' Settings folders are created at the root of the drive holding the executable. An
            ' install under C:\Apps\Studio gives C:\ZenleriaStudioSettings, with SettingsBackup,
            ' errorlogs and profiles below it.
            If DirExists(GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings") = False Then
                Directory.CreateDirectory((GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings"))
            End If
            If DirExists(GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\SettingsBackup") = False Then
                Directory.CreateDirectory((GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\SettingsBackup"))
            End If
            If DirExists(GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\errorlogs") = False Then
                Directory.CreateDirectory((GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\errorlogs"))
            End If

        Catch ex As Exception

        End Try
        'Create Profile Folder if it does not already exist

        Try
            ' Kept in its own Try so a failure creating the other settings folders does not stop
            ' the profiles folder from being attempted.
            If DirExists(GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\profiles") = False Then
                Directory.CreateDirectory(GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\profiles")
            End If

        Catch ex As Exception

        End Try

        Try

        Catch ex As Exception

        End Try

        '-----------------------------------------------------------------------------------------------------
        'Enable drag and drop on file/photo capture tab
        'Enable drag and drop on whiteboard area
        Try
            ' AllowDrop only lets these controls accept drops; the actual drop handling lives in
            ' their DragEnter/DragDrop events.
            BrowsePic.AllowDrop = True
            whiteboard.AllowDrop = True
            PowerPointDropBox.AllowDrop = True
            frmSS.AllowDrop = True
        Catch ex As Exception
        End Try

        '-----------------------------------------------------------------------------------------------------
        Try
            Profiles_saveDialog.InitialDirectory = ZenleRiaSettingsPath & "profiles"
            ProfileOpenDialog.InitialDirectory = ZenleRiaSettingsPath & "profiles"
        Catch ex As Exception
            ErrorHandler("LOD20")
        End Try
        Try
            ' WMPLib volume runs from 0 to 100, so this sets the embedded player to its maximum.
            Player.settings.volume = 100
        Catch ex As Exception
            ErrorHandler("PSV01")
        End Try

        '10-3-2011
        Try
            ' Set unconditionally, whatever the multiuser.xml check above decided.
            SingleUserSystem = 1
        Catch ex As Exception

        End Try


        '--------------------------------------------------------------------------------------------------


        'copy registration.xml from settings folder to installation directory
        Try
            If Not System.IO.File.Exists(AppPathy & "registration.xml") Then
                ' The overwrite flag is False and the existence check comes first, so an existing
                ' registration.xml in the install folder is never replaced.
                System.IO.File.Copy(AppPathy & "settings\registration.xml", AppPathy & "registration.xml", False)
            End If
        Catch ex As Exception
            ErrorHandler("LOD22")
        End Try

        Try
            If Not System.IO.File.Exists(ZenleRiaSettingsPath & "serversettings.xml") Then
                ' Defaults from the install's settings folder are copied only when the user copy
                ' is missing, so edited settings survive restarts. The copy must happen before
                ' LoadXMLSettingsServer, which reads this file.
                System.IO.File.Copy(AppPathy & "settings\serversettings.xml", ZenleRiaSettingsPath & "serversettings.xml", False)
            End If
        Catch ex As Exception
            ErrorHandler("LOD24")
        End Try

        Try
            If Not System.IO.File.Exists(ZenleRiaSettingsPath & "usersettings.xml") Then
                ' Same copy-if-missing rule as for serversettings.xml, done before
                ' LoadXMLSettingsUser runs.
                System.IO.File.Copy(AppPathy & "settings\usersettings.xml", ZenleRiaSettingsPath & "usersettings.xml", False)
            End If
        Catch ex As Exception
            ErrorHandler("LOD25")
        End Try


        'Load settings from the xml file
        Try

            ' The server and user settings are loaded in separate Try blocks, so a bad server file
            ' does not prevent the user settings from loading.
            LoadXMLSettingsServer()

        Catch ex As Exception
            ErrorHandler("LOD26")
        End Try

        Try
            LoadXMLSettingsUser()
        Catch ex As Exception
            ErrorHandler("LOD28")
        End Try
        '31-1-2012
        'Load the response file and generate the challenge
        Try
            ' The inner Try blocks make GenerateTheChallenge run even when LoadResponse fails,
            ' each logging its own code.
            Try
                LoadResponse()
            Catch ex As Exception
                ErrorHandler("LOD30")
            End Try
            Try
                GenerateTheChallenge()
            Catch ex As Exception
                ErrorHandler("GENC01")
            End Try
        Catch ex As Exception
            ErrorHandler("LOD32")
        End Try

        Try

        Catch ex As Exception
            ErrorHandler("LOD3A")
        End Try

        Try
            ' When sIsRegistered is 1, the Yes option for live webcasting can no longer be chosen
            ' and No is forced on.
            If sIsRegistered = 1 Then
                LiveWebcastYes_rb.Enabled = False
                LiveWebcastNo_rb.Checked = True
            End If
        Catch ex As Exception
            ErrorHandler("LOD33")
        End Try

        '--------------------------------------------------------------------------------------------------------
        Try
            If sExpressionProInstalled = 1 Then
                ExpressionIsPro = True
            Else
                ExpressionIsPro = False
            End If
        Catch ex As Exception
            ErrorHandler("LPR01")
        End Try
        Try
            ' The two checkboxes act as a pair: exactly one is checked. A value of 1 checks Yes
            ' and any other value checks No.
            If sDisableAudioPreviewing = 1 Then
                CameraAsAudioSource_Yes_Cbox.Checked = True
                CameraAsAudioSource_No_Cbox.Checked = False
            Else
                CameraAsAudioSource_Yes_Cbox.Checked = False
                CameraAsAudioSource_No_Cbox.Checked = True
            End If
        Catch ex As Exception

        End Try
        'Get OS Version
        Try
            ' Worked values: 5.x gives 5, 6.0 gives 6, and 6.1 or 6.2 gives 7. A major version
            ' above 6 matches no branch, so OSVersion keeps whatever value it already had.
            osInfo = System.Environment.OSVersion
            Major = osInfo.Version.Major
            osInfo = System.Environment.OSVersion
            Minor = osInfo.Version.Minor
            '5=xp, 6=vista ,7=windows 7
            If Major = 5 Then
                OSVersion = 5
            End If
            If Major = 6 And Minor = 0 Then
                OSVersion = 6
            End If
            If Major = 6 And Minor >= 1 Then
                OSversion = 7
            End If
        Catch ex As Exception
            OSVersion = 5 'if we can't determine the version, assume worst and set it as 5
            ErrorHandler("OSVR1")
        End Try

        '32 or 64 bit
        Try
            ' is64bitOS becomes 1 only when DirExists finds a folder by this relative name; any
            ' exception leaves it 0.
            If DirExists("Program Files (x86)") = True Then
                is64bitOS = 1
            Else
                is64bitOS = 0
            End If
        Catch ex As Exception
            is64bitOS = 0
        End Try

        'TrackBar
        Try
            ' The mixer level is applied here without logging and again further down with code
            ' LOD66, so only the second attempt reports a failure.
            GTrackBar1.Value = My.Settings.sMixerLevel
        Catch ex As Exception

        End Try


        '-----------------------------------------------------------------------------------------------
        'Turn internal error handlers on
        Try
            ActivateCatchAllErrors()
        Catch ex As Exception

        End Try

        Try
            ' Script errors stay visible during load and are suppressed near the end of this
            ' handler, once the statistics and chat handlers are attached.
            WebBrowser1.ScriptErrorsSuppressed = False
            ChatBrowser.ScriptErrorsSuppressed = False
            'Add Statistics Event Handler
            AddHandler WebBrowser1.DocumentCompleted, AddressOf WebBrowser1_DocumentCompleted
            AddHandler ChatBrowser.DocumentCompleted, AddressOf ChatBrowser_DocumentCompleted
        Catch ex As Exception
            ErrorHandler("LOD36")
        End Try

        Try

        Catch ex As Exception
            ErrorHandler("LOD38")
        End Try

        Try
            'Stop user from adding in keyboard shortcuts to the WebBrowser Controls
            WebBrowser1.WebBrowserShortcutsEnabled = False
        Catch ex As Exception
            ErrorHandler("LOD42")
        End Try


        Try
            'Media Player Event Handlers
            AddHandler Player.ErrorEvent, AddressOf MediaPlayerError
            AddHandler Player.MediaError, AddressOf MediaError
        Catch ex As Exception
            ErrorHandler("LOD44")
        End Try

        Try
            Try
                'Preview Live
                PreviewLabel.TextAlign = ContentAlignment.MiddleCenter
                ' The directory list and the drive list are both driven from SStreamFolder; any
                ' failure is swallowed by the inner Try.
                PreviewDirListBox1.Path = SStreamFolder
                PreviewDriveListBox1.Drive = SStreamFolder
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ErrorHandler("LOD46")
        End Try

        Try

        Catch ex As Exception
            ErrorHandler("LOD48")
        End Try

        Try

            ProfileFormat = ""
        Catch ex As Exception
            ErrorHandler("LOD50")
        End Try

        Try
            'set devices
            PermitExternalCapture = 0 'turn off definitely
        Catch ex As Exception
            ErrorHandler("LOD53")
        End Try


        Try
            ' experimental - disable device buttons
            URL_btn.Enabled = False
            PreviewLive.Enabled = False
        Catch ex As Exception
            ErrorHandler("LOD55")
        End Try
        'load drop down list with the saved profiles

        Try
            'WME LISTS

            'video profiles

            'sort of format the[] array as [profilename,profiletype,profileextension]

            WMEProfileArray(0, 0) = "VIDEO-90Kbps.xml"
            ' Rows 0–7 are VIDEO, 8–11 AUDIO, 12–16 VDESKTOP and 17–19 ADESKTOP, all with the WMV
            ' extension. Column 1 of the selected row later becomes ProfileFormat, which decides
            ' the preview images and which capture path is enabled.
            WMEProfileArray(0, 1) = "VIDEO"
            WMEProfileArray(0, 2) = "WMV"
            WMEProfileArray(1, 0) = "VIDEO-128Kbps.xml"
            WMEProfileArray(1, 1) = "VIDEO"
            WMEProfileArray(1, 2) = "WMV"
            WMEProfileArray(2, 0) = "VIDEO-256Kbps.xml"
            WMEProfileArray(2, 1) = "VIDEO"
            WMEProfileArray(2, 2) = "WMV"
            WMEProfileArray(3, 0) = "VIDEO-400Kbps.xml"
            WMEProfileArray(3, 1) = "VIDEO"
            WMEProfileArray(3, 2) = "WMV"
            WMEProfileArray(4, 0) = "VIDEO-800Kbps.xml"
            WMEProfileArray(4, 1) = "VIDEO"
            WMEProfileArray(4, 2) = "WMV"
            WMEProfileArray(5, 0) = "VIDEO-800Kbps-DVCam.xml"
            WMEProfileArray(5, 1) = "VIDEO"
            WMEProfileArray(5, 2) = "WMV"
            WMEProfileArray(6, 0) = "VIDEO-Custom-Preset-1.xml"
            WMEProfileArray(6, 1) = "VIDEO"
            WMEProfileArray(6, 2) = "WMV"
            WMEProfileArray(7, 0) = "VIDEO-Custom-Preset-2-HQ.xml" 'ProfileName
            WMEProfileArray(7, 1) = "VIDEO" 'ProfileType. needs to be Audio, Video, VDesktop, ADesktop or External
            WMEProfileArray(7, 2) = "WMV" 'ProfileExtension
            'audio profiles
            WMEProfileArray(8, 0) = "AUDIO-56Kbps.xml"
            WMEProfileArray(8, 1) = "AUDIO"
            WMEProfileArray(8, 2) = "WMV"
            WMEProfileArray(9, 0) = "AUDIO-128Kbps.xml"
            WMEProfileArray(9, 1) = "AUDIO"
            WMEProfileArray(9, 2) = "WMV"
            WMEProfileArray(10, 0) = "AUDIO-256Kbps.xml"
            WMEProfileArray(10, 1) = "AUDIO"
            WMEProfileArray(10, 2) = "WMV"
            WMEProfileArray(11, 0) = "AUDIO-Custom-Preset-1.xml"
            WMEProfileArray(11, 1) = "AUDIO"
            WMEProfileArray(11, 2) = "WMV"
            'video desktop profiles
            WMEProfileArray(12, 0) = "VDESKTOP-1mbit.xml"
            WMEProfileArray(12, 1) = "VDESKTOP"
            WMEProfileArray(12, 2) = "WMV"
            WMEProfileArray(13, 0) = "VDESKTOP-2mbit.xml"
            WMEProfileArray(13, 1) = "VDESKTOP"
            WMEProfileArray(13, 2) = "WMV"
            WMEProfileArray(14, 0) = "VDESKTOP-500Kbps.xml"
            WMEProfileArray(14, 1) = "VDESKTOP"
            WMEProfileArray(14, 2) = "WMV"
            WMEProfileArray(15, 0) = "VDESKTOP-Custom-Preset-1.xml"
            WMEProfileArray(15, 1) = "VDESKTOP"
            WMEProfileArray(15, 2) = "WMV"
            WMEProfileArray(16, 0) = "VDESKTOP-1mbit-LowCpu.xml"
            WMEProfileArray(16, 1) = "VDESKTOP"
            WMEProfileArray(16, 2) = "WMV"
            'audio desktop profiles
            WMEProfileArray(17, 0) = "ADESKTOP-1mbit.xml"
            WMEProfileArray(17, 1) = "ADESKTOP"
            WMEProfileArray(17, 2) = "WMV"

            WMEProfileArray(18, 0) = "ADESKTOP-500Kbps.xml"
            WMEProfileArray(18, 1) = "ADESKTOP"
            WMEProfileArray(18, 2) = "WMV"

            WMEProfileArray(19, 0) = "ADESKTOP-Custom-Preset-1.xml"
            WMEProfileArray(19, 1) = "ADESKTOP"
            WMEProfileArray(19, 2) = "WMV"

            'put the total # of profiles into  a variable

            TotalProfiles = 19 'always one less than you think
            Try

            Catch ex As Exception
                ErrorHandler("EXPER1")
            End Try

            Try

            Catch ex As Exception

            End Try


            'insert the profiles into the dropdown lists etc.

            TargetAudienceDropList.SuspendLayout()
            ' TotalProfiles is the last index, not the count. With 19 the loop inserts rows 0
            ' through 19, which is twenty items. Each row goes in at the position equal to its
            ' array index, and later code reads WMEProfileArray by SelectedIndex, so the dropdown
            ' order must stay the same as the array order.
            For i = 0 To TotalProfiles
                TargetAudienceDropList.Items.Insert(i, WMEProfileArray(i, 0))
            Next i
            TargetAudienceDropList.ResumeLayout()
            ' Index 2 is row 2, VIDEO-256Kbps.xml. This is the default until the saved profile
            ' name is matched below.
            TargetAudienceDropList.SelectedIndex = 2

        Catch ex As Exception
            'cannot open the WME profiles xml file or cannot enumerate the profiles
            ErrorHandler("LOD58")
            ' Refresh repaints the status box at once, because the UI thread stays busy inside
            ' this handler and would not otherwise repaint it until load ends.
            StatusCode_tb.Refresh()

        End Try
        Try

            TargetAudienceDropList.SelectedIndex = 2 'Auto set this here for now

            ' Each item is selected in turn and compared with the saved name. On a match, GoTo
            ' leaves the loop with that item still selected; for example, AUDIO-128Kbps.xml stops
            ' at index 9.
            For TempDevice = 0 To TargetAudienceDropList.Items.Count - 1
                TargetAudienceDropList.SelectedIndex = TempDevice
                ' AppLoadProcessComplete is still False during this sweep, so any
                ' SelectedIndexChanged handler that tests it sees the form as still loading.
                If CStr(TargetAudienceDropList.SelectedItem) = SProfileNameWME Then
                    FoundPresetinSettings = True
                    GoTo FoundPreset
                End If
            Next
        Catch ex As Exception
            'No device data found in the xml file for some reason

            'if data is corrupt - restore to first entry in the camera and company arrays
            'set the index on all dropdowns as 0
            TargetAudienceDropList.SelectedIndex = 2 'Auto set this here for now
            ErrorHandler("LOD60")
        End Try

FoundPreset:
        Try
            ' With no match, the loop ends on the last item (index 19), so the selection is put
            ' back to the index 2 default here. FoundPresetinSettings is set True only by the
            ' match inside the loop.
            If FoundPresetinSettings = False Then
                TargetAudienceDropList.SelectedIndex = 2 'Auto set this here for now
            End If
        Catch ex As Exception

        End Try
        Try
            ' The SFTP credentials from settings become the working server credentials for later
            ' upload code.
            ServerUsername = SFTPUsername
            ServerPassword = SFTPPassword
        Catch ex As Exception
            ErrorHandler("LOD64")
            StatusCode_tb.Refresh()
        End Try


        'TrackBar
        Try
            GTrackBar1.Value = My.Settings.sMixerLevel
        Catch ex As Exception
            ErrorHandler("LOD66")
        End Try

        'Set buttons
        Try
            ' The ImageList indices pick fixed images. An AUDIO or ADESKTOP profile replaces these
            ' backgrounds further down.
            pic.Image = ImageList1.Images(0)
            Panel_Preview.BackgroundImage = ImageList1.Images(1)
            Panel1.BackgroundImage = ImageList1.Images(1)
        Catch ex As Exception
            ErrorHandler("LOD68")
            StatusCode_tb.Refresh()
        End Try


        'Disable chat
        Try
            Chat_tab_btn.Enabled = False
        Catch ex As Exception
            ErrorHandler("LOD70")
            StatusCode_tb.Refresh()
        End Try


        Try
            'Turn off power point
            Dim proc() As System.Diagnostics.Process
            ' Every running process named POWERPNT is terminated, whoever started it. This happens
            ' before the optional PowerPoint preload thread is started near the end of this
            ' handler.
            proc = System.Diagnostics.Process.GetProcessesByName("POWERPNT")
            Dim process As Process 'Needed for the task kill
            For Each process In proc
                'OK, we're currently looking at the processes with the same 
                'name as the above app, now we need to loop through them all 
                'and kill them 
                process.Kill()
            Next
            proc = Nothing
        Catch ex As Exception
            ErrorHandler("LOD72")
            StatusCode_tb.Refresh()
        End Try

        Try
            'Turn off other encoder instances
            If sEncoderExclusiveMode = 1 Then
                Dim proc() As System.Diagnostics.Process
                proc = System.Diagnostics.Process.GetProcessesByName("Encoder")
                Dim process As Process 'Needed for the task kill
                For Each process In proc
                    process.Kill()
                Next
                proc = Nothing
            End If
        Catch ex As Exception
            ErrorHandler("LOD72")
            StatusCode_tb.Refresh()
        End Try


        Try
            'activate registry key
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\10.0\PowerPoint\Options", True)
            If regKey IsNot Nothing Then
                ver = Convert.ToDecimal(regKey.GetValue("SlideShowUseDirect3D", 0.0))
            End If
            If ver = 1 Then
                regKey.SetValue("SlideShowUseDirect3D", 0)
            End If
            If regKey IsNot Nothing Then regKey.Close()
            regKey = Nothing
        Catch ex As Exception

        End Try
        Try
            ' Selecting the user entry tab after each registry step leaves that tab in front
            ' whichever step fails.
            Mainscreen_tabcontrol.SelectTab("UserEntryTab")

        Catch ex As Exception
            ErrorHandler("LOD78")
            StatusCode_tb.Refresh()
        End Try


        '13-8-2009
        Try
            'activate registry key
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\11.0\PowerPoint\Options", True)
            If regKey IsNot Nothing Then
                ver = Convert.ToDecimal(regKey.GetValue("SlideShowUseDirect3D", 0.0))
            End If
            If ver = 1 Then
                regKey.SetValue("SlideShowUseDirect3D", 0)
            End If
            If regKey IsNot Nothing Then regKey.Close()
            regKey = Nothing
        Catch ex As Exception

        End Try
        Try
            Mainscreen_tabcontrol.SelectTab("UserEntryTab")

        Catch ex As Exception
            ErrorHandler("LOD80")
            StatusCode_tb.Refresh()
        End Try

        '-----------------------------------------------------------------------------------------------
        ''02-11-2010 - Experiment with stream when NIC is unplugged 
        Try
            DisplayDnsAddresses()
        Catch ex As Exception
            ErrorHandler("LOD82")
            StatusCode_tb.Refresh()
        End Try
        Try
            ' The saved adapter index is applied to the list filled for adaptercombo. An index
            ' beyond the list, such as 3 when two adapters are listed, throws and falls back to
            ' the first entry.
            adaptercombo.SelectedIndex = sAdapterNumber
        Catch ex As Exception
            ErrorHandler("DNSAA")
            adaptercombo.SelectedIndex = 0
            StatusCode_tb.Refresh()
        End Try
        '-----------------------------------------------------------------------------------------------
        'Enumerate the devices and vryify which drop drown list indexs we found in the ini file
        Try

            ' These flags are reset to 0 before device handling, so only what happens in this load
            ' can mark a device as found.
            HasCorrectVideoinINI = 0 '1=yes, 0=no
            HasCorrectAudioinINI = 0 '1=yes, 0=no
            HasCorrectScreenCaptureINI = 0 '1=yes, 0=no
            ScreenCaptureEnabled = 1
        Catch ex As Exception
            ErrorHandler("LOD88")
            StatusCode_tb.Refresh()
        End Try
        Try
            ExternalCaptureDeviceisActivated = 0
        Catch ex As Exception
            ErrorHandler("LOD91")
            StatusCode_tb.Refresh()
        End Try

        'get devices
        Try
            ' With detection locked, no enumeration runs: each saved device name is added as the
            ' only entry of its list and selected at index 0, and all three Found flags are set to
            ' 1.
            If sLockDeviceDetection = 1 Then
                'insert the specific device into the relevant dropdown lists
                Try
                    FoundSavedVideoDevice = 1
                    FoundSavedAudioDevice = 1
                    FoundSavedExternalDevice = 1
                Catch ex As Exception

                End Try
                Try
                    ' Each Add and SelectedIndex step has its own Try and error code, so one bad
                    ' saved name does not stop the other lists from being filled.
                    cboAudioSource1.Items.Add(sAudioDevice)
                Catch ex As Exception
                    ErrorHandler("ADS01")
                End Try
                Try
                    cboVideoSource1.Items.Add(SVideoDevice)
                Catch ex As Exception
                    ErrorHandler("ADSV2")
                End Try

                Try
                    cboExternalCaptureDevices.Items.Add(sExternalDevice)
                    ExternalCaptureDeviceList.Items.Add(sExternalDevice)
                Catch ex As Exception
                    ErrorHandler("ADSC1")
                End Try
                Try
                    cboAudioInputPins.Items.Add(SAudioInputName)
                Catch ex As Exception
                    ErrorHandler("ADAI1")
                End Try

                Try
                    cboAudioSource1.SelectedIndex = 0
                Catch ex As Exception
                    ErrorHandler("ADSI2")
                End Try
                Try
                    ExternalCaptureDeviceList.SelectedIndex = 0
                Catch ex As Exception
                    ErrorHandler("ADSD3")
                End Try

                Try
                    cboVideoSource1.SelectedIndex = 0
                Catch ex As Exception
                    ErrorHandler("ADSVI")
                End Try
                Try
                    cboExternalCaptureDevices.SelectedIndex = 0
                Catch ex As Exception
                    ErrorHandler("ADCI1")
                End Try
                Try
                    cboAudioInputPins.SelectedIndex = 0
                Catch ex As Exception
                    ErrorHandler("ADIP1")
                End Try

            End If


        Catch ex As Exception
            'There are no items in the list. Run the device enumeration, and then save the settings
            ErrorHandler("LOD94")
            Devices()
        End Try


        Try
            ' Device discovery runs only when detection is unlocked, so the two branches are
            ' exclusive on the value of sLockDeviceDetection.
            If sLockDeviceDetection = 0 Then
                'run device discovery
                Devices()
            End If
        Catch ex As Exception
            ErrorHandler("LOD4A")
        End Try

        Try
            Isrecording = 0
        Catch ex As Exception
            ErrorHandler("ISR01")

        End Try
        '-----------------------------------------------------------------------------------------------------------------------
        'Load settings for mainscreen form
        Try
            ' Form-level settings load after the device lists are filled, so anything they select
            ' can refer to entries that now exist.
            LoadMainscreenFormSettings()
        Catch ex As Exception
            ErrorHandler("L2D12")
        End Try
        'Configure the FileSystemWatcher for uploads
        Try
            ' The upload watcher is pointed at the same stream folder as the preview lists. It is
            ' set again later without logging.
            UploadFileSystemWatcher.Path = SStreamFolder
        Catch ex As Exception
            ErrorHandler("UFP01")
        End Try

        Try
            CenterToParent()
        Catch ex As Exception
            ErrorHandler("L2D6")
            StatusCode_tb.Refresh()
        End Try

        Try
            r = 0.5
            EncoderisStopped = 0
            StatusCode = ""
            ' Capture and PowerPoint buttons start disabled; the profile and external-device steps
            ' below may enable some of them again.
            ScreenCapture_btn.Enabled = False
            CapExternal_btn.Enabled = False
            PowerPointMain_btn.Enabled = False
        Catch ex As Exception
            ErrorHandler("L2D18")
            StatusCode_tb.Refresh()
        End Try

        Try
            WaveExControl2.PlayVolume = CInt(65535)
        Catch ex As Exception
            ErrorHandler("WAVV1")
        End Try


        Try
            ' TimeValue returns a Date holding only the time of day, and CStr formats it in the
            ' current culture, so under en-US AddTime becomes "12:00:00 AM".
            AddTime = CStr(TimeValue("00:00:00"))

        Catch ex As Exception
            ErrorHandler("L2D20")
            StatusCode_tb.Refresh()
        End Try

        Try
            StopStreaming.Enabled = False
            PowerPointMain_btn.Enabled = False
        Catch ex As Exception
            ErrorHandler("L2D22")
            StatusCode_tb.Refresh()
        End Try

        '11-4-2012
        'Set base folder for filewatchers

        Try
            UploadFileSystemWatcher.Path = SStreamFolder
        Catch ex As Exception


        End Try
        'begin recording audio
        Try
            SpectrumViewCtrl1.ForeColor = System.Drawing.Color.Silver
            SpectrumViewCtrl2.ForeColor = System.Drawing.Color.Silver

            ' Spectrum views are only wired when audio previewing is enabled and the Expression
            ' mixer is not in use; both settings must be 0.
            If sDisableAudioPreviewing = 0 And sUseExpressionMixer = 0 Then
                Try
                    ' Both spectrum views share WaveExControl2 as their source, so they show the
                    ' same captured signal.
                    SpectrumViewCtrl1.Source = WaveExControl2
                    SpectrumViewCtrl2.Source = WaveExControl2
                Catch ex As Exception
                    ErrorHandler("L2D29")
                End Try
            End If
        Catch ex As Exception
            ErrorHandler("L2D30")
            StatusCode_tb.Refresh()
        End Try

        'RecordAudio

        Try
            If sDisableAudioPreviewing = 0 And sUseExpressionMixer = 0 Then
                ' Recording uses the audio device currently selected in cboAudioSource1, so it
                ' depends on the device lists filled earlier. Nothing is recorded if no entry is
                ' selected.
                AudioDevice1 = CStr(cboAudioSource1.SelectedItem)
                WaveExControl2.WaveInDevice = AudioDevice1
                WaveExControl2.Record("")
            End If
        Catch ex As Exception
            ErrorHandler("L2D32")
            StatusCode_tb.Refresh()
        End Try

        'Set push or pull based on what audience
        Try
            ' The same PushPull text is shown on both transport labels.
            TransportIdentifier.Text = PushPull
            TransportIdentifierRight_label.Text = PushPull
        Catch ex As Exception
            ErrorHandler("L2D34")
        End Try

        Try
            ' This relies on the dropdown order matching the array rows; for example, index 2
            ' gives VIDEO and index 17 gives ADESKTOP.
            ProfileFormat = WMEProfileArray(TargetAudienceDropList.SelectedIndex, 1)
        Catch ex As Exception
            ErrorHandler("L2D40")
            StatusCode_tb.Refresh()
        End Try
        Try
            '7-1-2011

            If ProfileFormat = "AUDIO" Or ProfileFormat = "ADESKTOP" Then ' there's more than audio going on here
                pic.BackgroundImage = ImageList1.Images(14)
                Panel_Preview.BackgroundImage = ImageList1.Images(14)
                Panel1.BackgroundImage = ImageList1.Images(14)
            Else
                '5-3-2011
                Devices_btn.Enabled = True
                ShowVideo.Enabled = True
                Config_btn.Enabled = True

            End If
        Catch ex As Exception
        End Try
        'PreloadPowerPoint
        Try

            If sPreloadPowerPoint = 1 Then
                ' IsBackground lets the process exit without waiting for the PowerPoint launch to
                ' finish, and the form keeps loading while the launch runs.
                PowerPointAppLaunchThread = New Threading.Thread(AddressOf PowerPointAppLaunch)
                PowerPointAppLaunchThread.IsBackground = True
                PowerPointAppLaunchThread.Priority = Threading.ThreadPriority.Normal
                PowerPointAppLaunchThread.Start()
            End If
        Catch ex As Exception
        End Try
        '-----------------------------------------------------------------------------------------------

        '18-5-2010 Code from server form

        '-----------------------------------------------------------------------------------------------------------------------------------------
        Try

        Catch ex As Exception
            ErrorHandler("L2D45")
        End Try
        Try
            If RunAsServerDynamic = 1 Then

            End If
        Catch ex As Exception
            ErrorHandler("L2D46")

        End Try
        Try
            CaptionerTextBox.ContextMenuStrip = CaptionerContextMenu_cm
            CaptionWebBrowser.ContextMenuStrip = CaptionBrowserContextMenuStrip
        Catch ex As Exception
        End Try
        Try
            GTrackBar1.Visible = True
        Catch ex As Exception
            ErrorHandler("GTR01")
        End Try
        ' InitializeEncoders runs before the capture device is enabled just below, which needs the
        ' encoders already set up.
        Try
            'end of recordaudio
            'EM1168 - 28-1-2016 - completely new encoding structure

            InitializeEncoders() 'initialize all encoders
        Catch ex As Exception

        End Try

        Try
            ' VIDEO, VDESKTOP and ADESKTOP all enable the capture device; AUDIO and any other
            ' value skip it.
            If ProfileFormat = "VIDEO" Then
                ExpressionEnableCaptureDevice()
            ElseIf ProfileFormat = "VDESKTOP" = True Or ProfileFormat = "ADESKTOP" = True Then
                ExpressionEnableCaptureDevice()
            End If
        Catch ex As Exception
            ErrorHandler("AUTP1")
        End Try

        Try
            If sEnableVideoInputSwitching = 1 Then
                videoinput1_btn.Enabled = True
                videoinput2_btn.Enabled = True
            End If
        Catch ex As Exception

        End Try

        Try
            ' Within this method the three Found flags are set to 1 only in the locked-detection
            ' branch. The external device is auto-activated only when that branch ran and
            ' auto-activation is on.
            If sAutoActivateExternalSource = 1 And FoundSavedVideoDevice = 1 And FoundSavedExternalDevice = 1 And FoundSavedAudioDevice = 1 Then 'do not enable this is first time mainscreen is loaded as device may not be found 
                'enable external device encoding
                ExpressionEnableExternalDevicePreview()
                ExternalCaptureDeviceisActivated = 1
                ActivateExternalDevice_btn.Enabled = False
                CloseExternalDevice_btn.Enabled = True
                btnsnapshot.Enabled = True
                CapExternal_btn.Enabled = True
                Config_btn.Enabled = True

            End If
        Catch ex As Exception
            ErrorHandler("AUEP1")
        End Try
        Try
            ' When auto-activation is off, the close button is disabled so the user first has to
            ' activate a device.
            If sAutoActivateExternalSource = 0 Then
                CloseExternalDevice_btn.Enabled = False
            End If
        Catch ex As Exception
        End Try
        Try
            ' A non-empty caption URL replaces the caption text box with the browser, moved into
            ' the box's area.
            If sWebCaptionURL <> "" Then
                CaptionerTextBox.Visible = False
                CaptionWebBrowser.Left = 3
                CaptionWebBrowser.Top = 96
                CaptionWebBrowser.Height = 480
                Dim node As System.Uri
                If sWebCaptionURL.Contains("http:") = False And sWebCaptionURL.Contains("https:") = False Then
                    node = New System.Uri("http://" + sWebCaptionURL)
                    CaptionWebBrowser.Url = node
                    CaptionWebBrowser.Navigate(node)
                    CaptionBrowserURLBox_tbox.Text = node.ToString
                Else
                    node = New System.Uri(sWebCaptionURL)
                    CaptionWebBrowser.Url = node
                    CaptionWebBrowser.Navigate(node)
                    CaptionBrowserURLBox_tbox.Text = node.ToString
                End If
            End If

        Catch ex As Exception
            ErrorHandler("LCB01")

        End Try

        Try

        Catch ex As Exception
            ErrorHandler("L2D47")
        End Try
        Try

        Catch ex As Exception
        End Try


        Try
            StreamingStatus.ForeColor = Color.Black
            ' The status text offers webcasting only when LiveWebcast is 1.
            If LiveWebcast = 1 Then
                StreamingStatus.Text = "Ready to Record/Webcast"
            Else
                StreamingStatus.Text = "Ready to Record"
            End If

        Catch ex As Exception

        End Try
        Try

        Catch ex As Exception
        End Try
        'sync the load completion variable so that event handlers can be executed
        Try
            ' Set only after all controls, devices and encoders are prepared, so handlers that
            ' test this flag start reacting only from here on.
            AppLoadProcessComplete = True
        Catch ex As Exception
        End Try

        'Enable Script Error Suppression here for stats pages
        '18-11-2009
        Try

            ' Suppression is turned on only now, after the load-time setup of these browsers, so
            ' later statistics and chat pages do not show script error dialogs.
            WebBrowser1.ScriptErrorsSuppressed = True
            ChatBrowser.ScriptErrorsSuppressed = True
        Catch ex As Exception
        End Try
        'Redraw
        Try

            Splash.Visible = False
            ' The form is made visible while fully transparent, and Delay gives it time to paint
            ' before it is made opaque in the next step.
            Me.Opacity = 0
            Me.Visible = True
            Delay(1)

        Catch ex As Exception
        End Try
        Try
            ' WinForms treats any opacity above 1 as fully opaque, so 100 shows the form
            ' completely.
            Me.Opacity = 100
        Catch ex As Exception
            ErrorHandler("MESHW")
        End Try

        '-----------------------------------------------------------------------------------------------------
    End Sub

End Class
