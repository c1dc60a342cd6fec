' Runs the wind-down after a streaming session ends: it stops recording and encoding, asks the
' user whether to keep the session and where, writes a webcast.xml settings file, and then posts,
' removes, mails and logs the result. The user's answers on EndofStreamNotification are copied
' into wavelevel flags (KeepLocalFile, KeepRemoteFile, CreatePodcastonServer) before that form is
' closed, and every later step branches on those flags together with the S-prefixed settings. Each
' step sits in its own Try, so a failure is reported through ErrorHandler with a short code and
' the sequence goes on. WebcastComplete is always reached last.
Option Strict Off
Option Explicit On

Imports System.Management
Imports System.DirectoryServices.ActiveDirectory
Imports system.IO
Imports System.Xml


Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run strictly in order. The dialog answers must be read before the form closes, the
    ''' encoder must stop before markers are added, and the FTP upload must finish before the server
    ''' calls and e-mail that publish the link.
    ''' </summary>
    Public Sub PostStreamActions()
        Try
            ' Clearing the recording flag and disabling the stop, exit and video buttons keeps the
            ' user from restarting or leaving while post-processing runs.
            wavelevel.Isrecording = 0
            StopStreaming.Enabled = False
            ExitButton.Enabled = False
            ShowVideo.Enabled = False
            RunCodeStats("SS8A")

        Catch ex As Exception
            ErrorHandler("PSA1")
        End Try

        Try
            ' Any webcast.xml from an earlier run is removed here, so a session that keeps neither
            ' copy ends with no settings file.
            File.Delete(wavelevel.SubFolderPath & "\webcast.xml")
        Catch ex As Exception
            ErrorHandler("PSA2")
        End Try

        Try
            If wavelevel.ProfileFormat = "VDESKTOP" Then
                GoTo twentythirteen
            End If
        Catch ex As Exception
            ErrorHandler("PSA3")
        End Try
twentythirteen:
        Try
            ' The pause runs only for a live webcast that uses the service. Any error is ignored,
            ' because waiting is optional.
            If wavelevel.LiveWebcast = 1 And SUseZenleRiaService = 1 Then
                Delay(2)
            End If
        Catch ex As Exception

        End Try

        'this is fix for end of webcast window that pops up. the filebox gets a lot of focus even if everything is turned off.
        'here we fix that by disabling everything from the normal state
        Try
            ' A live session outside share-folder mode shows the upload choice with focus on Yes.
            ' The podcast group stays usable only when both the service setting and the web
            ' service check equal 1; otherwise it is forced to No and disabled. All other sessions
            ' hide the upload and podcast controls and move focus to No.
            If wavelevel.LiveWebcast = 1 And SWebcastFromShareFolder = 0 Then 'show show it

                EndofStreamNotification.UploadtoServer_txt.Visible = True
                EndofStreamNotification.UploadYesRadio.Select()
                EndofStreamNotification.UploadGRP.Visible = True ' ours is not enabled

                If SUseZenleRiaService = 1 And WasAbletoUseZenleRiaWebService = 1 And SWebcastFromShareFolder = 0 Then
                    EndofStreamNotification.PodcastGroup.Visible = True ' ours is not enabled
                Else
                    EndofStreamNotification.CreatePodcastRadioNo.Checked = True
                    EndofStreamNotification.PodcastGroup.Visible = True ' ours is not enabled
                    EndofStreamNotification.PodcastGroup.Enabled = False 'not enabled
                End If
            Else
                'hide it
                EndofStreamNotification.UploadtoServer_txt.Visible = False
                EndofStreamNotification.UploadNoRadio.Select()
                EndofStreamNotification.UploadGRP.Visible = False
                EndofStreamNotification.PodcastGroup.Visible = False
                EndofStreamNotification.PublishPodcast_label.Visible = False
            End If
        Catch ex As Exception
            ErrorHandler("PSA4")
        End Try

        Try
            ' The form is disabled while the prompt is open, so only the notification dialog can
            ' take input. It is enabled again after the answer comes in.
            ProgressBar.Value = 20
            Me.Enabled = False
        Catch ex As Exception
            ErrorHandler("PSA5")
        End Try

        'popup dialog of what's up
        Try
            ' 9999 is outside 0 and 1, so the loop below keeps waiting until other code writes 0
            ' or 1 into FormResponse. If nothing ever does, the loop never ends.
            FormResponse = 9999

            ' The prompt wording follows the mode: posting to the media server (live), saving to
            ' the share folder (live, share-folder mode), or saving locally (not live).
            If wavelevel.LiveWebcast = 1 And SWebcastFromShareFolder = 0 Then
                OpenMessageBoxLongVersion("Mainscreen", "", "Post this session to the media server? A webcast link will be placed on the clipboard.", 0, 1)
            ElseIf wavelevel.LiveWebcast = 1 And SWebcastFromShareFolder = 1 Then
                OpenMessageBoxLongVersion("Mainscreen", "", "Save this session on the share folder (server)? A webcast link will be placed on the clipboard.", 0, 1)
            Else
                OpenMessageBoxLongVersion("Mainscreen", "", "Save this session to your local folder?", 0, 1)
            End If

            Do Until FormResponse = 1 Or FormResponse = 0

                ' Update repaints the form and Sleep keeps the wait from spinning the CPU while
                ' the answer is pending.
                Me.Update()

                Sleep(1)
            Loop
            Me.TopMost = False
            EndofStreamNotification.WindowState = FormWindowState.Normal

        Catch ex As Exception
            ErrorHandler("PSA7")
        End Try
        Try
            Delay(0.5)
        Catch ex As Exception
            '
        End Try
        Try
            Me.ResumeLayout()
            Me.Enabled = True
        Catch ex As Exception
            '
        End Try
        Try
            ' Setting opacity to 0 hides the notification at once, while its radio buttons can
            ' still be read below.
            EndofStreamNotification.Opacity = 0
        Catch ex As Exception
            ErrorHandler("PSA8")
        End Try
        Try
            Me.Enabled = True 'shouldn't have to do this but darn thing seems to disable itself
        Catch ex As Exception
            ErrorHandler("PSA9")
        End Try

        'After tthis we're ready to do some work

        Try
            ' The keep-local answer becomes a 0/1 flag. If reading it fails, the flag keeps
            ' whatever value it had before.
            If EndofStreamNotification.KeepYesRadio.Checked = True Then

                wavelevel.KeepLocalFile = 1
            Else
                wavelevel.KeepLocalFile = 0
            End If
        Catch ex As Exception
            '
        End Try

        Try
            If wavelevel.KeepLocalFile = 1 Then

                Try
                    ' When the local copy is kept, the preview folder and drive boxes are pointed
                    ' at the session folder. A failure in either one is ignored.
                    PreviewDirListBox1.Path = CompleteFilePath
                Catch ex As Exception
                    '
                End Try
                Try
                    PreviewDriveListBox1.Drive = CompleteFilePath
                Catch ex As Exception
                    '
                End Try
            End If
        Catch ex As Exception
            '
        End Try
        Try
            ' The remote copy can be kept only for a live webcast. A non-live session, or an error
            ' reading the radio button, yields KeepRemoteFile = 0.
            If wavelevel.LiveWebcast = 1 Then

                Try
                    If EndofStreamNotification.UploadYesRadio.Checked = True Then

                        wavelevel.KeepRemoteFile = 1
                    Else
                        wavelevel.KeepRemoteFile = 0
                    End If
                Catch ex As Exception
                    wavelevel.KeepRemoteFile = 0
                End Try

            Else
                wavelevel.KeepRemoteFile = 0
            End If
        Catch ex As Exception
            '
        End Try

        Try
            ' A podcast is requested only for a live session whose Yes podcast button is checked.
            ' Every other case sets the flag to False.
            If wavelevel.LiveWebcast = 1 And EndofStreamNotification.CreatePodcastRadioYes.Checked = True Then
                wavelevel.CreatePodcastonServer = True
            Else
                wavelevel.CreatePodcastonServer = False
            End If
        Catch ex As Exception
            '
        End Try
        Try
            If wavelevel.LiveWebcast = 1 And SUseZenleRiaService = 1 Then
                Delay(3)
            End If
        Catch ex As Exception
            '
        End Try
        Try
            ' The form is closed only after all its answers have been copied into wavelevel. From
            ' here on, every later step reads only those flags.
            EndofStreamNotification.Close()
        Catch ex As Exception
            ErrorHandler("PSA10")
        End Try

        Try
            ' StopEncoding is called again, with a pause each time, until the job reports it is no
            ' longer capturing. If capturing never stops, this loop does not end.
            Do Until encoderjob.IsCapturing = False
                encoderjob.StopEncoding()
                Delay(1)
            Loop

            ' This flag is set only when the loop exits normally. An exception skips it, and the
            ' empty Catch reports nothing.
            ExpressionHasStoppedEncoding = True
        Catch
        End Try
        Try
            ExpressionStopStreaming()
        Catch ex As Exception
            ErrorHandler("PSA8A")
        End Try

        '
        Try
            If wavelevel.CreatePodcastonServer = True Then
                ' The podcast page overwrites details.html in the session folder. The True
                ' argument allows the existing file to be replaced.
                System.IO.File.Copy(CompleteFilePath & "podcastdetails.html", CompleteFilePath & "details.html", True)
            End If
        Catch ex As Exception
            ErrorHandler("PS9P")
        End Try

        Try
            Devices_btn.Enabled = False
            RunCodeStats("SS6")
        Catch ex As Exception
            ErrorHandler("PSA11")
        End Try
        Try
            pic.Image = ImageList1.Images.Item(2)
            StreamingStatus.ForeColor = Color.Black
            StreamingStatus.Text = "Preparing Files. Please Wait..."
            RunCodeStats("SSD3")
            ProgressBar.Value = 10
        Catch ex As Exception
            ErrorHandler("PSA13")
        End Try

        Try
            If wavelevel.LiveWebcast = 1 And SUseXArchiver = 1 Then


            End If
        Catch ex As Exception
            ErrorHandler("PSA14")
        End Try

        'generate xml file for silverlight to pick up
        'thsi is the flash file

        Try
            ' The settings file is written only when at least one copy of the session is kept.
            ' Everything is written to file number 3, which is closed at the end or in the Catch
            ' below, so a failure partway does not leave the handle open.
            If wavelevel.KeepRemoteFile = 1 Or wavelevel.KeepLocalFile = 1 Then
                'write the XML file for the webcast site
                WebcastOutputFileName = SubFolderPath & "\webcast.xml"
                FileOpen(3, WebcastOutputFileName, OpenMode.Output)

                PrintLine(3, "<?xml version=""1.0"" ?>")
                PrintLine(3, "<StreamSettings>")
                PrintLine(3, "<settings>")
                PrintLine(3, "<silverlight>")
                Try
                    If wavelevel.FileType = "WMV" Then
                        TempSilverlightPointer = SPostStreamingPrefix & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & PresenterNameString & "/" & "stream_001.wmv"
                        'at this point we can just kill the microsoft part if we are using progessive downloads
                        TempSilverlightPointer = Replace(TempSilverlightPointer, "mms://", "http://") 'preface microsoft url
                        If SUseProgressiveDelivery = 1 Then
                            TempSilverlightPointer = "stream_001.wmv"
                        End If
                        PrintLine(3, TempSilverlightPointer)
                    End If

                    ' The pointer is written only for the WMV and LSS264 file types. Any other
                    ' type leaves the silverlight element empty.
                    If wavelevel.FileType = "LSS264" Then
                        TempSilverlightPointer = SLiveSmoothStreamingPrefix & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & PresenterNameString & "/" & "stream_001.ismv"
                        PrintLine(3, TempSilverlightPointer)
                    End If

                Catch ex As Exception
                    '
                End Try

                PrintLine(3, "</silverlight>")
                PrintLine(3, "<silverlightskin>" & SSilverlightSkin & "</silverlightskin>")
                PrintLine(3, "<transport>")
                PrintLine(3, "stream.wvx")
                PrintLine(3, "</transport>")
                Try
                    ' When the flash prefix equals the bare file name stream_001.mp4, it is
                    ' written as is. Otherwise it is treated as a server base and the
                    ' user/folder/presenter path plus the file name is appended.
                    If Not SFlashServerPrefix = "stream_001.mp4" Then
                        TempFlashPointer = SFlashServerPrefix & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & PresenterNameString & "/" & "stream_001.mp4"
                        PrintLine(3, "<flashserver>" & TempFlashPointer & "</flashserver>")
                    Else
                        PrintLine(3, "<flashserver>" & SFlashServerPrefix & "</flashserver>")
                    End If

                Catch ex As Exception

                End Try
                PrintLine(3, "<startmarker>")
                ' The start marker and the slide count mark the first and last markers. The splash
                ' slide is always written as 1.
                PrintLine(3, CStr(Startmarker))
                PrintLine(3, "</startmarker>")
                PrintLine(3, "<lastmarker>")
                PrintLine(3, CStr(Slides))
                PrintLine(3, "</lastmarker>")
                PrintLine(3, "<splashslide>")
                PrintLine(3, CStr(1))
                PrintLine(3, "</splashslide>")
                'profile info for silverlight named progressive
                PrintLine(3, "<profileformat>")
                PrintLine(3, ProfileFormat)
                PrintLine(3, "</profileformat>")
                'slide prefix for html tags. there's two this one and one flash starts with d the other s=0
                PrintLine(3, "<thumbnailname>")
                PrintLine(3, SlidesPostfix)
                PrintLine(3, "</thumbnailname>")
                PrintLine(3, "<deliverymode>")
                PrintLine(3, "ondemand")
                PrintLine(3, "</deliverymode>")
                PrintLine(3, "<enabledsilverlightbuttons>")
                PrintLine(3, CStr(SEnabledSilverlightButtons))
                PrintLine(3, "</enabledsilverlightbuttons>")
                PrintLine(3, "<captions>")
                PrintLine(3, CStr(IsCaptioning))
                PrintLine(3, "</captions>")
                PrintLine(3, "<usewebcaptions>")
                PrintLine(3, CStr(SUseWebCaptionURLinPlayers))
                PrintLine(3, "</usewebcaptions>")
                PrintLine(3, "<webcaptionurl>")
                PrintLine(3, SWebCaptionURL)
                PrintLine(3, "</webcaptionurl>")
                PrintLine(3, "<SAutoCaptionOn>")
                PrintLine(3, CStr(SAutoCaptionOn))
                PrintLine(3, "</SAutoCaptionOn>")
                PrintLine(3, "<enablecustomstartslide>")
                PrintLine(3, CStr(SEnableCustomStartSlide))
                PrintLine(3, "</enablecustomstartslide>")

                ' The username, title and presenter values go through SecurityElement.Escape, so
                ' characters such as &, < and quotes become XML entities inside their elements.
                PrintLine(3, "<username>" & System.Security.SecurityElement.Escape(UserName_tbox.Text) & "</username>")
                PrintLine(3, "<title>" & System.Security.SecurityElement.Escape(WebcastTitle_tbox.Text) & "</title>")
                PrintLine(3, "<date>" & DateString & "</date>")
                PrintLine(3, "<presenter>" & System.Security.SecurityElement.Escape(PresenterName_tbox.Text) & "</presenter>")
                PrintLine(3, "<subfolder>" & SRemoteFolder & "</subfolder>")
                PrintLine(3, "<folder>" & PresenterNameString & "</folder>")

                PrintLine(3, "<email>" & EmailAddress_tbox.Text & "</email>")
                PrintLine(3, "<password>")
                PrintLine(3, wavelevel.silverlightplayerpassword)
                PrintLine(3, "</password>")
                PrintLine(3, "<flashstartmarker>")
                PrintLine(3, CStr(wavelevel.Startmarker))
                PrintLine(3, "</flashstartmarker>")

                PrintLine(3, "</settings>")
                PrintLine(3, "</StreamSettings>")
                FileClose(3)
            End If
            ' The progress bar is set to 50 even when no file was written, because this line sits
            ' outside the If.
            ProgressBar.Value = 50

        Catch ex As Exception
            ErrorHandler("PSA16")

            Try
                FileClose(3)
            Catch ex2 As Exception
                ErrorHandler("PSA17")

            End Try
        End Try


        Try
            If wavelevel.LiveWebcast = 1 And SUseXArchiver = 1 Then

            End If
        Catch ex As Exception

        End Try

        Try
            ProgressBar.Value = 55

        Catch ex As Exception
            '
        End Try

        Try
            ' In VB, And binds tighter than Or, so this reads as (remote kept and slides > 0) or
            ' (local kept and slides > 0) or captioning on. For example, Slides = 0 with
            ' IsCaptioning = 1 still adds markers.
            If wavelevel.KeepRemoteFile = 1 And wavelevel.Slides > 0 Or wavelevel.KeepLocalFile = 1 And wavelevel.Slides > 0 Or wavelevel.IsCaptioning = 1 Then

                RunCodeStats("STS18")
                StreamingStatus.ForeColor = Color.Black
                StreamingStatus.Text = "Adding File Markers. Takes Time..."
                pic.Image = ImageList1.Images.Item(2)

                Try
                    ' Markers are created here, after the encoder loop above has stopped
                    ' capturing.
                    expressionencoder.ExpressionCreateMarkers()
                Catch ex As Exception
                    ErrorHandler("PSA60")
                End Try

            End If
        Catch ex As Exception
            ErrorHandler("PSA60")
        End Try
        Try
            ProgressBar.Value = 80

        Catch ex As Exception
            '
        End Try

        Try
            If wavelevel.LiveWebcast = 1 And SUseXArchiver = 1 Then
                Delay(1)
            End If
        Catch ex As Exception
            ErrorHandler("PSA54")
        End Try
        ' These chat-page copies share one Try, so a failure here does not stop upload, mail,
        ' log and WebcastComplete.
        Try
        ' The first case is a dynamic-server session that is not live. The second is a live
        ' share-folder session. Both need a kept local copy and ASP chat, and then textwork.html
        ' overwrites chatpage.html in the session folder.
        If wavelevel.RunAsServerDynamic = 1 And wavelevel.LiveWebcast = 0 Then
            If wavelevel.KeepLocalFile = 1 Then
                If SChatType = "ASP" Then
                    My.Computer.FileSystem.CopyFile(wavelevel.RunAsServerLocalStreamFolder & "\textwork.html", wavelevel.SubFolderPath & "\chatpage.html", True)
                End If
            End If
        End If
        'for webcast from share folder post chat, copy back ripped html file
        If SWebcastFromShareFolder = 1 Then
            If wavelevel.LiveWebcast = 1 Then
                If wavelevel.KeepLocalFile = 1 Then
                    If SChatType = "ASP" Then
                        My.Computer.FileSystem.CopyFile(wavelevel.RunAsServerLocalStreamFolder & "\textwork.html", wavelevel.SubFolderPath & "\chatpage.html", True)
                    End If
                End If
            End If
        End If
        Catch ex As Exception
            '
        End Try
        'remove all slide thumbnails
        Try
            Dim foundFile As String
            ' Only files matching d*.htm in the slides subfolder are deleted. If that folder does
            ' not exist, GetFiles throws, PSA80 is logged, and the steps below still run.
            For Each foundFile In Directory.GetFiles(wavelevel.SubFolderPath & "\slides\", "d*.htm")
                File.Delete(foundFile)
            Next
        Catch ex As Exception
            ErrorHandler("PSA80")
        End Try

        Try

            If wavelevel.LiveWebcast = 1 Then

                '
                If wavelevel.KeepRemoteFile = 1 Then
                    'create
                    Try
                        ' The server account is created before any upload. Its errors are
                        ' swallowed, so the upload is still attempted.
                        ftpCreateServerAccount(UserName_tbox.Text)

                    Catch ex As Exception

                    End Try
                End If
            End If
            ProgressBar.Value = 40

        Catch ex As Exception
            ErrorHandler("PSA82")

        End Try



        Try
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 1 And SUseFTPDelivery = 1 Then

                ' The completion flag is reset to 0 before the upload starts. The wait loop
                ' further down spins until other code sets it to a nonzero value.
                wavelevel.UploadPostFilesComplete = 0
                wavelevel.CompleteFTPUploadorJustChat = 1
                ftpUploadPostFiles()

            End If
        Catch ex As Exception
            ErrorHandler("PSA84")
        End Try



        Try
            ' A live session that keeps only the local copy still calls the FTP upload, but with
            ' CompleteFTPUploadorJustChat set to 0 instead of 1. Share-folder mode skips this
            ' call.
            If wavelevel.LiveWebcast = 1 And RunAsServerDynamic = 0 And SUseFTPDelivery = 1 Then
                If wavelevel.KeepRemoteFile = 0 Then
                    If wavelevel.KeepLocalFile = 1 Then
                        If SWebcastFromShareFolder = 0 Then ' don't upload if in share folder mode
                            wavelevel.CompleteFTPUploadorJustChat = 0
                            ftpUploadPostFiles()
                        End If


                    End If
                End If
            End If
        Catch ex As Exception
            ErrorHandler("PSD84")
        End Try
        Try
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 0 And SUseFTPDelivery = 1 Then
                ' When the remote copy is not kept, the redirector is prepared over FTP instead.
                ftpPrepareRedirector()
            End If
        Catch ex As Exception
            ErrorHandler("PSA85")

        End Try

        Try
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 1 Then
            End If
        Catch ex As Exception
            ErrorHandler("PSA88")
        End Try


        Try
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 1 Then

                ' templink is set only here. In all other cases it keeps its earlier value, and
                ' the e-mail and log steps below read it only when the remote copy is kept.
                wavelevel.templink = SWebRoot & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & wavelevel.FTPRemoteFolderPath & "/" & "zenleria.html"
                Clipboard.Clear()
                Clipboard.SetText(wavelevel.templink)
            Else
            End If
        Catch ex As Exception
            ErrorHandler("CBD01")
        End Try


        Try
            EndofStreamNotification.Close()
        Catch ex As Exception
            ErrorHandler("CBD0C")
        End Try


        Try
            ' The wait uses the same live, remote and FTP conditions as the upload that reset the
            ' flag, plus not share-folder mode. DoEvents keeps the UI pumping meanwhile, and if
            ' the flag never changes, the loop does not end.
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 1 And SWebcastFromShareFolder = 0 And SUseFTPDelivery = 1 Then
                Do While wavelevel.UploadPostFilesComplete = 0
                    System.Windows.Forms.Application.DoEvents()
                Loop

            End If

        Catch ex As Exception
            ErrorHandler("PSA86")
        End Try

        Try
            If SWebcastFromShareFolder = 0 And SUseZenleRiaService = 1 And wavelevel.KeepRemoteFile = 1 And SSendEmail = 1 Then
                ' The service calls that follow all need service mode, a kept remote copy and no
                ' share-folder mode. Each one has its own Try, so a failed call does not block the
                ' next one, though all of them report the same code, CBDK1.
                ZenleRiaServerCall("Enotify")
            End If
        Catch ex As Exception
            ErrorHandler("CBDK1")
        End Try
        Try
            If SWebcastFromShareFolder = 0 And SUseZenleRiaService = 1 And wavelevel.KeepRemoteFile = 1 Then
                ZenleRiaServerCall("StopArchiving")
            End If
        Catch ex As Exception
            ErrorHandler("CBDK1")
        End Try
        Try
        Catch ex As Exception
            '
        End Try

        Try
            ' Markers are created on the server only when the marker counter is not zero.
            If SWebcastFromShareFolder = 0 And SUseZenleRiaService = 1 And wavelevel.KeepRemoteFile = 1 And Not (SilverlightMarkerCounter = 0) Then
                ZenleRiaServerCall("CreateMarkers")
            End If
        Catch ex As Exception
            ErrorHandler("CBDK1")
        End Try
        Try
            If SWebcastFromShareFolder = 0 And SUseZenleRiaService = 1 And wavelevel.KeepRemoteFile = 1 And wavelevel.CreatePodcastonServer = True Then

                ZenleRiaServerCall("Podcast")
            End If
        Catch ex As Exception
            ErrorHandler("CBDK1")
        End Try

twentythirteenbravo:
        Try
            ' When a live session's remote copy is not kept, it is removed through the service
            ' and, separately, through FTP, depending on which delivery settings are on.
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 0 And SUseZenleRiaService = 1 Then
                ZenleRiaServerCall("RemoveFromServer")
            End If
        Catch ex As Exception
            ErrorHandler("CBDR1")
        End Try

        Try
            If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 0 And SUseFTPDelivery = 1 Then


                ftpRemoveFolderonServer()


            End If
        Catch ex As Exception
            ErrorHandler("CBDFA")
        End Try

        Try
            ' Mail is sent only for a live session whose local and remote copies are kept. The body is templink.
            If wavelevel.KeepLocalFile = 1 And wavelevel.KeepRemoteFile = 1 And wavelevel.LiveWebcast = 1 And SUseSMTP = 1 Then


                Try

                    ' The same link is mailed to the address typed on the form, which serves as
                    ' both sender and recipient.
                    SendSMTPMail(EmailAddress_tbox.Text, EmailAddress_tbox.Text, "ZenleRia Posting " & WebcastTitle_tbox.Text, wavelevel.templink)

                Catch ex As Exception
                    ErrorHandler("PSA92")
                End Try
                Try
                    ' A second copy goes to the local admin address unless it equals the fixed
                    ' string compared here. Failures of this send are ignored without a report.
                    If SLocalAdminEmail <> "user@required.com" Then
                        SendSMTPMail(SLocalAdminEmail, SLocalAdminEmail, "ZenleRia Posting " & WebcastTitle_tbox.Text, wavelevel.templink)
                    End If

                Catch ex As Exception
                    'do nothing - may fail if authentication required in future
                End Try

            End If

        Catch ex As Exception
            ErrorHandler("PSA94")
        End Try
skipemail:
        Try
            'create log file
            If SSaveLog = 1 Then
                ' The log entry is appended only when some copy of the session was kept and log
                ' saving is on.
                If wavelevel.KeepLocalFile = 1 Or wavelevel.KeepRemoteFile = 1 Then
                    Dim outputfile As StreamWriter
                    Try
                        ' The settings path is joined to logs.txt with no separator, so it has to
                        ' end with one already.
                        wavelevel.LogFileLocation = wavelevel.ZenleRiaSettingsPath & "logs.txt"


                        ' aryText is indexed 0 to 7, so it must hold at least eight entries. If it
                        ' does not, the inner Catch silently skips the whole entry.
                        aryText(0) = "Username: " & UserName_tbox.Text & " " & Date.Today() & " " & TimeOfDay()


                        ' The server link is logged under the same condition that set templink, so
                        ' a local-only entry never records a stale link.
                        If wavelevel.LiveWebcast = 1 And wavelevel.KeepRemoteFile = 1 Then
                            aryText(1) = "Server Link: " & wavelevel.templink
                        Else
                            aryText(1) = "Local Session Only"
                        End If

                        aryText(2) = "Title: " & WebcastTitle_tbox.Text
                        aryText(3) = "Folder: " & WebcastFolder_tbox.Text
                        aryText(4) = "Local Folder: " & wavelevel.CompleteFilePath
                        If wavelevel.LiveWebcast = 1 Then
                            aryText(5) = "Live Webcast"
                        Else
                            aryText(5) = "Local Webcast"
                        End If
                        aryText(6) = "______________________________________________________"
                        aryText(7) = ""
                        ' The True argument opens the log in append mode, so each session adds
                        ' eight lines, ending with a rule line and a blank line.
                        outputfile = New StreamWriter(wavelevel.LogFileLocation, True)
                        For i = 0 To 7
                            outputfile.WriteLine(aryText(i))
                        Next i
                        outputfile.Close()
                        outputfile = Nothing
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception

        End Try

        ' WebcastComplete sits after every other step, each of which catches its own errors, so it
        ' runs even when earlier steps fail.
        Try
            ' Runs after every earlier step whatever their results.
            WebcastComplete()
        Catch ex As Exception
            ErrorHandler("PSA90")
        End Try

    End Sub

End Class
