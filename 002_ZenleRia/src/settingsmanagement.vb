''' <summary>
''' Keeps the program's settings as public module fields with defaults, and moves them between those
''' fields, two XML files under ZenleRiaSettingsPath, profile files and the Mainscreen form. The
''' save routines copy the old file into SettingsBackup, then write one element per field inside a
''' Settings node. The load routines read the same element names back in several separate passes, so
''' a failing pass leaves the others working. Four passwords pass through XOREncryption with CodeKey
''' before the server file is written, and through XORDecryption after it is read.
''' LoadMainscreenFormSettings copies fields into the form, so it shows file values only after the
''' loads have run.
''' </summary>
Module settingsmanagement

    ''' <summary>
    ''' Writer used by SaveUserProfie. It lives at module scope, is replaced on each call and is
    ''' closed at the end of a write that completes.
    ''' </summary>
    Public SaveUserProfie_file As IO.StreamWriter
    'Main user settings variables
    Public SExternalVideoWindow As Integer = 0
    Public SStreamFolder As String = "c:\streams\"
    Public SAdapterNumber As Integer = 0
    ''' <summary>
    ''' LoadMainscreenFormSettings tests this against "Push" exactly, so any other text, such as
    ''' "push" or an empty string, ends up as Pull. LoadUserProfile copies it into PushPull only
    ''' when a profile marks a live webcast.
    ''' </summary>
    Public SPushPull As String = "Push"
    Public SFTPServer As String = "0.0.0.0"
    Public SUserName As String = "Required"
    Public SPushServer As String = "http://www.required.com:80"
    ''' <summary>
    ''' LoadMainscreenFormSettings copies this into StreamPort and puts the next number into
    ''' StreamPortSecond, so the default 1079 gives 1079 and 1080. In serversettings.xml the tag is
    ''' SStreamport with a lowercase p, and the load Case uses that same spelling.
    ''' </summary>
    Public SStreamPort As Integer = 1079
    Public SPostDeliverSilverlightProgressive As Integer = 0
    ''' <summary>
    ''' Both device name fields go through a swap of ® to ~ in SaveXMLSettingsUser and back again in
    ''' LoadXMLSettingsUser, because the user file is written with ASCII encoding.
    ''' </summary>
    Public SVideoDevice As String = ""
    Public SAudioDevice As String = ""
    Public SDesktopCaptureDevice As String = "Expression"
    Public SExternalDevice As String = "This Computer"
    Public SCustomVideoInput As Integer = 0
    Public SBitmapWidth As Integer = 640
    Public SPresenterName As String = "Required"
    Public SWebcastTitle As String = "Required"
    Public SRemoteServerIP As String = "0.0.0.0"
    Public SRemoteServerPort As Integer = 443
    Public SByPassDevicePort As Integer = 0
    Public SLockDeviceDetection As Integer = 0
    Public SLiveWebcast As Integer = 0
    Public SUseXArchiver As Integer = 0
    Public SEncoderExclusiveMode As Integer = 1
    Public SAutoExternalCapture As Integer = 0
    Public SPostStreamingPrefix As String = "mms://www.yourmediaserver.com/"
    Public SLiveSmoothStreamingPrefix As String = "http://www.yourlssserver.com/"
    Public SFlashServerPrefix As String = "stream_001.mp4"
    Public SSendEmail As Integer = 0
    Public SWebRoot As String = "http://www.yourwebserver.com/"
    Public SPublishingPointSecurity As Integer = 0
    Public SPublishingPointName As String = "Required"
    Public SPublishingPointUserName As String = "Required"
    Public SPublishingPointPassword As String = "Required"
    Public SPublishingPointSite As String = "Required"
    Public SPublishingPointRealm As String = "Required"
    Public SPublishingPointFlags As Integer = 2
    Public SStreamPrefix As String = ""
    ''' <summary>
    ''' The only Double setting. It is written with CStr and read with CDbl, and both follow the
    ''' current culture, so 0.5 is stored as "0.5" or "0,5" depending on the machine and reads back
    ''' the same on that machine.
    ''' </summary>
    Public SInputVolumeLevel As Double = 0.5
    Public SWebcastFromShareFolder As Integer = 0
    Public SUseMulticast As Integer = 0
    Public SAutoCaptionOn As Integer = 0
    ''' <summary>
    ''' Comma-separated text that is stored and restored exactly as is. The load Catch for this
    ''' element puts back this same "0,0,15" value.
    ''' </summary>
    Public SCustomVideoFormat As String = "0,0,15"
    Public SAuthenticateViewer As Integer = 0
    Public SRemoteFolder As String = "Required"
    Public SPresenterEmail As String = "user@required.com"
    Public SEmailLink As String = "@company.com"
    Public SAudioInputName As String = "Microphone"
    Public SStreamSubFolder As String = ""
    Public SPresentationType As Integer = 0

    ''' <summary>
    ''' Written both to usersettings.xml and to profile files. LoadUserProfile uses the profile copy
    ''' only to pick a matching TargetAudienceDropList entry, and never assigns this field.
    ''' </summary>
    Public SProfileNameWME As String = "VIDEO-256k.wme"
    Public SAutoLoadPTZ As Integer = 0
    Public SQuitAfterStream As Integer = 0
    Public SDisableAudioPreviewing As Integer = 0
    Public SFTPServerPort As Integer = 21
    Public SFTPUseSubDirectory As Integer = 0
    Public SFTPSubDirectory As String = "Required"
    Public SUseFTPDelivery As Integer = 1
    Public SExpressionProInstalled As Integer = 0
    Public SLockStreamPrefix As Integer = 0
    Public SUseProgressiveDelivery As Integer = 0
    Public SEnableVideoInputSwitching As Integer = 0
    Public SCustomVideoInputSecond As Integer = 1
    Public SUseExpressionMixer As Integer = 0
    Public SAudioInputLine As Integer = 0 '0=input, 1=line
    Public SStretchVideo As Integer = 0
    Public SDeinterlace As Integer = 0
    Public SDeinterlaceMode As Integer = 0
    Public SUseSMTP As Integer = 0
    ''' <summary>
    ''' The SMTP fields, together with the FTP, WMS and chat fields below, are persisted in
    ''' serversettings.xml, not in usersettings.xml.
    ''' </summary>
    Public SMTPServer As String = "mail.company.com"
    Public SLocalAdminEmail As String = "user@required.com"
    Public SMTPUsername As String = "required"
    Public SMTPPassword As String = "required"
    Public SSMTPUseTLS As Integer = 0
    Public SRunAsServer As Integer = 0
    Public SChatURL As String = "http://www.yourchatlink.com"
    Public SChatType As String = "ASP"
    Public SPNGImageSave As Integer = 0
    Public SSaveLog As Integer = 0
    Public SPreloadPowerPoint As Integer = 0
    Public SVerifySlideTransfers As Integer = 0
    Public SWebCaptionURL As String = ""
    Public SUseWebCaptionURLinPlayers As Integer = 0
    Public SFTPUsername As String = "Required"
    ''' <summary>
    ''' One of four passwords, with SWMSPassword, SXarchiverPassword and SMTPPassword.
    ''' SaveXMLSettingsServer replaces each one with its XOREncryption result before writing, and
    ''' LoadXMLSettingsServer replaces it with its XORDecryption result after reading.
    ''' </summary>
    Public SFTPPassword As String = "Required"
    Public SWMSRealm As String = "Realm"
    Public SWMSSite As String = "Site"
    Public SWMSUsername As String = "Required"
    Public SWMSPassword As String = "Required"
    ''' <summary>
    ''' Held as text, and saved and loaded with no numeric conversion, so whatever string it holds
    ''' round-trips unchanged.
    ''' </summary>
    Public SWMSFlags As String = "2"
    Public SXarchiverPassword As String = "Required"
    Public SUseZenleRiaService As Integer = 0
    Public SZenleRiaServiceAddress As String = "0.0.0.0"
    Public SSilverlightSkin As String = "000000"
    Public SSuppressSlideTiming As Integer = 0
    Public SBypassLiveWVXUploading As Integer = 0
    Public SUseCustomizedPlayerFiles As Integer = 0
    ''' <summary>
    ''' In the user file this is stored under the tag SEnabledSilverightButtons, and both the writer
    ''' and the load Case use that spelling. Renaming only one side would leave the value at its
    ''' default on every load.
    ''' </summary>
    Public SEnabledSilverlightButtons As Integer = 1 '0 = BOTH, 1=Bottom, 2=Top
    Public SEnableCustomStartSlide As Integer = 0
    ''' <summary>
    ''' Scratch value holding each XOREncryption or XORDecryption result just before it is copied
    ''' back into its password field. Both server routines share it, so it is only meaningful right
    ''' after it is assigned.
    ''' </summary>
    Public TempEncryptString As String = ""
    Public SGenerateMP3 As Integer = 0
    Public SAutoPrepVdesktop As Integer = 1
    Public SProvideHeartbeat As Integer = 0
    Public SBypassExpressionProCheck As Integer = 0
    Public SUseCustomFiles As Integer = 0
    ''' <summary>
    ''' STraceDebug and STraceRuntime are reset to 0 on load both by their own Catch blocks and by
    ''' the Catch of the whole pass that reads them.
    ''' </summary>
    Public STraceDebug As Integer = 0
    Public STraceRuntime As Integer = 0
    Public SAutoActivateExternalSource As Integer = 0
    Public SSMTPPort As Integer = 25

    'Save UserSettings subroutine to create the usersettings.xml file
    Public Sub SaveXMLSettingsUser()
        ' Holds the backup file name built from the current time.
        Dim backupfile As String

        'Backup existing settings file to the backup directory
        Try
            ' Date.Now.ToString follows the current culture's date and time format, which often
            ' contains "/" and ":". Neither is allowed in a Windows file name, so both become "-",
            ' giving a name like "day-month-year hour-minute-second usersettings.xml". Separators
            ' other than these two pass through unchanged.
            backupfile = Date.Now.ToString()
            backupfile = backupfile.Replace("/", "-")
            backupfile = backupfile.Replace(":", "-")
            ' File.Copy without overwrite throws if a backup with the same name exists (two saves
            ' within the same second), if SettingsBackup does not exist, or if there is no
            ' usersettings.xml yet. The empty Catch swallows all of these, so the save goes on
            ' without a backup.
            System.IO.File.Copy(ZenleRiaSettingsPath + "usersettings.xml", ZenleRiaSettingsPath + "SettingsBackup\" + backupfile + " usersettings.xml")
            backupfile = Nothing
        Catch ex As Exception
        End Try

        'Delete settings file for new creation
        Try
            ' A failed delete, for example because the file does not exist, is ignored. The
            ' StreamWriter below opens with append set to False, which truncates any file still
            ' there.
            System.IO.File.Delete(ZenleRiaSettingsPath + "usersettings.xml")
        Catch ex As Exception
        End Try


        ' Each device name is patched in its own inner Try, reporting SML6E or SML6D, so a failure
        ' on the audio name still lets the video name be patched.
        Try
            Try
                'Patch to prevent errors with saved files that might contain odd characters - SAudioDevice
                If SAudioDevice.Contains("®") = True Then
                    sBadChar = "®"
                    ' sBadChar holds a single character, so this loop runs exactly once, and
                    ' Replace changes every occurrence of it in the name in that one call.
                    For i = 1 To Len(sBadChar)
                        Temp = Mid$(sBadChar, i, 1)
                        SAudioDevice = Replace(SAudioDevice, Temp, "~")
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("SML6E")
            End Try

            Try
                'Patch to prevent errors with saved files that might contain odd characters - SVideoDevice
                If SVideoDevice.Contains("®") = True Then
                    sBadChar = "®"
                    For i = 1 To Len(sBadChar)
                        Temp = Mid$(sBadChar, i, 1)
                        SVideoDevice = Replace(SVideoDevice, Temp, "~")
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("SML6D")
            End Try
        Catch ex As Exception
        End Try


        Try

            ' Append False creates or truncates the file. ASCII encoding is the reason for the ®
            ' swap above. The writer is stored in the module-level SettingsOutputFileName, which
            ' the error path below also closes.
            SettingsOutputFileName = New IO.StreamWriter(ZenleRiaSettingsPath + "usersettings.xml", False, System.Text.Encoding.ASCII)

            'USER SETTINGS
            SettingsOutputFileName.WriteLine("<UserSettings>")
            SettingsOutputFileName.WriteLine("<Settings>")

            ' Each tag name must equal a Case label in LoadXMLSettingsUser exactly. Element order
            ' does not matter, because every load pass scans all elements under Settings.
            SettingsOutputFileName.WriteLine("<SUserName>" + SUserName + "</SUserName>")
            SettingsOutputFileName.WriteLine("<SPresenterName>" + SPresenterName + "</SPresenterName>")
            SettingsOutputFileName.WriteLine("<SPresenterEmail>" + SPresenterEmail + "</SPresenterEmail>")
            SettingsOutputFileName.WriteLine("<SWebcastTitle>" + SWebcastTitle + "</SWebcastTitle>")
            SettingsOutputFileName.WriteLine("<SRemoteFolder>" + SRemoteFolder + "</SRemoteFolder>")
            ' CStr on an Integer gives plain digits, such as 0 giving "0", which the loader turns
            ' back into a number by implicit conversion.
            SettingsOutputFileName.WriteLine("<SAdapterNumber>" + CStr(SAdapterNumber) + "</SAdapterNumber>")
            SettingsOutputFileName.WriteLine("<SVideoDevice>" + SVideoDevice + "</SVideoDevice>")
            SettingsOutputFileName.WriteLine("<SAudioDevice>" + SAudioDevice + "</SAudioDevice>")
            SettingsOutputFileName.WriteLine("<SAudioInputName>" + SAudioInputName + "</SAudioInputName>")
            SettingsOutputFileName.WriteLine("<SExternalDevice>" + SExternalDevice + "</SExternalDevice>")
            SettingsOutputFileName.WriteLine("<SDesktopCaptureDevice>" + SDesktopCaptureDevice + "</SDesktopCaptureDevice>")
            SettingsOutputFileName.WriteLine("<SCustomVideoInput>" + CStr(SCustomVideoInput) + "</SCustomVideoInput>")
            SettingsOutputFileName.WriteLine("<SDeinterlace>" + CStr(SDeinterlace) + "</SDeinterlace>")
            SettingsOutputFileName.WriteLine("<SDeinterlaceMode>" + CStr(SDeinterlaceMode) + "</SDeinterlaceMode>")
            SettingsOutputFileName.WriteLine("<SAutoActivateExternalSource>" + CStr(SAutoActivateExternalSource) + "</SAutoActivateExternalSource>")
            ' CStr uses the current culture's decimal separator, which matches the CDbl used when
            ' reading on the same machine.
            SettingsOutputFileName.WriteLine("<SInputVolumeLevel>" + CStr(SInputVolumeLevel) + "</SInputVolumeLevel>")
            SettingsOutputFileName.WriteLine("<SProfileNameWME>" + SProfileNameWME + "</SProfileNameWME>")
            SettingsOutputFileName.WriteLine("<SStreamFolder>" + SStreamFolder + "</SStreamFolder>")
            SettingsOutputFileName.WriteLine("<SLiveWebcast>" + CStr(SLiveWebcast) + "</SLiveWebcast>")
            SettingsOutputFileName.WriteLine("<SEncoderExclusiveMode>" + CStr(SEncoderExclusiveMode) + "</SEncoderExclusiveMode>")
            SettingsOutputFileName.WriteLine("<SDisableAudioPreviewing>" + CStr(SDisableAudioPreviewing) + "</SDisableAudioPreviewing>")
            SettingsOutputFileName.WriteLine("<SLockDeviceDetection>" + CStr(SLockDeviceDetection) + "</SLockDeviceDetection>")
            SettingsOutputFileName.WriteLine("<SPreloadPowerPoint>" + CStr(SPreloadPowerPoint) + "</SPreloadPowerPoint>")
            SettingsOutputFileName.WriteLine("<SRunAsServer>" + CStr(SRunAsServer) + "</SRunAsServer>")
            SettingsOutputFileName.WriteLine("<SPNGImageSave>" + CStr(SPNGImageSave) + "</SPNGImageSave>")
            SettingsOutputFileName.WriteLine("<SSaveLog>" + CStr(SSaveLog) + "</SSaveLog>")
            SettingsOutputFileName.WriteLine("<SSilverlightSkin>" + SSilverlightSkin + "</SSilverlightSkin>")
            ' The tag spelling here is the one the load Case checks for. It differs from the field
            ' name, and the two must be changed together.
            SettingsOutputFileName.WriteLine("<SEnabledSilverightButtons>" + CStr(SEnabledSilverlightButtons) + "</SEnabledSilverightButtons>")
            SettingsOutputFileName.WriteLine("<SSuppressSlideTiming>" + CStr(SSuppressSlideTiming) + "</SSuppressSlideTiming>")
            SettingsOutputFileName.WriteLine("<SBypassLiveWVXUploading>" + CStr(SBypassLiveWVXUploading) + "</SBypassLiveWVXUploading>")
            SettingsOutputFileName.WriteLine("<SUseCustomizedPlayerFiles>" + CStr(SUseCustomizedPlayerFiles) + "</SUseCustomizedPlayerFiles>")
            SettingsOutputFileName.WriteLine("<SVerifySlideTransfers>" + CStr(SVerifySlideTransfers) + "</SVerifySlideTransfers>")
            SettingsOutputFileName.WriteLine("<SBypassExpressionProCheck>" + CStr(SBypassExpressionProCheck) + "</SBypassExpressionProCheck>")
            SettingsOutputFileName.WriteLine("<SProvideHeartbeat>" + CStr(SProvideHeartbeat) + "</SProvideHeartbeat>")
            SettingsOutputFileName.WriteLine("<SUseCustomFiles>" + CStr(SUseCustomFiles) + "</SUseCustomFiles>")
            SettingsOutputFileName.WriteLine("<STraceDebug>" + CStr(STraceDebug) + "</STraceDebug>")
            SettingsOutputFileName.WriteLine("<STraceRuntime>" + CStr(STraceRuntime) + "</STraceRuntime>")
            SettingsOutputFileName.WriteLine("<SGenerateMP3>" + CStr(SGenerateMP3) + "</SGenerateMP3>")
            SettingsOutputFileName.WriteLine("<SAutoPrepVdesktop>" + CStr(SAutoPrepVdesktop) + "</SAutoPrepVdesktop>")
            SettingsOutputFileName.WriteLine("<SExpressionProInstalled>" + CStr(SExpressionProInstalled) + "</SExpressionProInstalled>")
            SettingsOutputFileName.WriteLine("<SEnableCustomStartSlide>" + CStr(SEnableCustomStartSlide) + "</SEnableCustomStartSlide>")
            SettingsOutputFileName.WriteLine("<SWebCaptionURL>" + SWebCaptionURL + "</SWebCaptionURL>")
            SettingsOutputFileName.WriteLine("<SUseWebCaptionURLinPlayers>" + CStr(SUseWebCaptionURLinPlayers) + "</SUseWebCaptionURLinPlayers>")
            SettingsOutputFileName.WriteLine("<SExternalVideoWindow>" + CStr(SExternalVideoWindow) + "</SExternalVideoWindow>")
            SettingsOutputFileName.WriteLine("<SEnableVideoInputSwitching>" + CStr(SEnableVideoInputSwitching) + "</SEnableVideoInputSwitching>")
            SettingsOutputFileName.WriteLine("<SCustomVideoInputSecond>" + CStr(SCustomVideoInputSecond) + "</SCustomVideoInputSecond>")
            SettingsOutputFileName.WriteLine("<SUseExpressionMixer>" + CStr(SUseExpressionMixer) + "</SUseExpressionMixer>")
            SettingsOutputFileName.WriteLine("<SAudioInputLine>" + CStr(SAudioInputLine) + "</SAudioInputLine>")
            SettingsOutputFileName.WriteLine("<SStretchVideo>" + CStr(SStretchVideo) + "</SStretchVideo>")
            SettingsOutputFileName.WriteLine("<SAutoCaptionOn>" + CStr(SAutoCaptionOn) + "</SAutoCaptionOn>")
            ' The last field in the file. New user settings go before the closing Settings tag and
            ' also need a matching Case in one of the load passes.
            SettingsOutputFileName.WriteLine("<SCustomVideoFormat>" + SCustomVideoFormat + "</SCustomVideoFormat>")

            SettingsOutputFileName.WriteLine("</Settings>")
            SettingsOutputFileName.WriteLine("</UserSettings>")

            ' Close flushes the buffered text to disk. Without it the file could be left empty or
            ' cut short.
            SettingsOutputFileName.Close()

        Catch ex As Exception
            ' Any failure while creating or writing the file ends up here with code SML55. The
            ' message shown to the user names missing administrator rights as the cause.
            ErrorHandler("SML55")
            SettingsOutputFileName.Close()

            Try
                ' FormResponse is set to -9999 first so the wait below cannot end on an old value.
                ' The loop only ends when FormResponse becomes 1, and it calls Mainscreen.Update
                ' and Sleep(1) between checks so the form keeps repainting.
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "Unable  to save settings. User is not an administrator!", 0, 1)
                Do While FormResponse <> 1
                    Mainscreen.Update()
                    Sleep(1)
                Loop
                ' Leaving here skips clearing SettingsOutputFileName below.
                Exit Sub
            Catch ex2 As Exception
            End Try

        End Try

        Try
            ' Drops the module-level writer reference once the file has been written and closed.
            SettingsOutputFileName = Nothing
        Catch ex As Exception
        End Try

    End Sub


    'SaveServerSettings subroutine to create the serversettings.xml file
    Public Sub SaveXMLSettingsServer()
        ' Same backup scheme as SaveXMLSettingsUser, but for the server file.
        Dim backupfile As String

        'Backup existing settings file to the backup directory
        Try
            Try
                backupfile = Date.Now.ToString()
                backupfile = backupfile.Replace("/", "-")
                backupfile = backupfile.Replace(":", "-")
                ' The " serversettings.xml" suffix keeps server backups apart from user backups in
                ' the same SettingsBackup folder. It fails silently in the same cases, such as a
                ' missing folder or two saves within the same second.
                System.IO.File.Copy(ZenleRiaSettingsPath + "serversettings.xml", ZenleRiaSettingsPath + "SettingsBackup\" + backupfile + " serversettings.xml")
                backupfile = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try

        ' Encryption runs before the old file is deleted and the new one written, and it replaces
        ' the field values in place. Each password has its own Try (OCRP1 to OCRP4), so a failure
        ' on one leaves that field unchanged while the others are still processed.
        Try
            'Encrypt passwords for XML Saving
            Try
                ' CodeKey is also the key LoadXMLSettingsServer passes to XORDecryption. The two
                ' must match for the loaded passwords to come back as they were entered.
                TempEncryptString = XOREncryption(CodeKey, SFTPPassword)
                SFTPPassword = TempEncryptString
            Catch ex As Exception
                ErrorHandler("OCRP1")
            End Try
            Try
                TempEncryptString = XOREncryption(CodeKey, SWMSPassword)
                SWMSPassword = TempEncryptString
            Catch ex As Exception
                ErrorHandler("OCRP2")
            End Try
            Try
                TempEncryptString = XOREncryption(CodeKey, SXarchiverPassword)
                SXarchiverPassword = TempEncryptString
            Catch ex As Exception
                ErrorHandler("OCRP3")
            End Try
            Try
                TempEncryptString = XOREncryption(CodeKey, SMTPPassword)
                SMTPPassword = TempEncryptString
            Catch ex As Exception
                ErrorHandler("OCRP4")
            End Try

            ' A failed delete is reported as SSL01 but does not stop the write, since the writer
            ' below truncates the file anyway.
            Try
                System.IO.File.Delete(ZenleRiaSettingsPath + "serversettings.xml")
            Catch ex As Exception
                ErrorHandler("SSL01")
            End Try
        Catch ex As Exception
            ErrorHandler("SSLS1")
        End Try

        Try
            ' Also written in ASCII. Unlike the user file, no characters in these fields are
            ' swapped before writing.
            ServerSettingsOutputFileName = New IO.StreamWriter(ZenleRiaSettingsPath + "serversettings.xml", False, System.Text.Encoding.ASCII)
            ' The root ServerSettings with its Settings child matches the
            ' SelectSingleNode("Settings") call in LoadXMLSettingsServer.
            ServerSettingsOutputFileName.WriteLine("<ServerSettings>")
            ServerSettingsOutputFileName.WriteLine("<Settings>")

            'SERVER SETTINGS
            ServerSettingsOutputFileName.WriteLine("<SPushPull>" + SPushPull + "</SPushPull>")
            ServerSettingsOutputFileName.WriteLine("<SFTPServer>" + SFTPServer + "</SFTPServer>")
            ServerSettingsOutputFileName.WriteLine("<SFTPServerPort>" + CStr(SFTPServerPort) + "</SFTPServerPort>")
            ServerSettingsOutputFileName.WriteLine("<SAutoExternalCapture>" + CStr(SAutoExternalCapture) + "</SAutoExternalCapture>")

            ServerSettingsOutputFileName.WriteLine("<SPushServer>" + SPushServer + "</SPushServer>")
            ServerSettingsOutputFileName.WriteLine("<SBitmapWidth>" + CStr(SBitmapWidth) + "</SBitmapWidth>")
            ' The lowercase p in SStreamport is the spelling the load Case checks for.
            ServerSettingsOutputFileName.WriteLine("<SStreamport>" + CStr(SStreamPort) + "</SStreamport>")
            ServerSettingsOutputFileName.WriteLine("<SSendEmail>" + CStr(SSendEmail) + "</SSendEmail>")
            ServerSettingsOutputFileName.WriteLine("<SWebRoot>" + SWebRoot + "</SWebRoot>")
            ServerSettingsOutputFileName.WriteLine("<SPostStreamingPrefix>" + SPostStreamingPrefix + "</SPostStreamingPrefix>")
            ServerSettingsOutputFileName.WriteLine("<SStreamPrefix>" + SStreamPrefix + "</SStreamPrefix>")
            ServerSettingsOutputFileName.WriteLine("<SLiveSmoothStreamingPrefix>" + SLiveSmoothStreamingPrefix + "</SLiveSmoothStreamingPrefix>")

            ServerSettingsOutputFileName.WriteLine("<SFTPUsername>" + SFTPUsername + "</SFTPUsername>")
            ' At this point SFTPPassword holds the XOREncryption result from the step above, so
            ' the file receives that text rather than the password as typed. The same holds for
            ' the other three password elements.
            ServerSettingsOutputFileName.WriteLine("<SFTPPassword>" + SFTPPassword + "</SFTPPassword>")
            ServerSettingsOutputFileName.WriteLine("<SFTPUseSubDirectory>" + CStr(SFTPUseSubDirectory) + "</SFTPUseSubDirectory>")
            ServerSettingsOutputFileName.WriteLine("<SFTPSubDirectory>" + SFTPSubDirectory + "</SFTPSubDirectory>")

            ServerSettingsOutputFileName.WriteLine("<SWMSRealm>" + SWMSRealm + "</SWMSRealm>")
            ServerSettingsOutputFileName.WriteLine("<SWMSSite>" + SWMSSite + "</SWMSSite>")
            ServerSettingsOutputFileName.WriteLine("<SWMSUsername>" + SWMSUsername + "</SWMSUsername>")
            ServerSettingsOutputFileName.WriteLine("<SWMSPassword>" + SWMSPassword + "</SWMSPassword>")
            ' Written as stored, without CStr, because this flags field is already a string.
            ServerSettingsOutputFileName.WriteLine("<SWMSFlags>" + SWMSFlags + "</SWMSFlags>")
            ServerSettingsOutputFileName.WriteLine("<SXarchiverPassword>" + SXarchiverPassword + "</SXarchiverPassword>")
            ServerSettingsOutputFileName.WriteLine("<SUseSMTP>" + CStr(SUseSMTP) + "</SUseSMTP>")
            ServerSettingsOutputFileName.WriteLine("<SMTPServer>" + SMTPServer + "</SMTPServer>")
            ServerSettingsOutputFileName.WriteLine("<SMTPUsername>" + SMTPUsername + "</SMTPUsername>")
            ServerSettingsOutputFileName.WriteLine("<SMTPPassword>" + SMTPPassword + "</SMTPPassword>")
            ServerSettingsOutputFileName.WriteLine("<SLocalAdminEmail>" + SLocalAdminEmail + "</SLocalAdminEmail>")
            ServerSettingsOutputFileName.WriteLine("<SChatType>" + SChatType + "</SChatType>")
            ServerSettingsOutputFileName.WriteLine("<SChatURL>" + SChatURL + "</SChatURL>")
            ServerSettingsOutputFileName.WriteLine("<SFlashServerPrefix>" + SFlashServerPrefix + "</SFlashServerPrefix>")
            ServerSettingsOutputFileName.WriteLine("<SUseFTPDelivery>" + CStr(SUseFTPDelivery) + "</SUseFTPDelivery>")
            ServerSettingsOutputFileName.WriteLine("<SLockStreamPrefix>" + CStr(SLockStreamPrefix) + "</SLockStreamPrefix>")
            ServerSettingsOutputFileName.WriteLine("<SUseZenleRiaService>" + CStr(SUseZenleRiaService) + "</SUseZenleRiaService>")
            ServerSettingsOutputFileName.WriteLine("<SZenleRiaServiceAddress>" + SZenleRiaServiceAddress + "</SZenleRiaServiceAddress>")
            ServerSettingsOutputFileName.WriteLine("<SUseProgressiveDelivery>" + CStr(SUseProgressiveDelivery) + "</SUseProgressiveDelivery>")
            ServerSettingsOutputFileName.WriteLine("<SSMTPPort>" + CStr(SSMTPPort) + "</SSMTPPort>")
            ServerSettingsOutputFileName.WriteLine("<SSMTPUseTLS>" + CStr(SSMTPUseTLS) + "</SSMTPUseTLS>")
            ServerSettingsOutputFileName.WriteLine("<SWebcastFromShareFolder>" + CStr(SWebcastFromShareFolder) + "</SWebcastFromShareFolder>")
            ' The last server field. New ones go before the closing tags and need a Case in one of
            ' LoadXMLSettingsServer's passes.
            ServerSettingsOutputFileName.WriteLine("<SUseMulticast>" + CStr(SUseMulticast) + "</SUseMulticast>")


            ServerSettingsOutputFileName.WriteLine("</Settings>")
            ServerSettingsOutputFileName.WriteLine("</ServerSettings>")

            ' Flushes and releases the file so that a later load or backup copy can open it.
            ServerSettingsOutputFileName.Close()

        Catch ex As Exception
            ' Write failures report SLL67, then show the same blocking message and wait as the
            ' user save does.
            ErrorHandler("SLL67")
            ServerSettingsOutputFileName.Close()

            Try

                ' The wait ends only when FormResponse becomes 1, with the form repainted between
                ' checks.
                FormResponse = -9999
                OpenMessageBox("Mainscreen", "", "Unable  to save settings. User is not an Administrator!", 0, 1)
                Do While FormResponse <> 1
                    Mainscreen.Update()
                    Sleep(1)
                Loop
                Exit Sub
            Catch ex2 As Exception
            End Try

        End Try

        Try
            ' Clears the module-level writer after a save that completed. This step is skipped
            ' after the error message path.
            ServerSettingsOutputFileName = Nothing
        Catch ex As Exception
        End Try

    End Sub


    'LoadXMLSettingsUser Subroutine to read in the values from the usersettings.xml file
    Public Sub LoadXMLSettingsUser()
        ' The document and node are kept for the whole method. The reader is rebuilt for each
        ' pass.
        Dim xmlFile As System.Xml.XmlDocument
        Dim xmlNode As System.Xml.XmlNode
        Dim xmlReader As System.Xml.XmlNodeReader

        Try
            'Load the XML File
            xmlFile = New System.Xml.XmlDocument()
            ' With XmlResolver set to Nothing, Load does not fetch external DTDs or entities named
            ' in the file.
            xmlFile.XmlResolver = Nothing
            ' If the file is missing or not well formed, Load throws and the outer Catch reports
            ' SURA3. No pass runs, and every field keeps the value it had.
            xmlFile.Load(ZenleRiaSettingsPath + "usersettings.xml")

            ' Selects the Settings child of the root by name. Each pass reads from this node, so a
            ' file without it gives no values.
            xmlNode = xmlFile.DocumentElement.SelectSingleNode("Settings")

            '########################## FIRST SET OF SETTINGS ##########################
            Try
                ' Each pass creates a fresh XmlNodeReader at the Settings node and walks every
                ' element below it, acting only on the names in its own Select Case. An exception
                ' that escapes one pass therefore loses only the rest of that pass.
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    ' Read moves through the subtree in document order. ReadString consumes the
                    ' element's text and leaves the reader on the end tag, so the next Read
                    ' continues after that element.
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SUserName"
                                    Try
                                        ' Strings are taken as they are. An empty element gives an
                                        ' empty string, not the default.
                                        SUserName = xmlReader.ReadString
                                    Catch ex As Exception
                                        ' A failed read puts back the same "Required" value the
                                        ' field starts with.
                                        SUserName = "Required"
                                        ErrorHandler("SUR1")
                                    End Try
                            End Select
                        End If
                    Loop
                End With
            Catch ex As Exception
                ErrorHandler("SRR1")
            End Try

            '########################## SECOND SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SPresenterName"
                                    Try
                                        SPresenterName = xmlReader.ReadString
                                    Catch ex As Exception
                                        SPresenterName = "Required"
                                        ErrorHandler("SUR3")
                                    End Try
                                Case "SPresenterEmail"
                                    Try
                                        SPresenterEmail = xmlReader.ReadString
                                    Catch ex As Exception
                                        SPresenterEmail = "required@company.com"
                                        ErrorHandler("SUR4")
                                    End Try

                                Case "SWebcastTitle"
                                    Try
                                        SWebcastTitle = xmlReader.ReadString
                                    Catch ex As Exception
                                        SWebcastTitle = "Required"
                                        ErrorHandler("SUR5")
                                    End Try

                                Case "SRemoteFolder"
                                    Try
                                        ' This Catch only reports, so on failure SRemoteFolder
                                        ' keeps whatever it held before the load.
                                        SRemoteFolder = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR6")
                                    End Try
                            End Select
                        End If
                    Loop
                    ' The reference is dropped at the end of the pass. The next pass builds its
                    ' own reader from xmlNode.
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR2")
            End Try


            '########################## THIRD SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SAdapterNumber"
                                    Try
                                        ' The text is assigned to an Integer by implicit
                                        ' conversion, so "2" gives 2, while "abc" throws into the
                                        ' Catch, which sets 0.
                                        SAdapterNumber = xmlReader.ReadString
                                    Catch ex As Exception
                                        SAdapterNumber = 0
                                        ErrorHandler("SUR7")
                                    End Try

                                Case "SLiveWebcast"
                                    Try
                                        ' In usersettings.xml this element holds digits from CStr
                                        ' on an Integer, unlike profile files, where the same tag
                                        ' holds "True" or "False".
                                        SLiveWebcast = xmlReader.ReadString
                                    Catch ex As Exception
                                        SLiveWebcast = 0
                                        ErrorHandler("SUR8")
                                    End Try

                                Case "SVideoDevice"
                                    Try
                                        SVideoDevice = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR9")
                                    End Try

                                Case "SCustomVideoInput"
                                    Try
                                        ' On a bad value SCustomVideoInput keeps its earlier
                                        ' value, because the Catch only reports.
                                        SCustomVideoInput = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR10")
                                    End Try
                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR3")
            End Try

            'PATCH
            Try
                ' Turns the ~ that SaveXMLSettingsUser stored back into ®. It must come after the
                ' third pass, because that is where SVideoDevice is read. A ~ that really was part
                ' of the device name also becomes ®.
                If SVideoDevice.Contains("~") = True Then
                    sBadChar = "~"
                    For i = 1 To Len(sBadChar)
                        Temp = Mid$(sBadChar, i, 1)
                        SVideoDevice = Replace(SVideoDevice, Temp, "®")
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("SRRA")
            End Try


            '########################## FOURTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SDeinterlace"
                                    Try
                                        ' SDeinterlace and SDeinterlaceMode keep their earlier
                                        ' values when conversion fails, since their Catch blocks
                                        ' only report.
                                        SDeinterlace = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR10")
                                    End Try

                                Case "SDeinterlaceMode"
                                    Try
                                        SDeinterlaceMode = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR10")
                                    End Try

                                Case "SAutoActivateExternalSource"
                                    Try
                                        SAutoActivateExternalSource = xmlReader.ReadString
                                    Catch ex As Exception
                                        SAutoActivateExternalSource = 0
                                        ErrorHandler("SUR10A")
                                    End Try

                                Case "SEncoderExclusiveMode"
                                    Try
                                        SEncoderExclusiveMode = xmlReader.ReadString
                                    Catch ex As Exception
                                        ' The fallback of 1 matches the field's initial value,
                                        ' unlike most Integer fields here, which fall back to 0.
                                        SEncoderExclusiveMode = 1
                                        ErrorHandler("SUR10A")
                                    End Try

                                Case "SAudioDevice"
                                    Try
                                        SAudioDevice = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR11")
                                    End Try

                                Case "SAudioInputName"
                                    Try
                                        SAudioInputName = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR12")
                                    End Try

                                Case "SInputVolumeLevel"
                                    Try
                                        ' CDbl uses the current culture, matching the CStr used
                                        ' when the value was saved on the same machine.
                                        SInputVolumeLevel = CDbl(xmlReader.ReadString)
                                    Catch ex As Exception
                                        ErrorHandler("SUR13")
                                    End Try

                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR4")
            End Try

            'PATCH
            Try
                ' Same reverse swap for SAudioDevice. It sits after the fourth pass because that
                ' pass is the one that reads SAudioDevice.
                If SAudioDevice.Contains("~") = True Then
                    sBadChar = "~"
                    For i = 1 To Len(sBadChar)
                        Temp = Mid$(sBadChar, i, 1)
                        SAudioDevice = Replace(SAudioDevice, Temp, "®")
                    Next
                End If
            Catch ex As Exception
                ErrorHandler("SURA1")
            End Try

            '########################## FIFTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SExternalDevice"
                                    Try
                                        ' These string fields keep their previous values when a
                                        ' read fails, because the Catch blocks only report.
                                        SExternalDevice = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR14")
                                    End Try

                                Case "SDesktopCaptureDevice"
                                    Try
                                        SDesktopCaptureDevice = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR14A")
                                    End Try

                                Case "SProfileNameWME"
                                    Try
                                        SProfileNameWME = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR16")
                                    End Try

                                Case "SStreamFolder"
                                    Try
                                        SStreamFolder = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR17")
                                    End Try

                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR5")
            End Try

            '########################## SIXTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name

                                Case "SLockDeviceDetection"
                                    Try
                                        ' Integer conversion as in the earlier passes. A Catch
                                        ' that only reports leaves the old value.
                                        SLockDeviceDetection = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR19")
                                    End Try

                                Case "SDisableAudioPreviewing"
                                    Try
                                        SDisableAudioPreviewing = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR20")
                                    End Try

                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR6")
            End Try


            '########################## SEVENTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name

                                Case "SPreloadPowerPoint"
                                    Try
                                        SPreloadPowerPoint = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR21")
                                    End Try

                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR7")
            End Try


            '########################## EIGHTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SRunAsServer"
                                    Try
                                        ' SRunAsServer, SPNGImageSave and SSaveLog keep their old
                                        ' values when conversion fails.
                                        SRunAsServer = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR21")
                                    End Try

                                Case "SPNGImageSave"
                                    Try
                                        SPNGImageSave = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR26")
                                    End Try

                                Case "SSaveLog"
                                    Try
                                        SSaveLog = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR26")
                                    End Try

                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR8")
            End Try

            '########################## NINTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SSilverlightSkin"
                                    Try
                                        SSilverlightSkin = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR30")
                                    End Try

                                Case "SEnabledSilverightButtons"
                                    Try
                                        ' The Case label is the tag spelling written by
                                        ' SaveXMLSettingsUser, not the field name, and it stores
                                        ' into SEnabledSilverlightButtons.
                                        SEnabledSilverlightButtons = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUD30")
                                    End Try

                                Case "SSuppressSlideTiming"
                                    Try
                                        SSuppressSlideTiming = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR31")
                                    End Try

                                Case "SBypassLiveWVXUploading"
                                    Try
                                        SBypassLiveWVXUploading = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR32")
                                    End Try

                                Case "SUseCustomizedPlayerFiles"
                                    Try
                                        SUseCustomizedPlayerFiles = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR33")
                                    End Try
                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ErrorHandler("SRR9")
            End Try

            '########################## TENTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SVerifySlideTransfers"
                                    Try
                                        SVerifySlideTransfers = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR40")
                                    End Try

                                Case "SProvideHeartbeat"
                                    Try
                                        SProvideHeartbeat = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR41")
                                    End Try

                                Case "SUseCustomFiles"
                                    Try
                                        SUseCustomFiles = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SUR42")
                                    End Try
                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ' If the pass itself fails, all three fields drop to 0, including any already read
                ' earlier in the same pass, since this Catch cannot tell which were set.
                SVerifySlideTransfers = 0
                SProvideHeartbeat = 0
                SUseCustomFiles = 0
                ErrorHandler("SRR9A")
            End Try

            '########################## ELEVENTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "STraceDebug"
                                    Try
                                        STraceDebug = xmlReader.ReadString
                                    Catch ex As Exception
                                        STraceDebug = 0
                                        ErrorHandler("SUR40")
                                    End Try

                                Case "STraceRuntime"
                                    Try
                                        STraceRuntime = xmlReader.ReadString
                                    Catch ex As Exception
                                        STraceRuntime = 0
                                        ErrorHandler("SUR42")
                                    End Try
                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ' Both trace flags are forced to 0 when the pass fails as a whole, on top of the
                ' per-element resets above.
                STraceDebug = 0
                STraceRuntime = 0
                ErrorHandler("SRR9B")
            End Try


            '########################## twelfth SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SGenerateMP3"
                                    Try
                                        SGenerateMP3 = xmlReader.ReadString
                                    Catch ex As Exception
                                        SGenerateMP3 = 0
                                        ErrorHandler("SUR43")
                                    End Try

                                Case "SAutoPrepVdesktop"
                                    Try
                                        SAutoPrepVdesktop = xmlReader.ReadString
                                    Catch ex As Exception
                                        ' The fallback of 1 matches the initial value of
                                        ' SAutoPrepVdesktop.
                                        SAutoPrepVdesktop = 1
                                        ErrorHandler("SUR44")
                                    End Try

                                Case "SExpressionProInstalled"
                                    Try
                                        SExpressionProInstalled = xmlReader.ReadString
                                    Catch ex As Exception
                                        SExpressionProInstalled = 0
                                        ErrorHandler("SUR45")
                                    End Try

                                Case "SEnableCustomStartSlide"
                                    Try
                                        SEnableCustomStartSlide = xmlReader.ReadString
                                    Catch ex As Exception
                                        SEnableCustomStartSlide = 0
                                        ErrorHandler("SUR46")
                                    End Try

                                Case "SWebCaptionURL"
                                    Try
                                        SWebCaptionURL = xmlReader.ReadString
                                    Catch ex As Exception
                                        SWebCaptionURL = ""
                                        ErrorHandler("SUR47")
                                    End Try

                                Case "SUseWebCaptionURLinPlayers"
                                    Try
                                        SUseWebCaptionURLinPlayers = xmlReader.ReadString
                                    Catch ex As Exception
                                        SUseWebCaptionURLinPlayers = 0
                                        ErrorHandler("SUR48")
                                    End Try

                                Case "SExternalVideoWindow"
                                    Try
                                        SExternalVideoWindow = xmlReader.ReadString
                                    Catch ex As Exception
                                        SExternalVideoWindow = 0
                                        ErrorHandler("SUR49")
                                    End Try

                                Case "SEnableVideoInputSwitching"
                                    Try
                                        SEnableVideoInputSwitching = xmlReader.ReadString
                                    Catch ex As Exception
                                        SEnableVideoInputSwitching = 0
                                        ErrorHandler("SUR50")
                                    End Try

                                Case "SCustomVideoInputSecond"
                                    Try
                                        SCustomVideoInputSecond = xmlReader.ReadString
                                    Catch ex As Exception
                                        SCustomVideoInputSecond = 0
                                        ErrorHandler("SUR51")
                                    End Try

                                Case "SUseExpressionMixer"
                                    Try
                                        SUseExpressionMixer = xmlReader.ReadString
                                    Catch ex As Exception
                                        SUseExpressionMixer = 0
                                        ErrorHandler("SUR51")
                                    End Try

                                Case "SAudioInputLine"
                                    Try
                                        SAudioInputLine = xmlReader.ReadString
                                    Catch ex As Exception
                                        SAudioInputLine = 0
                                        ErrorHandler("SUR52")
                                    End Try

                                Case "SStretchVideo"
                                    Try
                                        SStretchVideo = xmlReader.ReadString
                                    Catch ex As Exception
                                        SStretchVideo = 0
                                        ErrorHandler("SUR52")
                                    End Try

                                Case "SAutoCaptionOn"
                                    Try
                                        SAutoCaptionOn = xmlReader.ReadString
                                    Catch ex As Exception
                                        SAutoCaptionOn = 0
                                        ErrorHandler("SUR53")
                                    End Try

                                Case "SCustomVideoFormat"
                                    Try
                                        SCustomVideoFormat = xmlReader.ReadString
                                    Catch ex As Exception
                                        ' Restores the same "0,0,15" text the field starts with.
                                        SCustomVideoFormat = "0,0,15"
                                        ErrorHandler("SUR54")
                                    End Try

                            End Select
                        End If
                    Loop
                    xmlReader = Nothing
                End With
            Catch ex As Exception
                ' A failure of the whole twelfth pass resets only these two fields. The other
                ' fields in this pass keep whatever they had when it stopped.
                SAutoPrepVdesktop = 1
                SGenerateMP3 = 0
                ErrorHandler("SRR9C")
            End Try


            Try
                ' Releases the document, node and reader references. Errors here are ignored.
                xmlNode = Nothing
                xmlReader = Nothing
                xmlFile = Nothing
            Catch ex As Exception
            End Try

        Catch ex As Exception
            ' Reached when Load or SelectSingleNode throws, before any pass runs.
            ErrorHandler("SURA3")
        End Try

    End Sub

    'LoadXMLSettingsServer Subroutine to read in the values from the serversettings.xml file
    Public Sub LoadXMLSettingsServer()
        Dim xmlFile As System.Xml.XmlDocument
        Dim xmlNode As System.Xml.XmlNode
        Dim xmlReader As System.Xml.XmlNodeReader

        Try
            'Load the XML File
            xmlFile = New System.Xml.XmlDocument()
            ' As in the user loader, external DTDs and entities are not fetched.
            xmlFile.XmlResolver = Nothing
            xmlFile.Load(ZenleRiaSettingsPath + "serversettings.xml")

            xmlNode = xmlFile.DocumentElement.SelectSingleNode("Settings")
            ' Unlike the user loader, the first pass uses this reader, which is built outside any
            ' pass Try. If creating it fails, the outer Catch (LS6) skips every pass, but the
            ' decryption block after it still runs.
            xmlReader = New _
                System.Xml.XmlNodeReader(xmlNode)


            '########################## FIRST SET OF SETTINGS ##########################
            Try
                ' This pass walks the shared reader to the end. Every later pass builds a new
                ' reader so that it can start again at the top of Settings.
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SPushPull"
                                    Try
                                        SPushPull = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO1")
                                    End Try
                                Case "SFTPServer"
                                    Try
                                        SFTPServer = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO2")
                                    End Try

                                Case "SFTPServerPort"
                                    Try
                                        ' The port text is converted implicitly to Integer. A
                                        ' non-numeric value keeps the old port and reports SLO3.
                                        SFTPServerPort = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO3")
                                    End Try

                                Case "SAutoExternalCapture"
                                    Try
                                        SAutoExternalCapture = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO4")
                                    End Try

                                Case "SPushServer"
                                    Try
                                        SPushServer = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO5")
                                    End Try

                            End Select
                        End If
                    Loop
                End With
            Catch ex As Exception
                ErrorHandler("LS0")
            End Try

            '########################## SECOND SET OF SETTINGS ##########################
            Try
                ' A fresh reader, because the first pass left the previous one at the end of the
                ' subtree.
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SBitmapWidth"
                                    Try
                                        SBitmapWidth = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO6")
                                    End Try
                                Case "SStreamport"
                                    Try
                                        ' Matches the SStreamport tag written by
                                        ' SaveXMLSettingsServer, and stores into SStreamPort.
                                        SStreamPort = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SLO7")
                                    End Try
                                Case "SSendEmail"
                                    Try
                                        SSendEmail = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL10")
                                    End Try
                            End Select
                        End If
                    Loop
                End With
            Catch ex As Exception
                ErrorHandler("LS1")
            End Try


            '########################## FOURTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SWebRoot"
                                    Try
                                        SWebRoot = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL12")
                                    End Try

                                Case "SPostStreamingPrefix"
                                    Try
                                        SPostStreamingPrefix = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL14")
                                    End Try

                                Case "SFlashServerPrefix"
                                    Try
                                        SFlashServerPrefix = xmlReader.ReadString
                                    Catch ex As Exception
                                        ' A failed read puts back the same default the field
                                        ' starts with.
                                        SFlashServerPrefix = "stream_001.mp4"
                                        ErrorHandler("SL15")
                                    End Try

                                Case "SStreamPrefix"
                                    Try
                                        SStreamPrefix = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL16")
                                    End Try

                                Case "SLiveSmoothStreamingPrefix"
                                    Try
                                        SLiveSmoothStreamingPrefix = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL17")
                                    End Try

                                Case "SFTPUsername"
                                    Try
                                        SFTPUsername = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL18")
                                    End Try

                                Case "SFTPPassword"
                                    Try
                                        ' Reads the stored encrypted text. The decryption block at
                                        ' the end of this method turns it back into the password.
                                        SFTPPassword = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL20")
                                    End Try

                                Case "SUseFTPDelivery"
                                    Try
                                        SUseFTPDelivery = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SD21")
                                    End Try

                                Case "SLockStreamPrefix"
                                    Try
                                        SLockStreamPrefix = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SD23")
                                    End Try
                            End Select
                        End If
                    Loop
                End With
            Catch ex As Exception
                ErrorHandler("LS2")
            End Try


            '########################## SIXTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name

                                Case "SFTPUseSubDirectory"
                                    Try
                                        SFTPUseSubDirectory = xmlReader.ReadString
                                    Catch ex As Exception
                                        ' On a bad value, FTP subdirectory use falls back to 0,
                                        ' and the directory text falls back to "Required", the
                                        ' same initial values the fields have.
                                        SFTPUseSubDirectory = 0
                                        ErrorHandler("SL18")
                                    End Try

                                Case "SFTPSubDirectory"
                                    Try
                                        SFTPSubDirectory = xmlReader.ReadString
                                    Catch ex As Exception
                                        SFTPSubDirectory = "Required"
                                        ErrorHandler("SL20")
                                    End Try

                                Case "SWMSRealm"
                                    Try
                                        SWMSRealm = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL22")
                                    End Try

                                Case "SWMSSite"
                                    Try
                                        SWMSSite = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL24")
                                    End Try

                                Case "SWMSUsername"
                                    Try
                                        SWMSUsername = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL26")
                                    End Try


                                Case "SWMSPassword"
                                    Try
                                        SWMSPassword = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL28")
                                    End Try

                                Case "SWMSFlags"
                                    Try
                                        SWMSFlags = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL30")
                                    End Try

                            End Select
                        End If
                    Loop
                End With
            Catch ex As Exception
                ErrorHandler("LS3")
            End Try


            '########################## EIGHTTH SET OF SETTINGS ##########################
            Try
                xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
                With xmlReader
                    Do While .Read
                        If .NodeType = Xml.XmlNodeType.Element Then
                            Select Case .Name
                                Case "SXarchiverPassword"
                                    Try
                                        ' Also stored encrypted, and decrypted with the other
                                        ' three passwords after loading.
                                        SXarchiverPassword = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL32")
                                    End Try

                                Case "SUseSMTP"
                                    Try
                                        SUseSMTP = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL34")
                                    End Try

                                Case "SMTPServer"
                                    Try
                                        SMTPServer = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL36")
                                    End Try

                                Case "SLocalAdminEmail"
                                    Try
                                        SLocalAdminEmail = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL39A")
                                    End Try


                                Case "SMTPUsername"
                                    Try
                                        SMTPUsername = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL39B")
                                    End Try

                                Case "SMTPPassword"
                                    Try
                                        SMTPPassword = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL39C")
                                    End Try

                                Case "SChatType"
                                    Try
                                        SChatType = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL40")
                                    End Try

                                Case "SChatURL"
                                    Try
                                        SChatURL = xmlReader.ReadString
                                    Catch ex As Exception
                                        ErrorHandler("SL42")
                                    End Try

                                Case "SUseZenleRiaService"
                                    Try
                                        SUseZenleRiaService = xmlReader.ReadString
                                    Catch ex As Exception
                                        SUseZenleRiaService = 0
                                        ErrorHandler("SL44")
                                    End Try

                                Case "SZenleRiaServiceAddress"
                                    Try
                                        SZenleRiaServiceAddress = xmlReader.ReadString
                                    Catch ex As Exception
                                        SZenleRiaServiceAddress = "0.0.0.0"
                                        ErrorHandler("SL45")
                                    End Try

                                Case "SUseProgressiveDelivery"
                                    Try
                                        SUseProgressiveDelivery = xmlReader.ReadString
                                    Catch ex As Exception
                                        SUseProgressiveDelivery = 0
                                        ErrorHandler("SL46")
                                    End Try

                                Case "SSMTPPort"
                                    Try
                                        SSMTPPort = xmlReader.ReadString
                                    Catch ex As Exception
                                        SSMTPPort = 35
                                        ErrorHandler("SL47")
                                    End Try

                                Case "SSMTPUseTLS"
                                    Try
                                        SSMTPUseTLS = xmlReader.ReadString
                                    Catch ex As Exception
                                        SSMTPUseTLS = 0
                                        ErrorHandler("SL48")
                                    End Try

                                Case "SWebcastFromShareFolder"
                                    Try
                                        SWebcastFromShareFolder = xmlReader.ReadString
                                    Catch ex As Exception
                                        SWebcastFromShareFolder = 0
                                        ErrorHandler("SL49")
                                    End Try

                                Case "SUseMulticast"
                                    Try
                                        SUseMulticast = xmlReader.ReadString
                                    Catch ex As Exception
                                        SUseMulticast = 0
                                        ErrorHandler("SL49")
                                    End Try

                            End Select
                        End If
                    Loop
                End With
            Catch ex As Exception
                ErrorHandler("LS4")
            End Try

            Try
                ' Releases the XML objects. Failures are reported as LS5.
                xmlNode = Nothing
                xmlReader = Nothing
                xmlFile = Nothing
            Catch ex As Exception
                ErrorHandler("LS5")
            End Try

        Catch ex As Exception
            ' Catches failures of Load or SelectSingleNode, and of creating the first reader.
            ErrorHandler("LS6")
        End Try

        'Decrypt passwords after XML loading
        Try
            ' This block sits outside the load Try, so it runs whether or not the file loaded, and
            ' it is applied to whatever the four password fields hold at that point. Each password
            ' has its own Try (CRYP1 to CRYP4), and all use the same CodeKey as
            ' SaveXMLSettingsServer.
            TempEncryptString = XORDecryption(CodeKey, SFTPPassword)
            SFTPPassword = TempEncryptString
        Catch ex As Exception
            ErrorHandler("CRYP1")
        End Try
        Try
            TempEncryptString = XORDecryption(CodeKey, SWMSPassword)
            SWMSPassword = TempEncryptString
        Catch ex As Exception
            ErrorHandler("CRYP2")
        End Try
        Try
            TempEncryptString = XORDecryption(CodeKey, SXarchiverPassword)
            SXarchiverPassword = TempEncryptString
        Catch ex As Exception
            ErrorHandler("CRYP3")
        End Try
        Try
            TempEncryptString = XORDecryption(CodeKey, SMTPPassword)
            SMTPPassword = TempEncryptString
        Catch ex As Exception
            ErrorHandler("CRYP4")
        End Try

    End Sub


    ''' <summary>
    ''' Pushes the loaded fields into the Mainscreen controls and into the module state used for
    ''' transport, ports and FTP. It only reads the fields, so it shows file values once
    ''' LoadXMLSettingsUser and LoadXMLSettingsServer have run. Each step has its own Try, so one
    ''' failing control does not stop the rest.
    ''' </summary>
    Public Sub LoadMainscreenFormSettings()

        'Sets the transport mode to the saved value
        Try

            ' Only the exact text "Push" keeps Push mode. Any other value selects Pull, and an
            ' exception falls back to Push.
            If SPushPull = "Push" Then
                PushPull = "Push"
            Else
                PushPull = "Pull"
            End If
        Catch ex As Exception
            PushPull = "Push"
            ErrorHandler("LMF10")
        End Try

        Try
        Catch ex As Exception
            ErrorHandler("LMF12")
        End Try

        Try
            If (SPushPull = "Pull") Then PushPull = "Pull"

        Catch ex As Exception
            ErrorHandler("LMF14")
        End Try

        Try

            Try
                ' Text boxes are filled from the fields as they are. A failure on one control is
                ' reported with its own LMF code, and the remaining controls are still set.
                Mainscreen.PresenterName_tbox.Text = SPresenterName
            Catch ex As Exception
                ErrorHandler("LMF15")
            End Try

            Try
                Mainscreen.WebcastTitle_tbox.Text = SWebcastTitle
            Catch ex As Exception
                ErrorHandler("LMF16")
            End Try

            Try
                Mainscreen.WebcastFolder_tbox.Text = SRemoteFolder
            Catch ex As Exception
                ErrorHandler("LMF18")
            End Try


            Try
                ' An empty email shows a placeholder on the form only. SPresenterEmail itself
                ' stays empty.
                If SPresenterEmail = "" Then
                    Mainscreen.EmailAddress_tbox.Text = "user@company.com"
                Else
                    Mainscreen.EmailAddress_tbox.Text = SPresenterEmail
                End If
            Catch ex As Exception
                ErrorHandler("LMF20")
            End Try

        Catch ex As Exception
            ErrorHandler("LMF22")
        End Try

        'Sets the LiveWebcast setting on the main form to the saved value
        Try
            ' Only the exact value 1 selects live mode. 0, 2 or any other number selects the
            ' not-live state. Both radio buttons are set explicitly so that the form never shows
            ' both or neither checked.
            If SLiveWebcast = 1 Then
                LiveWebcast = 1
                Mainscreen.LiveWebcastYes_rb.Checked = True
                Mainscreen.LiveWebcastNo_rb.Checked = False
            Else
                LiveWebcast = 0
                Mainscreen.LiveWebcastYes_rb.Checked = False
                Mainscreen.LiveWebcastNo_rb.Checked = True
            End If
        Catch ex As Exception
            ErrorHandler("LMF24")
        End Try

        'Sets values for Stream Ports related to saved streaming port setting
        Try
            ' The second port is always one above the first: 1079 gives 1079 and 1080. If
            ' SStreamPort were Integer.MaxValue, adding 1 would overflow and throw into LMF28,
            ' with StreamPort already assigned.
            StreamPort = SStreamPort
            StreamPortSecond = SStreamPort + 1
        Catch ex As Exception
            ErrorHandler("LMF28")
        End Try

        'Load values into memory for FTP from saved settings
        Try
            ' These copies take the field values as they are now. ServerPassword receives the
            ' decrypted FTP password only if LoadXMLSettingsServer has already run its decryption.
            PushServerName = SPushServer
        Catch ex As Exception
            ErrorHandler("LMF30")
        End Try

        Try
            FTPSite = SFTPServer
        Catch ex As Exception
            ErrorHandler("LMF32")
        End Try

        Try
            ServerUsername = SFTPUsername
        Catch ex As Exception
            ErrorHandler("LMF34")
        End Try

        Try
            ServerPassword = SFTPPassword
        Catch ex As Exception
            ErrorHandler("LMF36")
        End Try


        Try
            ' The user name box is set last, in its own Try, so earlier failures do not stop it.
            Mainscreen.UserName_tbox.Text = SUserName
        Catch ex As Exception
            ErrorHandler("LMF38")
        End Try

    End Sub

    ''' <summary>
    ''' Loads a profile file from any path straight into Mainscreen controls and into PushPull and
    ''' LiveWebcast. None of the settings fields are assigned. It expects the UserSettings and
    ''' Settings layout that SaveUserProfie writes.
    ''' </summary>
    Public Sub LoadUserProfile(ByVal ProfileLocation As String)
        Dim xmlFile As System.Xml.XmlDocument
        Dim xmlNode As System.Xml.XmlNode
        Dim xmlReader As System.Xml.XmlNodeReader


        Try
            'Load the XML File
            xmlFile = New System.Xml.XmlDocument()
            ' External DTDs and entities in the profile file are not fetched.
            xmlFile.XmlResolver = Nothing
            xmlFile.Load(ProfileLocation)

            xmlNode = xmlFile.DocumentElement.SelectSingleNode("Settings") 'Defines all settings or profile settings

            'Load the custom xmlsettings        
            xmlReader = New _
                    System.Xml.XmlNodeReader(xmlNode)
            ' A single pass, unlike the settings loaders. Each element is handled in its own Try,
            ' so one bad value leaves the rest of the profile loading.
            With xmlReader
                Do While .Read
                    If .NodeType = Xml.XmlNodeType.Element Then
                        Select Case .Name
                            Case "SUserName"
                                Try
                                    ' Profile values go into the text boxes as they are, and
                                    ' replace whatever the user had typed.
                                    Mainscreen.UserName_tbox.Text = xmlReader.ReadString
                                Catch ex As Exception
                                    ErrorHandler("LUS1")
                                End Try

                            Case "SPresenterName"
                                Try
                                    Mainscreen.PresenterName_tbox.Text = xmlReader.ReadString
                                Catch ex As Exception
                                    ErrorHandler("LUS3")
                                End Try

                            Case "SPresenterEmail"
                                Try
                                    Mainscreen.EmailAddress_tbox.Text = xmlReader.ReadString
                                Catch ex As Exception
                                    ErrorHandler("LUS4")
                                End Try


                            Case "SWebcastTitle"
                                Try
                                    Mainscreen.WebcastTitle_tbox.Text = xmlReader.ReadString
                                Catch ex As Exception
                                    ErrorHandler("LUS5")
                                End Try

                            Case "SProfileNameWME"
                                Try
                                    Dim profilename As String
                                    ' The name is read before the list search, because ReadString
                                    ' moves the reader past the element.
                                    profilename = xmlReader.ReadString
                                    Try
                                        Dim ProfileFound As Integer = 0
                                        ' Selects each item in turn and compares it with the
                                        ' stored name, stopping at the first exact match so that
                                        ' item stays selected. Each step changes the list's
                                        ' selection, so any selection-change handlers run once per
                                        ' step. If a name is absent from a three-item list, the
                                        ' search goes through indexes 0, 1 and 2 and then returns
                                        ' to 0.
                                        Mainscreen.TargetAudienceDropList.SelectedIndex = 0
                                        For TempDevice = 0 To (Mainscreen.TargetAudienceDropList.Items.Count - 1)
                                            Mainscreen.TargetAudienceDropList.SelectedIndex = TempDevice
                                            If (CType(Mainscreen.TargetAudienceDropList.SelectedItem, String) = profilename) Then
                                                ProfileFound = 1
                                                Exit For
                                            End If
                                        Next
                                        ' With no match, the list goes back to its first item
                                        ' instead of staying on the last one tried.
                                        If ProfileFound = 0 Then Mainscreen.TargetAudienceDropList.SelectedIndex = 0
                                        profilename = Nothing
                                    Catch ex As Exception
                                        ErrorHandler("LUS8")
                                        ' On an empty list this assignment throws again. That
                                        ' error is caught by the outer Try and reported as LUS10.
                                        Mainscreen.TargetAudienceDropList.SelectedIndex = 0
                                    End Try

                                Catch ex As Exception
                                    ErrorHandler("LUS10")
                                End Try

                            Case "SRemoteFolder"
                                Try
                                    Mainscreen.WebcastFolder_tbox.Text = xmlReader.ReadString
                                Catch ex As Exception
                                    ErrorHandler("LUS12")
                                End Try


                            Case "SLiveWebcast"
                                Try

                                    Dim templivewebcast As String
                                    templivewebcast = xmlReader.ReadString
                                    ' The profile holds the text of CStr on a Boolean, so "True"
                                    ' selects live mode, and any other text, such as "1", selects
                                    ' record mode.
                                    If templivewebcast = "True" Then
                                        Mainscreen.LiveWebcastYes_rb.Checked = True
                                        Mainscreen.LiveWebcastNo_rb.Checked = False
                                        ' Live mode restores the saved SPushPull, while record
                                        ' mode always forces Pull. In both cases the form's
                                        ' transport and status labels are updated to match.
                                        PushPull = SPushPull
                                        Mainscreen.TransportIdentifier.Text = PushPull
                                        Mainscreen.ConnectStatus.Text = "Record+Webcast"
                                        LiveWebcast = 1
                                    Else
                                        Mainscreen.LiveWebcastYes_rb.Checked = False
                                        Mainscreen.LiveWebcastNo_rb.Checked = True
                                        PushPull = "Pull"
                                        LiveWebcast = 0
                                        Mainscreen.TransportIdentifier.Text = PushPull
                                        Mainscreen.ConnectStatus.Text = "Record Mode"
                                    End If
                                Catch ex As Exception
                                    ErrorHandler("LUS16")
                                End Try

                        End Select
                    End If
                Loop
            End With

            Try
                ' Repaints the form after all controls are set. Errors are ignored.
                Mainscreen.Refresh()
            Catch ex As Exception
            End Try


            xmlNode = Nothing
            xmlReader = Nothing
            xmlFile = Nothing

        Catch ex As Exception
            ' Catches file or parse errors as LAS18. Controls already set from the profile before
            ' the failure keep their new values.
            ErrorHandler("LAS18")
        End Try

    End Sub


    ''' <summary>
    ''' Writes the current Mainscreen values, not the settings fields, to a profile file at
    ''' ProfileLocation, in the layout LoadUserProfile reads back. There is no backup step, unlike
    ''' the settings saves.
    ''' </summary>
    Public Sub SaveUserProfie(ByVal ProfileLocation As String)


        Try

            ' Append False creates or overwrites the file. No encoding is given, so StreamWriter
            ' writes UTF-8 and characters such as ® are kept without the ~ swap used for
            ' usersettings.xml.
            SaveUserProfie_file = New IO.StreamWriter(ProfileLocation, False)

            SaveUserProfie_file.WriteLine("<UserSettings>")
            SaveUserProfie_file.WriteLine("<Settings>")

            SaveUserProfie_file.WriteLine("<SUserName>" + Mainscreen.UserName_tbox.Text + "</SUserName>")
            SaveUserProfie_file.WriteLine("<SPresenterName>" + Mainscreen.PresenterName_tbox.Text + "</SPresenterName>")
            SaveUserProfie_file.WriteLine("<SPresenterEmail>" + Mainscreen.EmailAddress_tbox.Text + "</SPresenterEmail>")
            SaveUserProfie_file.WriteLine("<SWebcastTitle>" + Mainscreen.WebcastTitle_tbox.Text + "</SWebcastTitle>")
            SaveUserProfie_file.WriteLine("<SRemoteFolder>" + Mainscreen.WebcastFolder_tbox.Text + "</SRemoteFolder>")
            ' If no item is selected, CStr on Nothing gives an empty string. When loaded, that
            ' selects index 0 unless an item's text is itself empty.
            SaveUserProfie_file.WriteLine("<SProfileNameWME>" + CStr(Mainscreen.TargetAudienceDropList.SelectedItem) + "</SProfileNameWME>")
            ' Stores "True" or "False", the text that LoadUserProfile compares against "True".
            If Mainscreen.LiveWebcastYes_rb.Checked = True Then
                SaveUserProfie_file.WriteLine("<SLiveWebcast>" + CStr(True) + "</SLiveWebcast>")
            Else
                SaveUserProfie_file.WriteLine("<SLiveWebcast>" + CStr(False) + "</SLiveWebcast>")
            End If
            SaveUserProfie_file.WriteLine("</Settings>")
            SaveUserProfie_file.WriteLine("</UserSettings>")

            Try
                ' Closing has its own Try (SUP6), so a close failure is reported apart from write
                ' failures.
                SaveUserProfie_file.Close()
            Catch ex As Exception
                ErrorHandler("SUP6")
            End Try


        Catch ex As Exception
            ' Reports any failure to create or write the profile, including an invalid path or a
            ' form control that cannot be read.
            ErrorHandler("SUP8")
        End Try


    End Sub


End Module
