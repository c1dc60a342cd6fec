' Prepares and starts a recording or webcast session from the main form. It locks the session
' controls and sets them by ProfileFormat, then builds the session name and folder from the course
' name, date and time. It writes the playlists, settings XML and HTML pages, and copies the
' player, chat and custom files into that folder. In server or share-folder mode it mirrors the
' folder into the user folder. It then resolves the pull address, starts the encoder through
' expressionencoder.ExpressionStream, starts audio-level monitoring and enables the
' running-session controls. Every step reads and writes shared fields on wavelevel and
' settingsmanagement, and most steps sit in their own Try so a failure is reported with a step
' code and setup continues. An encoder or monitoring failure, or an error that escapes to the
' outermost handler, ends the session through WebcastComplete and leaves Isrecording at 0.
Imports System.IO

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads UserName_tbox, WebcastFolder_tbox, WebcastTitle_tbox, PresenterName_tbox,
    ''' EmailAddress_tbox and wavelevel.CourseNameString to build paths and file contents, so these
    ''' must hold their final values before the call. On a successful run EncoderFailure ends at 0,
    ''' HasRunEncoder at 1 and Isrecording at 1. On every failure exit EncoderFailure is 1 and
    ''' Isrecording stays 0.
    ''' </summary>
    Public Sub Stream()

        ' Any exception that escapes an inner Try reaches the ST292 handler at the bottom. That
        ' handler shows a message, flags EncoderFailure and runs WebcastComplete. Most steps catch
        ' their own errors, so only the few unwrapped statements, such as the top-level
        ' RunCodeStats calls and If tests, can get there.
        Try

            Try
                Me.TopMost = True
            Catch ex As Exception

            End Try

            'Stream code
            Try

                ' The local preview and playback buttons are turned off for the session. Nothing
                ' in this method turns them back on.
                PreviewLocal.Enabled = False
                PreviewLastLive_btn.Enabled = False

                PlayLocal.Enabled = False
            Catch ex As Exception

            End Try

            Try
                ' Runs before the first ProfileFormat test below. Its errors are ignored, so the
                ' later tests use whatever ProfileFormat holds at that point.
                expressionencoder.ExpressionIdentifyProfileFormat()
            Catch ex As Exception

            End Try


            Try

                Try
                    ' Isrecording is set to 1 only as the very last statement of a successful run.
                    ' EncoderFailure stays 1 until the profile-dependent control setup below has
                    ' finished.
                    wavelevel.Isrecording = 0
                    wavelevel.EncoderFailure = 1
                Catch ex As Exception
                    errorhandling.ErrorHandler("SEEC01")
                End Try

                Try
                    ' Both transport labels show PushPull as it stands. The later pull-address and
                    ' archive steps compare it exactly against "Push" and "Pull".
                    TransportIdentifier.Text = wavelevel.PushPull
                    TransportIdentifierRight_label.Text = wavelevel.PushPull
                Catch ex As Exception
                    errorhandling.ErrorHandler("TRANSI")
                End Try
                Try
                Catch ex As Exception

                End Try

                Try
                    ' The upload watcher raises no events during setup and is switched back on
                    ' near the end. The early-exit failure paths return before that point, so
                    ' after a failed start the watcher stays off.
                    UploadFileSystemWatcher.EnableRaisingEvents = False
                Catch ex As Exception
                    errorhandling.ErrorHandler("UPRAS1")
                End Try

                Try
                    wavelevel.PermitExternalCapture = 0
                Catch ex As Exception

                End Try

                ' The progress bar goes to 10 here, 50 after the details pages, 30 before the
                ' encoder starts and 100 at the end. This statement has no Try of its own, so an
                ' error here goes straight to the ST292 handler.
                ProgressBar.Value = 10

                Try
                    Player.URL = ""
                Catch ex As Exception

                End Try
                Try
                    sUserInfoMainTab.Enabled = False
                    Profile_tab_btn.Enabled = False
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR01")
                    StatusCode_tb.Refresh()
                End Try
                Try
                    ' Index 5 needs at least six images in ImageList1, or the catch reports STR02.
                    ' A successful run later switches the picture to index 7.
                    pic.Image = ImageList1.Images(5)
                    Me.Update()
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR02")
                    StatusCode_tb.Refresh()
                End Try


                'determine Profile format and enable the appropriate buttons

                Try
                    ' Profile comparisons are exact, case-sensitive string tests. A ProfileFormat
                    ' that matches none of AUDIO, VIDEO, VDESKTOP or ADESKTOP leaves all of these
                    ' controls as they were. Only this AUDIO branch turns off Devices_btn and
                    ' Config_btn.
                    If wavelevel.ProfileFormat = "AUDIO" Then
                        Devices_btn.Enabled = False
                        Config_btn.Enabled = False

                        ImageBrowser_SendFile_btn.Enabled = True
                        Browser_SendImage_btn.Enabled = True
                        SendCaption.Enabled = True
                        PowerPoint_SendSlide_btn.Enabled = True
                        Powerpoint_OpenPresentation_btn.Enabled = True
                        ChatSendImage_btn.Enabled = True

                        ShowVideo.Enabled = False
                        PowerPointMain_btn.Enabled = True

                        VideoDesktopOverlay_picbox.Visible = False

                    End If
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR04")
                    StatusCode_tb.Refresh()
                End Try

                Try
                    ' Desktop profiles open the broadcast preview panel. When SExternalVideoWindow
                    ' is 1 the form is not widened. Otherwise ExpandOut runs only while Width is
                    ' below 1016, so a form already 1016 or wider is left alone.
                    If wavelevel.ProfileFormat = "VDESKTOP" Or wavelevel.ProfileFormat = "ADESKTOP" Then
                        'open panel to reveal broadcast preview
                        Try
                            If settingsmanagement.SExternalVideoWindow = 1 Then
                                'dont expand out
                            Else
                                If Me.Width < 1016 Then
                                    ExpandOut()
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                        ' Only the value 0 disables the expand and contract buttons. Any other
                        ' value of SExternalVideoWindow leaves them in their current state.
                        If settingsmanagement.SExternalVideoWindow = 0 Then
                            Expandout_btn.Enabled = False
                            Contractin_btn.Enabled = False
                        End If

                        ImageBrowser_SendFile_btn.Enabled = True
                        Browser_SendImage_btn.Enabled = True
                        PowerPoint_SendSlide_btn.Enabled = True
                        Powerpoint_OpenPresentation_btn.Enabled = True
                        ShowVideo.Enabled = False
                        ChatSendImage_btn.Enabled = True
                        SendCaption.Enabled = True


                        Try
                            ' The overlay is shown only for VDESKTOP with the preview embedded, so
                            ' ADESKTOP never gets it. "Not SExternalVideoWindow = 1" is read as
                            ' Not (x = 1), because comparison binds tighter than Not. With custom
                            ' files on, mask.png comes from AppPathy\customfiles. Image.FromFile
                            ' keeps that file locked while the picture box holds the image.
                            If wavelevel.ProfileFormat = "VDESKTOP" And Not settingsmanagement.SExternalVideoWindow = 1 Then
                                If settingsmanagement.SUseCustomFiles = 1 Then
                                    VideoDesktopOverlay_picbox.Visible = True
                                    VideoDesktopOverlay_picbox.Image = Image.FromFile(wavelevel.AppPathy & "\customfiles\mask.png")
                                    VideoDesktopShim_panel.Visible = True
                                    Me.Update()
                                Else
                                    VideoDesktopOverlay_picbox.Visible = True
                                    VideoDesktopShim_panel.Visible = True
                                    Me.Update()
                                End If
                            End If
                        Catch ex As Exception
                            ' A failure in the branch above, for example a missing mask.png, still
                            ' shows the overlay and shim panel, only without the custom mask
                            ' image.
                            VideoDesktopOverlay_picbox.Visible = True
                            VideoDesktopShim_panel.Visible = True

                        End Try

                    End If
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR08")
                    StatusCode_tb.Refresh()
                End Try
                Try


                    ' VIDEO enables the same send controls as AUDIO but hides the desktop overlay
                    ' and shim panel. It leaves the device and config buttons untouched.
                    If wavelevel.ProfileFormat = "VIDEO" Then
                        ImageBrowser_SendFile_btn.Enabled = True
                        Browser_SendImage_btn.Enabled = True
                        SendCaption.Enabled = True
                        PowerPoint_SendSlide_btn.Enabled = True
                        Powerpoint_OpenPresentation_btn.Enabled = True
                        Browser_SendImage_btn.Enabled = True
                        ChatSendImage_btn.Enabled = True
                        VideoDesktopOverlay_picbox.Visible = False
                        VideoDesktopShim_panel.Visible = False
                        PowerPointMain_btn.Enabled = True

                    End If

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR12")
                    StatusCode_tb.Refresh()
                End Try
                Try
                    wavelevel.EncoderFailure = 0
                Catch ex As Exception

                End Try
                Try
                    ' Start, Exit and profile selection stay locked while the session runs. The
                    ' enabled Stop button at the end is the way out.
                    StartStreaming.Enabled = False

                    ExitButton.Enabled = False
                    Profiles.Enabled = False
                    EncoderisStopped = 1
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR16")
                    StatusCode_tb.Refresh()
                End Try

                'Start system code ---------------------------------------

                Try

                    ' First naming pass. It uses tempdate and tempdate3 as they stood on entry,
                    ' because they are refreshed only further down. The second pass below
                    ' reassigns every value set here except RunAsServerLocalStreamFolder. That
                    ' field is assigned only here, from StreamPath as it stood before this call's
                    ' hyphen replacement.
                    wavelevel.PresenterNameNotification = wavelevel.CourseNameString & " " & wavelevel.tempdate & " " & wavelevel.tempdate3 & ".txt"
                    PresenterNameStringTemp = wavelevel.PresenterNameString
                    wavelevel.PresenterNameString = wavelevel.CourseNameString & " " & wavelevel.tempdate & " " & wavelevel.tempdate3
                    wavelevel.SubFolderPath = wavelevel.StreamPath & UserName_tbox.Text & "\" & WebcastFolder_tbox.Text & "\"
                    ' The user folder has no trailing separator. It later receives the mirror copy
                    ' of the session folder in server and share-folder modes, and it holds the
                    ' server-specific playlist, settings and redirect files.
                    wavelevel.RunAsServerLocalStreamFolder = wavelevel.StreamPath & UserName_tbox.Text

                    Try
                        ' Directory.CreateDirectory also creates any missing parent folders, so a
                        ' StreamPath that does not exist yet is built as well.
                        If Not Directory.Exists(wavelevel.SubFolderPath) Then
                            Directory.CreateDirectory(wavelevel.SubFolderPath)
                        End If

                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR20")
                    End Try

                    ' Example: CourseNameString "Intro Bio", date D and time T give
                    ' PresenterNameString "Intro Bio D T". SubFolderPath then ends in "u\f\Intro
                    ' Bio D T" for user u and webcast folder f.
                    wavelevel.SubFolderPath = wavelevel.SubFolderPath & wavelevel.PresenterNameString

                    wavelevel.FTPRemoteFolderPath = wavelevel.PresenterNameString

                    ' FTPRemoteFolderPath is hyphenated at once, giving "Intro-Bio-D-T".
                    ' SMILOutputFileName is built before the hyphen pass below, so it keeps the
                    ' spaces: "Intro Bio D T.smi".
                    wavelevel.FTPRemoteFolderPath = Replace(wavelevel.FTPRemoteFolderPath, " ", "-")

                    wavelevel.SMILOutputFileName = wavelevel.PresenterNameString & ".smi"

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR21")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    ' Replace works on whole strings. Spaces anywhere in SubFolderPath, including
                    ' in the user or webcast folder text, become hyphens. StreamPath is changed in
                    ' place, so later calls start from the hyphenated value. Replace uses binary
                    ' (case-sensitive) comparison by default.
                    wavelevel.StreamPath = Replace(wavelevel.StreamPath, " ", "-")
                    wavelevel.PresenterNameString = Replace(wavelevel.PresenterNameString, " ", "-")
                    wavelevel.PresenterNameNotification = Replace(wavelevel.PresenterNameNotification, " ", "-")
                    wavelevel.SubFolderPath = Replace(wavelevel.SubFolderPath, " ", "-")

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR22")
                    StatusCode_tb.Refresh()
                End Try

                Try
                    ' tempdate comes from DateString, which gives month-day-year joined by
                    ' hyphens. "& """ turns the TimeOfDay value into its time-only text. Colons
                    ' are not allowed in Windows file names, so they become hyphens in tempdate3
                    ' before it is used in folder and file names.
                    wavelevel.tempdate = DateAndTime.DateString
                    wavelevel.tempdate2 = DateAndTime.TimeOfDay & ""
                    wavelevel.tempdate3 = Replace(wavelevel.tempdate2, ":", "-")
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR18")
                    StatusCode_tb.Refresh()
                End Try

                Try


                    ' Second naming pass with the fresh date and time. The values set here and
                    ' hyphenated below are the ones used by every file written from this point on.
                    wavelevel.PresenterNameNotification = wavelevel.CourseNameString & " " & wavelevel.tempdate & " " & wavelevel.tempdate3 & ".txt"
                    PresenterNameStringTemp = wavelevel.PresenterNameString
                    wavelevel.PresenterNameString = wavelevel.CourseNameString & " " & wavelevel.tempdate & " " & wavelevel.tempdate3


                    ' StreamPath is already hyphenated here, but the user and webcast folder text
                    ' is not. So the folder created just below can differ from the final
                    ' hyphenated SubFolderPath, which is created afterwards.
                    wavelevel.SubFolderPath = wavelevel.StreamPath & UserName_tbox.Text & "\" & WebcastFolder_tbox.Text & "\"

                    Try
                        If Not Directory.Exists(wavelevel.SubFolderPath) Then
                            Directory.CreateDirectory(wavelevel.SubFolderPath)
                        End If

                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR20")
                    End Try

                    wavelevel.SubFolderPath = wavelevel.SubFolderPath & wavelevel.PresenterNameString

                    wavelevel.FTPRemoteFolderPath = wavelevel.PresenterNameString

                    wavelevel.FTPRemoteFolderPath = Replace(wavelevel.FTPRemoteFolderPath, " ", "-")

                    wavelevel.SMILOutputFileName = wavelevel.PresenterNameString & ".smi"
                Catch ex As Exception
                    errorhandling.ErrorHandler("STR21")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    wavelevel.StreamPath = Replace(wavelevel.StreamPath, " ", "-")
                    wavelevel.PresenterNameString = Replace(wavelevel.PresenterNameString, " ", "-")
                    wavelevel.PresenterNameNotification = Replace(wavelevel.PresenterNameNotification, " ", "-")
                    wavelevel.SubFolderPath = Replace(wavelevel.SubFolderPath, " ", "-")

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR22")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    'check to make sure the system has directories to move files to, if not create them

                    Try
                        ' Creates the final hyphenated session folder and its slides subfolder,
                        ' including any missing parents. CreateDirectory does not fail when a
                        ' folder already exists.
                        Directory.CreateDirectory(wavelevel.SubFolderPath)
                        Directory.CreateDirectory(wavelevel.SubFolderPath & "\slides")
                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR25")
                    End Try

                    Try
                        ' Creates slides\Thumbs.db as an empty file through file number 1, and
                        ' empties it if it already exists.
                        FileOpen(1, wavelevel.SubFolderPath & "\slides\Thumbs.db", OpenMode.Output)
                        FileClose(1)
                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR26")
                    End Try
                    errorhandling.RunCodeStats("MKD1")

                Catch ex As Exception
                    ' Closes file number 1 if the error struck between FileOpen and FileClose.
                    ' FileOpen with a number that is still open fails, and number 1 is opened
                    ' again below.
                    FileClose(1)
                    errorhandling.ErrorHandler("STR27")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    StreamingStatus.ForeColor = System.Drawing.Color.Black
                    StreamingStatus.Text = "Loading Webcast Profile..."

                Catch ex As Exception
                End Try

                Try

                    ' LiveWebcast 0 means record only. Any other value takes the Record/Webcast
                    ' branch.
                    If wavelevel.LiveWebcast = 0 Then
                        ConnectStatus.ForeColor = System.Drawing.Color.Black
                        ConnectStatus.Text = "Record"
                        errorhandling.RunCodeStats("RCM1")
                    Else
                        ConnectStatus.ForeColor = System.Drawing.Color.Black
                        ConnectStatus.Text = "Record/Webcast"
                        errorhandling.RunCodeStats("RCMS1")
                    End If

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR28")
                    StatusCode_tb.Refresh()
                End Try


                Try
                    errorhandling.RunCodeStats("STS16")
                    ' Writes livestream.wvx as an ASX playlist of three entries: a 2-second
                    ' connectingtowebcast.gif, the live stream at WMBitrate=500000, then the gif
                    ' again. The set repeats up to 9999 times. The gif is referenced relatively
                    ' and copied into the same folder further down. The stream address is
                    ' SStreamPrefix alone when SLockStreamPrefix is 1, otherwise prefix plus user
                    ' name, e.g. prefix P and user u give "Pu?WMBitrate=500000".
                    wavelevel.StreamWVXFileName = wavelevel.SubFolderPath & "\livestream.wvx"
                    FileOpen(3, wavelevel.StreamWVXFileName, OpenMode.Output)
                    PrintLine(3, "<ASX VERSION=""3.0"">")
                    PrintLine(3, "")
                    PrintLine(3, "<REPEAT COUNT=""9999"">")
                    PrintLine(3, "<ENTRY>")
                    PrintLine(3, "<DURATION VALUE=""00:00:2.0""/>")
                    PrintLine(3, "<REPEAT COUNT=""1"">")
                    PrintLine(3, "<ref href=""connectingtowebcast.gif"" />")
                    PrintLine(3, "</REPEAT>")
                    PrintLine(3, "</ENTRY>")
                    PrintLine(3, "<ENTRY>")
                    If settingsmanagement.SLockStreamPrefix = 1 Then
                        PrintLine(3, "<ref href=""" & settingsmanagement.SStreamPrefix & "?WMBitrate=500000"" />")
                    Else
                        PrintLine(3, "<ref href=""" & settingsmanagement.SStreamPrefix & UserName_tbox.Text & "?WMBitrate=500000"" />")
                    End If
                    PrintLine(3, "</ENTRY>")
                    PrintLine(3, "<ENTRY>")
                    PrintLine(3, "<DURATION VALUE=""00:00:2.0""/>")
                    PrintLine(3, "<REPEAT COUNT=""1"">")
                    PrintLine(3, "<ref href=""connectingtowebcast.gif"" />")
                    PrintLine(3, "</REPEAT>")
                    PrintLine(3, "</ENTRY>")
                    PrintLine(3, "</REPEAT>")

                    PrintLine(3, "")
                    PrintLine(3, "</ASX>")
                    FileClose(3)

                Catch ex As Exception
                    FileClose(3)
                    errorhandling.ErrorHandler("STR30")
                    StatusCode_tb.Refresh()
                End Try

                Try
                    errorhandling.RunCodeStats("STS16")
                    ' safari.wvx uses the same stream address rule at WMBitrate=400000, as a
                    ' single entry with no splash gif and no repeat. StreamWVXFileName is
                    ' reassigned for each file and ends holding the last one written.
                    wavelevel.StreamWVXFileName = wavelevel.SubFolderPath & "\safari.wvx"
                    FileOpen(4, wavelevel.StreamWVXFileName, OpenMode.Output)
                    PrintLine(4, "<ASX VERSION=""3.0"">")
                    PrintLine(4, "")
                    PrintLine(4, "<ENTRY>")
                    If settingsmanagement.SLockStreamPrefix = 1 Then
                        PrintLine(4, "<ref href=""" & settingsmanagement.SStreamPrefix & "?WMBitrate=400000"" />")
                    Else
                        PrintLine(4, "<ref href=""" & settingsmanagement.SStreamPrefix & UserName_tbox.Text & "?WMBitrate=400000"" />")
                    End If
                    PrintLine(4, "</ENTRY>")
                    PrintLine(4, "")
                    PrintLine(4, "</ASX>")
                    FileClose(4)

                Catch ex As Exception
                    FileClose(4)
                    errorhandling.ErrorHandler("STR32")
                    StatusCode_tb.Refresh()
                End Try

                Try
                    errorhandling.RunCodeStats("STS11")
                    ' silverlight.xml carries only the transport address, under the same prefix
                    ' rule. "" & makes sure the value is printed as text.
                    wavelevel.StreamWVXFileName = wavelevel.SubFolderPath & "\silverlight.xml"
                    FileOpen(5, wavelevel.StreamWVXFileName, OpenMode.Output)
                    PrintLine(5, "<?xml version=""1.0"" ?>")
                    PrintLine(5, "<StreamSettings>")
                    PrintLine(5, "<transport>")

                    If settingsmanagement.SLockStreamPrefix = 1 Then
                        PrintLine(5, "" & settingsmanagement.SStreamPrefix)
                    Else
                        PrintLine(5, "" & settingsmanagement.SStreamPrefix & UserName_tbox.Text)
                    End If

                    PrintLine(5, "</transport>")
                    PrintLine(5, "</StreamSettings>")
                    FileClose(5)

                Catch ex As Exception
                    FileClose(5)
                    errorhandling.ErrorHandler("STR34")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    'Check for Share IP and overide IP to prepare for webcast from share file folder
                    'If Preparing a Webcast for a Chrome/Chrome Folder Share folder, the Encoding machine
                    'will build the folder locally, create a ASX file that points to the local machine's IP, insteady of
                    'an edge server. The user will then share the folder, iusing the smb protocol to the Edge Server
                    'SHARE-FOLDER-MODE
                    If settingsmanagement.SWebcastFromShareFolder = 1 Then


                    End If

                Catch ex As Exception

                End Try

                Try

                    errorhandling.RunCodeStats("STS16")
                    ' stream.wvx is the playlist that webcast.xml names as transport. With
                    ' progressive delivery it points at stream_001.wmv in the same folder.
                    ' Otherwise it builds SPostStreamingPrefix &
                    ' "u/f/Intro-Bio-D-T/stream_001.wmv" from the hyphenated session name. The
                    ' inner Try lets the file be finished with its closing tags even if building
                    ' the ref fails.
                    wavelevel.StreamWVXFileName = wavelevel.SubFolderPath & "\stream.wvx"
                    FileOpen(3, wavelevel.StreamWVXFileName, OpenMode.Output)

                    PrintLine(3, "<ASX VERSION=""3.0"">")
                    PrintLine(3, "")
                    PrintLine(3, "<ENTRY>")

                    Try
                        If settingsmanagement.SUseProgressiveDelivery = 1 Then
                            PrintLine(3, "<ref href=""stream_001.wmv"" />")
                        Else
                            PrintLine(3, "<ref href=""" & settingsmanagement.SPostStreamingPrefix & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & wavelevel.PresenterNameString & "/stream_001.wmv" & """ />")
                        End If
                    Catch ex As Exception

                    End Try

                    PrintLine(3, "</ENTRY>")
                    PrintLine(3, "")
                    PrintLine(3, "</ASX>")
                    FileClose(3)

                    errorhandling.RunCodeStats("STS16A")

                Catch ex As Exception
                    FileClose(3)
                    errorhandling.ErrorHandler("STR36")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    ' Underscores in the title become spaces for details.html only.
                    ' podcastdetails.html, webcast.xml and the redirect file use the raw title
                    ' text.
                    wavelevel.TitleWithSpaces = WebcastTitle_tbox.Text
                    wavelevel.TitleWithSpaces = wavelevel.TitleWithSpaces.Replace("_", " ")


                    errorhandling.RunCodeStats("DTS13")
                    wavelevel.DETAILSOutputFileName = wavelevel.SubFolderPath & "\details.html"

                    ' File number 1 is free again because the Thumbs.db step closed it. The Media
                    ' Type line is written only for AUDIO and VIDEO, so desktop profiles get a
                    ' page without one.
                    FileOpen(1, wavelevel.DETAILSOutputFileName, OpenMode.Output)
                    PrintLine(1, "<HTML>")
                    PrintLine(1, "<HEAD>")
                    PrintLine(1, "<style type=""text/css"">")
                    PrintLine(1, "<!--")
                    PrintLine(1, ".style3 {")
                    PrintLine(1, "font-size: 12px;")
                    PrintLine(1, "font-family: Arial, Helvetica, sans-serif;")
                    PrintLine(1, "color: #ffffff;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:alink {")
                    PrintLine(1, "color: #ffffff;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:visited {")
                    PrintLine(1, "color: #fff9dd;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:hover {")
                    PrintLine(1, "color: #FFFFFF;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:active {")
                    PrintLine(1, "color: #FFFFFF;")
                    PrintLine(1, "}")
                    PrintLine(1, "-->")
                    PrintLine(1, "</style>")
                    PrintLine(1, "</HEAD>")
                    PrintLine(1, "<BODY bgcolor=""#000000""  ""TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0"">")
                    PrintLine(1, "<center>")
                    PrintLine(1, "<span class=""style3"">")
                    PrintLine(1, "<BR>")
                    PrintLine(1, "Title: " & wavelevel.TitleWithSpaces & "<BR>")
                    PrintLine(1, "Date: " & DateAndTime.DateString & "<BR>")
                    PrintLine(1, "Presenter: " & PresenterName_tbox.Text & "<BR>")
                    PrintLine(1, "Email: " & wavelevel.PresenterEmailString & "<BR>")
                    If wavelevel.ProfileFormat = "AUDIO" Then
                        PrintLine(1, "Media Type: Audio/Slides<BR>")
                    End If
                    If wavelevel.ProfileFormat = "VIDEO" Then
                        PrintLine(1, "Media Type: Video/Slides<BR>")
                    End If
                    PrintLine(1, "</span>")
                    PrintLine(1, "</center>")
                    PrintLine(1, "</BODY>")
                    PrintLine(1, "</HTML>")
                    FileClose(1)

                    errorhandling.RunCodeStats("SSM4")
                    ProgressBar.Value = 50

                Catch ex As Exception
                    FileClose(1)
                    errorhandling.ErrorHandler("STR40")
                End Try

                Try

                    errorhandling.RunCodeStats("DTS13")
                    wavelevel.DETAILSOutputFileName = wavelevel.SubFolderPath & "\podcastdetails.html"
                    FileOpen(1, wavelevel.DETAILSOutputFileName, OpenMode.Output)
                    PrintLine(1, "<HTML>")
                    PrintLine(1, "<HEAD>")
                    PrintLine(1, "<style type=""text/css"">")
                    PrintLine(1, "<!--")
                    PrintLine(1, ".style3 {")
                    PrintLine(1, "font-size: 12px;")
                    PrintLine(1, "font-family: Arial, Helvetica, sans-serif;")
                    PrintLine(1, "color: #ffffff;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:alink {")
                    PrintLine(1, "color: #ffffff;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:visited {")
                    PrintLine(1, "color: #ffffff;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:hover {")
                    PrintLine(1, "color: #FFFFFF;")
                    PrintLine(1, "}")
                    PrintLine(1, "a:active {")
                    PrintLine(1, "color: #FFFFFF;")
                    PrintLine(1, "}")
                    PrintLine(1, "-->")
                    PrintLine(1, "</style>")
                    PrintLine(1, "</HEAD>")
                    PrintLine(1, "<BODY bgcolor=""#000000""  ""TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0 link=white alink=white vlink=white"">")
                    PrintLine(1, "<center>")
                    PrintLine(1, "<span class=""style3"">")
                    wavelevel.ItunesTruncatedLink = settingsmanagement.SWebRoot
                    wavelevel.ItunesTruncatedLink = Replace(wavelevel.ItunesTruncatedLink, "http://", "itpc://")
                    ' flashplayer.html is a relative link and is copied into the same session
                    ' folder further down.
                    PrintLine(1, "<BR><a href=""flashplayer.html"" target=""_parent"">Flash Viewer</a>")
                    PrintLine(1, "<BR>")
                    PrintLine(1, "<BR><a href=""" & wavelevel.ItunesTruncatedLink & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & wavelevel.PresenterNameString & "/podcast.xml" & """>Video Podcast</a>")
                    PrintLine(1, "<BR><a href=""" & wavelevel.ItunesTruncatedLink & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & wavelevel.PresenterNameString & "/mp3.xml" & """>Audio Podcast</a>")
                    PrintLine(1, "<BR>")
                    PrintLine(1, "<BR>")
                    PrintLine(1, "Title: " & WebcastTitle_tbox.Text & "<BR>")
                    PrintLine(1, "Date: " & DateAndTime.DateString & "<BR>")
                    PrintLine(1, "Presenter: " & PresenterName_tbox.Text & "<BR>")
                    PrintLine(1, "Email: " & wavelevel.PresenterEmailString & "<BR>")
                    If wavelevel.ProfileFormat = "AUDIO" Then
                        PrintLine(1, "Media Type: Audio/Slides<BR>")
                    End If
                    If wavelevel.ProfileFormat = "VIDEO" Then
                        PrintLine(1, "Media Type: Video/Slides<BR>")
                    End If
                    PrintLine(1, "</span>")
                    PrintLine(1, "</center>")
                    PrintLine(1, "</BODY>")
                    PrintLine(1, "</HTML>")
                    FileClose(1)

                    errorhandling.RunCodeStats("SSM4")
                    ProgressBar.Value = 50

                Catch ex As Exception
                    FileClose(1)
                    errorhandling.ErrorHandler("STR41A")
                End Try
                'Start Streaming.....
                Try

                    errorhandling.RunCodeStats("STS19")
                    'Copy all the player files to the presentation directory.
                    StreamingStatus.ForeColor = System.Drawing.Color.Black
                    ' Every source path below is the plain concatenation AppPathy &
                    ' SourcePlayerFiles & name, so SourcePlayerFiles has to carry its own
                    ' separators. Each copy overwrites an existing target. The per-file Try blocks
                    ' let a missing source skip only that file, and they report nothing.
                    StreamingStatus.Text = "Preparing Standalone Player..."


                    'Copy standalone branding
                    Try
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "topbarthin.gif", wavelevel.SubFolderPath & "\topbarthin.gif", True)
                    Catch ex As Exception

                    End Try

                    Try
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "brandingsmall.gif", wavelevel.SubFolderPath & "\brandingsmall.gif", True)
                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR42")
                    StatusCode_tb.Refresh()
                End Try

                Try
                    errorhandling.RunCodeStats("STS20")
                    StreamingStatus.ForeColor = System.Drawing.Color.Black
                    StreamingStatus.Text = "Preparing Standalone Player..."
                    Try
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "SteelExternalAll.swf", wavelevel.SubFolderPath & "\SteelExternalAll.swf", True)
                    Catch ex As Exception

                    End Try
                    Try
                        ' flash.swf and flashplayer.html share one Try, so if flash.swf fails,
                        ' flashplayer.html is not copied either.
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "flash.swf", wavelevel.SubFolderPath & "\flash.swf", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "flashplayer.html", wavelevel.SubFolderPath & "\flashplayer.html", True)

                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR43")
                    StatusCode_tb.Refresh()
                End Try

                Try

                    Try
                        ' This gif is the splash image that livestream.wvx and the server
                        ' stream.wvx play between connection attempts.
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "connectingtowebcast.gif", wavelevel.SubFolderPath & "\connectingtowebcast.gif", True)
                    Catch ex As Exception

                    End Try

                    Try
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "slides.html", wavelevel.SubFolderPath & "\slides.html", True)
                    Catch ex As Exception

                    End Try

                    Try
                        ' The same slides.html source is copied a second time under the name
                        ' printslides.html.
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "slides.html", wavelevel.SubFolderPath & "\printslides.html", True)
                    Catch ex As Exception

                    End Try

                    Try
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "blank.html", wavelevel.SubFolderPath & "\blank.html", True)
                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    errorhandling.ErrorHandler("STR46")
                End Try
                'copy the approate chat file m teh presentation directory.
                Try
                    'user chose asp chat...we need to look at the unecrypt ini file because this is
                    'the only place where the chat type has been set correctly.
                    If wavelevel.LiveWebcast = 0 Or (wavelevel.RunAsServerDynamic = 0 And settingsmanagement.SChatType = "None") Then
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\chatpage.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\textwork.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\text.asp", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\chatlog.txt", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\chat.asp", True)
                    End If

                Catch ex As Exception
                    errorhandling.ErrorHandler("SZR41B")
                    StatusCode_tb.Refresh()
                End Try

                ' Only for live, server or share-folder sessions. With LiveWebcast 0,
                ' RunAsServerDynamic 1 and chat type "ASP", the placeholders are written above and
                ' again below, then the ASP branch overwrites them with the real chat files, so
                ' the ASP set wins. For the URL type, only chatpage.html is generated, so the
                ' other chat names exist only when the placeholder steps ran.
                If wavelevel.LiveWebcast = 1 Or wavelevel.RunAsServerDynamic = 1 Or settingsmanagement.SWebcastFromShareFolder = 1 Then
                    'copy the approate  chataspecification
                    'only do if the video is live. (or running as a server)


                    Try
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "chatpage.asp", wavelevel.SubFolderPath & "\chatpage.asp", True)
                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR42")
                    End Try



                    Try
                        If settingsmanagement.SChatType = "None" Or wavelevel.LiveWebcast = 0 Then
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\chatpage.html", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\textwork.html", True)
                        End If

                    Catch ex As Exception
                        errorhandling.ErrorHandler("STRA3")
                    End Try

                    Try
                        If settingsmanagement.SChatType = "None" Or wavelevel.LiveWebcast = 0 Then
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\text.asp", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\chatlog.txt", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "nochat.html", wavelevel.SubFolderPath & "\chat.asp", True)
                        End If

                    Catch ex As Exception
                        errorhandling.ErrorHandler("STT3")
                    End Try


                    Try
                        'user chose asp chat...we need to look at the unecrypt ini file because this is
                        'the only place where the chat type has been set correctly.
                        If settingsmanagement.SChatType = "ASP" Then

                            ' The six ASP chat files share one Try, so the first missing source
                            ' stops the rest of the set and reports STR44.
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "chatpage.html", wavelevel.SubFolderPath & "\chatpage.html", True)

                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "chat.asp", wavelevel.SubFolderPath & "\chat.asp", True)

                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "text.asp", wavelevel.SubFolderPath & "\text.asp", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "textwork.html", wavelevel.SubFolderPath & "\textwork.html", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "chatlog.txt", wavelevel.SubFolderPath & "\chatlog.txt", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "ajax.js", wavelevel.SubFolderPath & "\ajax.js", True)

                        End If
                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR44")
                    End Try

                    Try

                        ' user chose URL chat
                        If settingsmanagement.SChatType = "URL" Then

                            'create the chat page for the presentation

                            wavelevel.ChapPageOutputFileName = wavelevel.SubFolderPath & "\chatpage.html"

                            ' The URL chat page is a single link to SChatURL that opens in the
                            ' parent frame. It overwrites any placeholder chatpage.html written
                            ' above.
                            FileOpen(2, wavelevel.ChapPageOutputFileName, OpenMode.Output)
                            PrintLine(2, "<HTML>")
                            PrintLine(2, "<BODY bgcolor=""#fcf9f0"" TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0"">")
                            PrintLine(2, "<center>")
                            PrintLine(2, "<BR>")
                            PrintLine(2, "<FONT FACE=Arial color=#000000 size=1>")
                            PrintLine(2, "<BR><a href=""" & settingsmanagement.SChatURL & """ target=""_parent"">Live Chat Link</a>")
                            PrintLine(2, "</center>")
                            PrintLine(2, "</FONT>")
                            PrintLine(2, "</BODY>")
                            PrintLine(2, "</HTML>")
                            FileClose(2)

                        End If
                    Catch ex As Exception
                        errorhandling.ErrorHandler("STR46")
                        ' Releases file number 2 if writing the URL chat page failed after
                        ' FileOpen.
                        FileClose(2)

                    End Try

                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("STR50")
                StatusCode_tb.Refresh()
            End Try

            errorhandling.RunCodeStats("STS20")

            Try
                ' These four copies share one Try, so a failure skips the remaining ones.
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "help.html", wavelevel.SubFolderPath & "\help.html", True)
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "standalone.wvx", wavelevel.SubFolderPath & "\standalone.wvx", True)
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "live.js", wavelevel.SubFolderPath & "\live.js", True)
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "local.js", wavelevel.SubFolderPath & "\local.js", True)

            Catch ex As Exception
                errorhandling.ErrorHandler("STR51")

            End Try
            Try
                ' index.html and eventstatus.gif are copied only for server or share-folder
                ' sessions. They then reach the user folder through the mirror copy below.
                If wavelevel.RunAsServerDynamic = 1 Or settingsmanagement.SWebcastFromShareFolder = 1 Then
                    System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "index.html", wavelevel.SubFolderPath & "\index.html", True)
                    'copy the gif file used by the server 
                    System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "eventstatus.gif", wavelevel.SubFolderPath & "\eventstatus.gif", True)
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("STR52")
            End Try

            Try
                'silverlight
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "silverlight.html", wavelevel.SubFolderPath & "\zenleria.html", True)
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "silverlight.html", wavelevel.SubFolderPath & "\silverlight.html", True)
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "ZenleriaSilverlight.xap", wavelevel.SubFolderPath & "\ZenleriaSilverlight.xap", True)
            Catch ex As Exception
                errorhandling.ErrorHandler("STR53")
            End Try

            Try
                System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "player.html", wavelevel.SubFolderPath & "\player.html", True)
            Catch ex As Exception
                errorhandling.ErrorHandler("STR54")
            End Try

            Try


                ' Each listed profile produces standalonemp.html, mediaplayer.html and html5.html
                ' in the session folder, each from a different source set. VIDEO and AUDIO also
                ' get their splash or audio images, taken from customfiles when SUseCustomFiles is
                ' 1. A ProfileFormat outside the four cases copies none of these. Each case shares
                ' one Try, so one missing file stops the rest of that case.
                Select Case wavelevel.ProfileFormat
                    Case "VIDEO"
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "standalone.html", wavelevel.SubFolderPath & "\standalonemp.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "mediaplayer.html", wavelevel.SubFolderPath & "\mediaplayer.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "html5player.html", wavelevel.SubFolderPath & "\html5.html", True)
                        If settingsmanagement.SUseCustomFiles = 1 Then
                            System.IO.File.Copy(wavelevel.AppPathy & "\customfiles\videosplashscreen.jpg", wavelevel.SubFolderPath & "\videosplashscreen.jpg", True)
                        Else
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "videosplashscreen.jpg", wavelevel.SubFolderPath & "\videosplashscreen.jpg", True)
                        End If
                    Case "AUDIO"
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "standalone.html", wavelevel.SubFolderPath & "\standalonemp.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "mediaplayer.html", wavelevel.SubFolderPath & "\mediaplayer.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "html5playeraudio.html", wavelevel.SubFolderPath & "\html5.html", True)
                        If settingsmanagement.SUseCustomFiles = 1 Then
                            System.IO.File.Copy(wavelevel.AppPathy & "\customfiles\audioonly.png", wavelevel.SubFolderPath & "\audioonly.png", True)
                            System.IO.File.Copy(wavelevel.AppPathy & "\customfiles\videosplashscreen.jpg", wavelevel.SubFolderPath & "\videosplashscreen.jpg", True)
                        Else
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "audioonly.png", wavelevel.SubFolderPath & "\audioonly.png", True)
                            System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "videosplashscreen.jpg", wavelevel.SubFolderPath & "\videosplashscreen.jpg", True)
                        End If
                    Case ("ADESKTOP")
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "standalonedesktop.html", wavelevel.SubFolderPath & "\standalonemp.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "mediaplayerdesktop.html", wavelevel.SubFolderPath & "\mediaplayer.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "html5playeraudiodesktop.html", wavelevel.SubFolderPath & "\html5.html", True)
                    Case ("VDESKTOP")
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "standalonedesktop.html", wavelevel.SubFolderPath & "\standalonemp.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "mediaplayerdesktop.html", wavelevel.SubFolderPath & "\mediaplayer.html", True)
                        System.IO.File.Copy(wavelevel.AppPathy & wavelevel.SourcePlayerFiles & "html5playerdesktop.html", wavelevel.SubFolderPath & "\html5.html", True)

                End Select
            Catch ex As Exception
                errorhandling.ErrorHandler("STR55")
                StatusCode_tb.Refresh()
            End Try

            Try
                ' Startmarker is reset to 0 before it is written as both startmarker and
                ' flashstartmarker into each webcast.xml.
                wavelevel.Startmarker = 0
            Catch ex As Exception

            End Try
            Try
                errorhandling.RunCodeStats("STS21")
                ' The server-mode webcast.xml below repeats every element of this file except the
                ' silverlight address, so a change to the settings written here usually needs the
                ' same change there. Only username, title, presenter and email go through
                ' SecurityElement.Escape. The other values are written as they are.
                wavelevel.WebcastOutputFileName = wavelevel.SubFolderPath & "\webcast.xml"
                FileOpen(3, wavelevel.WebcastOutputFileName, OpenMode.Output)
                PrintLine(3, "<?xml version=""1.0"" ?>")
                PrintLine(3, "<StreamSettings>")
                PrintLine(3, "<settings>")
                PrintLine(3, "<silverlight>")
                Try
                    If wavelevel.FileType = "WMV" Then

                        If settingsmanagement.SLockStreamPrefix = 1 Then
                            wavelevel.TempSilverlightPointer = settingsmanagement.SStreamPrefix
                        Else
                            wavelevel.TempSilverlightPointer = settingsmanagement.SStreamPrefix & UserName_tbox.Text
                        End If
                        wavelevel.TempSilverlightPointer = Replace(wavelevel.TempSilverlightPointer, "mms://", "http://")
                        If settingsmanagement.SUseProgressiveDelivery = 1 Then
                            wavelevel.TempSilverlightPointer = "stream_001.wmv"
                        End If
                        If settingsmanagement.SUseMulticast = 1 Then
                            wavelevel.TempSilverlightPointer = "stream_001.nsc"
                        End If
                        PrintLine(3, wavelevel.TempSilverlightPointer)
                    End If
                    If wavelevel.FileType = "LSS264" Then
                        PrintLine(3, settingsmanagement.SLiveSmoothStreamingPrefix & UserName_tbox.Text & ".ism")
                    End If
                Catch ex As Exception

                End Try
                PrintLine(3, "</silverlight>")
                PrintLine(3, "<silverlightskin>" & settingsmanagement.SSilverlightSkin & "</silverlightskin>")
                PrintLine(3, "<transport>")
                ' The transport is the stream.wvx written above in the session folder, and in
                ' server mode the one that replaces it in the user folder.
                PrintLine(3, "stream.wvx")
                PrintLine(3, "</transport>")
                PrintLine(3, "<startmarker>")
                PrintLine(3, "" & wavelevel.Startmarker & "")
                PrintLine(3, "</startmarker>")
                PrintLine(3, "<lastmarker>")
                ' lastmarker takes the current Slides value. splashslide and captions are written
                ' as a fixed 1.
                PrintLine(3, "" & wavelevel.Slides & "")
                PrintLine(3, "</lastmarker>")
                PrintLine(3, "<splashslide>")
                PrintLine(3, "" & 1 & "")
                PrintLine(3, "</splashslide>")
                PrintLine(3, "<profileformat>")
                PrintLine(3, "" & wavelevel.ProfileFormat & "")
                PrintLine(3, "</profileformat>")
                PrintLine(3, "<thumbnailname>")

                ' SlidesPostfix is built here from the final session name, as it is again further
                ' down, so this file and the user-folder webcast.xml carry the same value.
                wavelevel.SlidesPostfix = "=" & settingsmanagement.SRemoteFolder & "=" & wavelevel.PresenterNameString & "="
                PrintLine(3, "" & wavelevel.SlidesPostfix & "")
                PrintLine(3, "</thumbnailname>")

                PrintLine(3, "<deliverymode>")
                PrintLine(3, "live")
                PrintLine(3, "</deliverymode>")

                PrintLine(3, "<enabledsilverlightbuttons>")
                PrintLine(3, "" & settingsmanagement.SEnabledSilverlightButtons & "")
                PrintLine(3, "</enabledsilverlightbuttons>")

                PrintLine(3, "<captions>")
                PrintLine(3, "" & 1 & "")
                PrintLine(3, "</captions>")

                PrintLine(3, "<usewebcaptions>")
                PrintLine(3, "" & settingsmanagement.SUseWebCaptionURLinPlayers & "")
                PrintLine(3, "</usewebcaptions>")

                PrintLine(3, "<webcaptionurl>")
                PrintLine(3, "" & settingsmanagement.SWebCaptionURL & "")
                PrintLine(3, "</webcaptionurl>")

                PrintLine(3, "<SAutoCaptionOn>")
                PrintLine(3, "" & settingsmanagement.SAutoCaptionOn & "")
                PrintLine(3, "</SAutoCaptionOn>")

                PrintLine(3, "<enablecustomstartslide>")
                PrintLine(3, "" & settingsmanagement.SEnableCustomStartSlide & "")
                PrintLine(3, "</enablecustomstartslide>")

                'remeber as usernames are change, this logic needs to change to be dynamic.
                PrintLine(3, "<username>" & System.Security.SecurityElement.Escape(UserName_tbox.Text) & "</username>")
                PrintLine(3, "<title>" & System.Security.SecurityElement.Escape(WebcastTitle_tbox.Text) & "</title>")
                PrintLine(3, "<date>" & DateAndTime.DateString & "</date>")
                PrintLine(3, "<presenter>" & System.Security.SecurityElement.Escape(PresenterName_tbox.Text) & "</presenter>")
                PrintLine(3, "<subfolder>" & settingsmanagement.SRemoteFolder & "</subfolder>")
                PrintLine(3, "<folder>" & wavelevel.PresenterNameString & "</folder>")
                PrintLine(3, "<email>" & System.Security.SecurityElement.Escape(EmailAddress_tbox.Text) & "</email>")
                PrintLine(3, "<password>")
                ' The player password is written into this file as plain, unescaped text.
                PrintLine(3, "" & wavelevel.silverlightplayerpassword & "")
                PrintLine(3, "</password>")
                PrintLine(3, "<flashstartmarker>")
                PrintLine(3, "" & wavelevel.Startmarker & "")
                PrintLine(3, "</flashstartmarker>")
                PrintLine(3, "</settings>")
                PrintLine(3, "</StreamSettings>")
                FileClose(3)

            Catch ex As Exception
                FileClose(3)

                errorhandling.ErrorHandler("STRZ60")
                StatusCode_tb.Refresh()
            End Try

            Try
                ' The final assignment wins. Example: remote folder rf and session "Intro-Bio-D-T"
                ' give "=rf=Intro-Bio-D-T=", the value the server-mode webcast.xml below writes as
                ' thumbnailname.
                wavelevel.SlidesPostfix = wavelevel.tempdate & "-" & wavelevel.tempdate3 & "-"
                wavelevel.SlidesPostfix = Replace(wavelevel.SlidesPostfix, " ", "-")
                'dynamic change 92810
                wavelevel.SlidesPostfix = "=" & settingsmanagement.SRemoteFolder & "=" & wavelevel.PresenterNameString & "="

            Catch ex As Exception
            End Try


            Try
                Try
                    ' Runs after all player copies, so custom files win over them. It also runs
                    ' before the mirror copy, so the user folder gets them too. GetFiles with
                    ' "*.*" lists only the top level of customfiles, so its subfolders are not
                    ' copied.
                    Dim di As New IO.DirectoryInfo(wavelevel.AppPathy & "\customfiles\")
                    Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
                    Dim fi As IO.FileInfo
                    ' A custom file replaces a file of the same name already in the session folder,
                    ' such as a player file or a splash image copied above. A missing customfiles
                    ' folder makes GetFiles throw and skips the whole step.
                    For Each fi In aryFi
                        'if a custom file, copy into the presentation files directory
                        System.IO.File.Copy(wavelevel.AppPathy & "\customfiles\" & fi.Name, wavelevel.SubFolderPath & "\" & fi.Name, True)
                    Next
                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try



            'Check for nonchat parent folder. This is a  hack because the dynamic webcast chat pages are always locataed
            'within a "Chat" folder when runonserverdynamic is used
            If wavelevel.RunAsServerDynamic = 1 Or settingsmanagement.SWebcastFromShareFolder = 1 Then
                ' Deletes the files directly in the user folder and in its slides subfolder.
                ' Subfolders such as earlier session folders under it are not touched. If the user
                ' folder does not exist, the first GetFiles throws and both deletions are skipped
                ' without a report.
                Try
                    Try
                        For Each foundFile As String In Directory.GetFiles(wavelevel.RunAsServerLocalStreamFolder, "*.*")
                            'delete all files under Chat
                            File.Delete(foundFile)
                        Next
                        For Each slidesFile As String In Directory.GetFiles(wavelevel.RunAsServerLocalStreamFolder & "\slides\", "*.*")
                            File.Delete(slidesFile)
                        Next
                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try

                'copy essential files, the files that are missing into the Chat Folder

                Try
                    My.Computer.FileSystem.CopyDirectory(wavelevel.SubFolderPath, wavelevel.RunAsServerLocalStreamFolder, True)
                Catch ex As Exception
                    errorhandling.ErrorHandler("STRZ62")

                End Try

                Try
                    If settingsmanagement.SWebcastFromShareFolder = 1 Then
                        ' The order matters: stream.wvx must move to stream_local.wvx before
                        ' livestream.wvx can take the name stream.wvx. RenameFile does not
                        ' overwrite an existing target, and the delete pass above has normally
                        ' removed any stream_local.wvx from an earlier session.
                        My.Computer.FileSystem.RenameFile(wavelevel.RunAsServerLocalStreamFolder & "\stream.wvx", "stream_local.wvx")
                        My.Computer.FileSystem.RenameFile(wavelevel.RunAsServerLocalStreamFolder & "\livestream.wvx", "stream.wvx")
                    End If
                Catch ex As Exception

                End Try

            End If

            'Create and send ZenleRia file if using a local server
            Try
                ' Called only for live sessions that use the service. Its exceptions are
                ' swallowed, and setup goes on.
                If wavelevel.LiveWebcast = 1 And settingsmanagement.SUseZenleRiaService = 1 Then
                    zenleriaserver.ZenleRiaServerCall("CreateOnServer")
                    errorhandling.RunCodeStats("CRP1")
                End If
            Catch ex As Exception

            End Try

            'Create
            Try
                'Try to determine IP address for the array index for computers with multiple NICs

                If wavelevel.LiveWebcast = 1 And wavelevel.PushPull = "Pull" Or wavelevel.RunAsServerDynamic = 1 Then
                    ' And binds tighter than Or, so this runs for (LiveWebcast 1 And Pull) Or
                    ' RunAsServerDynamic 1. An SAdapterNumber outside the combo's range makes
                    ' SelectedIndex throw, and the catch empties MyPullIP. Example: item "<ip>"
                    ' and port "<port>" give MyPullIP "<ip>:<port>", while MyPullIPSmoothStreaming
                    ' keeps "<ip>".
                    adaptercombo.SelectedIndex = settingsmanagement.SAdapterNumber
                    wavelevel.MyPullIP = adaptercombo.SelectedItem
                    wavelevel.MyPullIPSmoothStreaming = wavelevel.MyPullIP
                    wavelevel.MyPullIP = wavelevel.MyPullIP & ":" & settingsmanagement.SStreamPort
                Else
                    wavelevel.MyPullIP = ""

                End If
            Catch ex As Exception
                wavelevel.MyPullIP = ""
                errorhandling.ErrorHandler("SRR72")
                StatusCode_tb.Refresh()
            End Try

            Try 'create a special stream.wvx file that points to the local pull address

                If wavelevel.RunAsServerDynamic = 1 Then
                    Try
                        errorhandling.RunCodeStats("STS16")
                        wavelevel.StreamWVXFileName = wavelevel.RunAsServerLocalStreamFolder & "\stream.wvx"
                        FileOpen(3, wavelevel.StreamWVXFileName, OpenMode.Output)

                        PrintLine(3, "<ASX VERSION=""3.0"">")
                        PrintLine(3, "<Base href=" & """" & "http://" & adaptercombo.SelectedItem & "/ " & """" & "/>")
                        PrintLine(3, "")
                        PrintLine(3, "<REPEAT COUNT=""9999"">")
                        PrintLine(3, "<ENTRY>")
                        PrintLine(3, "<DURATION VALUE=""00:00:2.0""/>")
                        PrintLine(3, "<REPEAT COUNT=""1"">")
                        PrintLine(3, "<ref href=""connectingtowebcast.gif"" />")
                        PrintLine(3, "</REPEAT>")
                        PrintLine(3, "</ENTRY>")
                        PrintLine(3, "<ENTRY>")
                        PrintLine(3, "<ref href=""" & "http://" & wavelevel.MyPullIP & """" & " />")
                        PrintLine(3, "</ENTRY>")
                        PrintLine(3, "<ENTRY>")
                        PrintLine(3, "<DURATION VALUE=""00:00:2.0""/>")
                        PrintLine(3, "<REPEAT COUNT=""1"">")
                        PrintLine(3, "<ref href=""connectingtowebcast.gif"" />")
                        PrintLine(3, "</REPEAT>")
                        PrintLine(3, "</ENTRY>")
                        PrintLine(3, "</REPEAT>")

                        PrintLine(3, "")
                        PrintLine(3, "</ASX>")
                        FileClose(3)

                    Catch ex As Exception
                        FileClose(3)
                        errorhandling.ErrorHandler("SRR30")
                        StatusCode_tb.Refresh()
                    End Try

                End If
            Catch ex As Exception

            End Try

            Try
                'create the local webcast.xml file for the Silverlight player
                If wavelevel.RunAsServerDynamic = 1 Then
                    errorhandling.RunCodeStats("SEA21")
                    wavelevel.WebcastOutputFileName = wavelevel.RunAsServerLocalStreamFolder & "\webcast.xml"
                    FileOpen(3, wavelevel.WebcastOutputFileName, OpenMode.Output)
                    PrintLine(3, "<?xml version=""1.0"" ?>")
                    PrintLine(3, "<StreamSettings>")
                    PrintLine(3, "<settings>")
                    PrintLine(3, "<silverlight>")

                    If wavelevel.FileType = "WMV" Then


                        Try
                            'If Using an Adapater Number, specify the actual IP, the normal behavior, which  is evelauted on load time
                            PrintLine(3, "http://" & wavelevel.MyPullIP)
                        Catch ex As Exception

                        End Try


                    End If
                    If wavelevel.FileType = "LSS264" Then
                        Try
                            PrintLine(3, "http://" & wavelevel.MyPullIPSmoothStreaming & "/" & UserName_tbox.Text & ".ism")
                        Catch ex As Exception
                        End Try
                    End If
                    PrintLine(3, "</silverlight>")
                    PrintLine(3, "<silverlightskin>" & settingsmanagement.SSilverlightSkin & "</silverlightskin>")
                    PrintLine(3, "<transport>")
                    PrintLine(3, "stream.wvx")
                    PrintLine(3, "</transport>")
                    PrintLine(3, "<startmarker>")
                    PrintLine(3, "" & wavelevel.Startmarker & "")
                    PrintLine(3, "</startmarker>")
                    PrintLine(3, "<lastmarker>")
                    PrintLine(3, "" & wavelevel.Slides & "")
                    PrintLine(3, "</lastmarker>")
                    PrintLine(3, "<splashslide>")
                    PrintLine(3, "" & 1 & "")
                    PrintLine(3, "</splashslide>")
                    PrintLine(3, "<profileformat>")
                    PrintLine(3, "" & wavelevel.ProfileFormat & "")
                    PrintLine(3, "</profileformat>")
                    PrintLine(3, "<thumbnailname>")

                    PrintLine(3, "" & wavelevel.SlidesPostfix & "")
                    PrintLine(3, "</thumbnailname>")

                    PrintLine(3, "<deliverymode>")
                    PrintLine(3, "live")
                    PrintLine(3, "</deliverymode>")

                    PrintLine(3, "<enabledsilverlightbuttons>")
                    PrintLine(3, "" & settingsmanagement.SEnabledSilverlightButtons & "")
                    PrintLine(3, "</enabledsilverlightbuttons>")

                    PrintLine(3, "<captions>")
                    PrintLine(3, "" & 1 & "")
                    PrintLine(3, "</captions>")

                    PrintLine(3, "<usewebcaptions>")
                    PrintLine(3, "" & settingsmanagement.SUseWebCaptionURLinPlayers & "")
                    PrintLine(3, "</usewebcaptions>")

                    PrintLine(3, "<webcaptionurl>")
                    PrintLine(3, "" & settingsmanagement.SWebCaptionURL & "")
                    PrintLine(3, "</webcaptionurl>")

                    PrintLine(3, "<SAutoCaptionOn>")
                    PrintLine(3, "" & settingsmanagement.SAutoCaptionOn & "")
                    PrintLine(3, "</SAutoCaptionOn>")

                    PrintLine(3, "<enablecustomstartslide>")
                    PrintLine(3, "" & settingsmanagement.SEnableCustomStartSlide & "")
                    PrintLine(3, "</enablecustomstartslide>")

                    'remeber as usernames are change, this logic needs to change to be dynamic.
                    PrintLine(3, "<username>" & System.Security.SecurityElement.Escape(UserName_tbox.Text) & "</username>")
                    PrintLine(3, "<title>" & System.Security.SecurityElement.Escape(WebcastTitle_tbox.Text) & "</title>")
                    PrintLine(3, "<date>" & DateAndTime.DateString & "</date>")
                    PrintLine(3, "<presenter>" & System.Security.SecurityElement.Escape(PresenterName_tbox.Text) & "</presenter>")
                    PrintLine(3, "<subfolder>" & settingsmanagement.SRemoteFolder & "</subfolder>")
                    PrintLine(3, "<folder>" & wavelevel.PresenterNameString & "</folder>")
                    PrintLine(3, "<email>" & System.Security.SecurityElement.Escape(EmailAddress_tbox.Text) & "</email>")
                    PrintLine(3, "<password>")
                    PrintLine(3, "" & wavelevel.silverlightplayerpassword & "")
                    PrintLine(3, "</password>")
                    PrintLine(3, "<flashstartmarker>")
                    PrintLine(3, "" & wavelevel.Startmarker & "")
                    PrintLine(3, "</flashstartmarker>")
                    PrintLine(3, "</settings>")
                    PrintLine(3, "</StreamSettings>")
                    FileClose(3)
                End If

            Catch ex As Exception
                FileClose(3)

                errorhandling.ErrorHandler("STRR6A")
                StatusCode_tb.Refresh()
            End Try

            Try
                If wavelevel.LiveWebcast = 1 And settingsmanagement.SUseZenleRiaService = 1 Then
                    ' The flag is set from the two settings alone, not from whether the
                    ' CreateOnServer call above succeeded, because that call's exceptions were
                    ' swallowed.
                    wavelevel.WasAbletoUseZenleRiaWebService = 1
                End If

            Catch ex As Exception

            End Try
            ' If the ZenleRia site was contacted as a push, register the push event
            Try
                If wavelevel.LiveWebcast = 1 And settingsmanagement.SUseZenleRiaService = 1 And wavelevel.PushPull = "Push" Then
                    ' A push archive is registered before the encoder starts. A pull archive is
                    ' registered only after ExpressionStream returns without a failure.
                    zenleriaserver.ZenleRiaServerCall("CreateArchivePush")
                End If
            Catch ex As Exception

            End Try

            Try
                If wavelevel.LiveWebcast = 1 And settingsmanagement.SUseFTPDelivery = 1 Then
                    ftpmodule.ftpPreWebcastPrepare()
                End If
            Catch ex As Exception
                ' The FTP preparation error is reported only while EncoderFailure is not 1.
                If wavelevel.EncoderFailure <> 1 Then
                    errorhandling.ErrorHandler("SRR78")
                    StatusCode_tb.Refresh()
                End If
            End Try

            Try

                ProgressBar.Value = 30

            Catch ex As Exception
            End Try


            errorhandling.RunCodeStats("HRE1")

            Try
                Try
                    ' The first Collect queues unreachable objects that have finalizers.
                    ' WaitForPendingFinalizers runs those finalizers, and the second Collect
                    ' reclaims what they released.
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                    GC.Collect()

                Catch ex As Exception
                    errorhandling.ErrorHandler("SRR86")
                End Try

            Catch ex As Exception
                errorhandling.ErrorHandler("SRR85")
            End Try

            Try
                ' An encoder start failure has already closed the session (ExpressionStream runs
                ' WebcastComplete), so setup stops here.
                Call expressionencoder.ExpressionStream()
                If wavelevel.EncoderFailure = 1 Then Exit Sub
            Catch ex As Exception
                errorhandling.ErrorHandler("ES1A")
            End Try

            Try
                If wavelevel.LiveWebcast = 1 And settingsmanagement.SUseZenleRiaService = 1 And wavelevel.PushPull = "Pull" Then
                    ' Reached only when ExpressionStream did not set EncoderFailure, so a pull
                    ' archive is never registered for an encoder that failed to start.
                    zenleriaserver.ZenleRiaServerCall("CreateArchivePull")
                End If
            Catch ex As Exception

            End Try

            Try
                'waveinputcode
                If settingsmanagement.SDisableAudioPreviewing = 0 And settingsmanagement.SUseExpressionMixer = 0 Then
                    ' Audio-level monitoring records from AudioDevice1 only when previewing is
                    ' allowed and the Expression mixer is not in use. On failure, FormResponse is
                    ' set to 9999, which is neither 0 nor 1, and the loop repaints and sleeps
                    ' until it becomes 0 or 1. The session is then flagged failed and passed to
                    ' WebcastComplete.
                    WaveExControl2.WaveInDevice = wavelevel.AudioDevice1
                    WaveExControl2.Record("")
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST262")
                wavelevel.FormResponse = 9999
                Call wavelevel.OpenMessageBox("Mainscreen", "", "Audio level monitoring is not supported with this device.", 0, 1)
                Do Until wavelevel.FormResponse = 1 Or wavelevel.FormResponse = 0
                    Me.Update()
                    wavelevel.Sleep(1)
                Loop
                wavelevel.EncoderFailure = 1
                WebcastComplete()
                Exit Sub
            End Try

            Try
                ' This redirect goes into the session folder only, after the mirror copy. Its URL
                ' joins SWebRoot, user, webcast folder and the hyphenated FTP folder, for example
                ' <webroot>u/f/Intro-Bio-D-T/zenleria.html, so SWebRoot has to end with "/".
                If wavelevel.LiveWebcast = 1 Or wavelevel.RunAsServerDynamic = 1 Then
                    'RunAsServerDynamic
                    wavelevel.WebcastOutputFileName = wavelevel.SubFolderPath & "\webcastredirect.xml"
                    FileOpen(4, wavelevel.WebcastOutputFileName, OpenMode.Output)
                    PrintLine(4, "<?xml version=""1.0"" ?>")
                    PrintLine(4, "<settings>")
                    PrintLine(4, "<redirect>")
                    wavelevel.templink = settingsmanagement.SWebRoot & UserName_tbox.Text & "/" & WebcastFolder_tbox.Text & "/" & wavelevel.FTPRemoteFolderPath & "/" & "zenleria.html"
                    PrintLine(4, "" & wavelevel.templink)
                    PrintLine(4, "</redirect>")
                    PrintLine(4, "<title>")
                    PrintLine(4, "" & WebcastTitle_tbox.Text & "")
                    PrintLine(4, "</title>")
                    PrintLine(4, "<time>")
                    ' Now is printed in the local culture's date and time format, so the text in
                    ' this element varies by machine.
                    PrintLine(4, Now)
                    PrintLine(4, "</time>")
                    PrintLine(4, "</settings>")
                    FileClose(4)

                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST264")
                StatusCode_tb.Refresh()
            End Try

            Try
                ' The user-folder copy redirects to the relative zenleria.html instead of the web
                ' address.
                If wavelevel.RunAsServerDynamic = 1 Or settingsmanagement.SWebcastFromShareFolder = 1 Then
                    'write the redirect file to the presentation directory as it will be used if trying to view the slides folder
                    'outside of remote control
                    wavelevel.WebcastOutputFileName = wavelevel.RunAsServerLocalStreamFolder & "\webcastredirect.xml"
                    ' Written after the delete pass and mirror copy, so it is the only
                    ' webcastredirect.xml in the user folder.
                    FileOpen(5, wavelevel.WebcastOutputFileName, OpenMode.Output)
                    PrintLine(5, "<?xml version=""1.0"" ?>")
                    PrintLine(5, "<settings>")
                    PrintLine(5, "<redirect>")
                    PrintLine(5, "zenleria.html")
                    PrintLine(5, "</redirect>")
                    PrintLine(5, "<title>")
                    PrintLine(5, "" & WebcastTitle_tbox.Text & "")
                    PrintLine(5, "</title>")
                    PrintLine(5, "<time>")
                    PrintLine(5, Now)
                    PrintLine(5, "</time>")
                    PrintLine(5, "</settings>")
                    FileClose(5)
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST264")
                StatusCode_tb.Refresh()
            End Try


            If wavelevel.LiveWebcast = 1 Then


                Try
                    If settingsmanagement.SUseFTPDelivery = 1 Then
                        ' Runs after both redirect files exist, and only for live sessions with
                        ' FTP delivery.
                        ftpmodule.ftpPrepareRedirector()
                    End If
                Catch ex As Exception
                    errorhandling.ErrorHandler("ST268")
                    StatusCode_tb.Refresh()
                End Try

            End If

            Try
                If wavelevel.ProfileFormat = "AUDIO" Or wavelevel.ProfileFormat = "VIDEO" Then
                    ' AUDIO and VIDEO enable screen capture and the PowerPoint button only on a
                    ' single-user system with manual external capture. Other AUDIO or VIDEO
                    ' combinations keep the state set earlier. Desktop profiles turn both off.
                    If wavelevel.SingleUserSystem = 1 And settingsmanagement.SAutoExternalCapture = 0 Then
                        ScreenCapture_btn.Enabled = True
                        PowerPointMain_btn.Enabled = True
                    End If
                Else
                    ScreenCapture_btn.Enabled = False
                    PowerPointMain_btn.Enabled = False
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST276")
                StatusCode_tb.Refresh()
            End Try
            Try

                Me.Enabled = True

            Catch ex As Exception
                errorhandling.ErrorHandler("ST278")
                StatusCode_tb.Refresh()
            End Try

            Try
                Me.Enabled = True
                StreamingStatus.ForeColor = System.Drawing.Color.Black

                If wavelevel.LiveWebcast = 1 Then
                    StreamingStatus.Text = "Recording/Webcasting Session"
                Else
                    StreamingStatus.Text = "Recording Session"
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST280")
                StatusCode_tb.Refresh()
            End Try

            Try
                pic.Image = ImageList1.Images(7)
            Catch ex As Exception

            End Try

            Try
                StopStreaming.Enabled = True
            Catch ex As Exception
                errorhandling.ErrorHandler("SSTR1")
                StatusCode_tb.Refresh()
            End Try

            Try
                ' Reached only on a successful setup. The watcher was switched off at the start of
                ' this method.
                UploadFileSystemWatcher.EnableRaisingEvents = True
            Catch ex As Exception
            End Try

            Try
                ' Live or server sessions have an address to show and preview. Record-only
                ' sessions do not, so both buttons are off.
                If wavelevel.LiveWebcast = 1 Or wavelevel.RunAsServerDynamic = 1 Then
                    URL_btn.Enabled = True
                    PreviewLive.Enabled = True
                Else
                    URL_btn.Enabled = False
                    PreviewLive.Enabled = False
                End If

            Catch ex As Exception

            End Try

            Try
                ' Manual external capture and snapshots are offered only for a capture device
                ' other than "This Computer" and for non-desktop profiles. Otherwise the buttons
                ' keep their earlier state.
                If settingsmanagement.SAutoExternalCapture = 0 And wavelevel.CaptureDevice1 <> "This Computer" Then
                    If wavelevel.ProfileFormat <> "ADESKTOP" And wavelevel.ProfileFormat <> "VDESKTOP" Then
                        CapExternal_btn.Enabled = True
                        btnsnapshot.Enabled = True

                    End If
                End If

            Catch ex As Exception
                errorhandling.ErrorHandler("ST284")
                StatusCode_tb.Refresh()
            End Try

            Try
                If wavelevel.ProfileFormat = "VIDEO" Then
                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST286")
                StatusCode_tb.Refresh()
            End Try
            Try
                ProgressBar.Value = 100

            Catch ex As Exception

            End Try

            'enable chat if using LocalHOST as the Webcast  server. 

            Try
                If wavelevel.RunAsServerDynamic = 1 Then
                    If settingsmanagement.SChatType = "ASP" Or settingsmanagement.SChatType = "URL" Then
                        Chat_tab_btn.Enabled = True

                        wavelevel.WebUri = New Uri("http://" & adaptercombo.SelectedItem & "/" & UserName_tbox.Text & "/chatpage.html")
                        ChatURL_textbox.Text = wavelevel.WebUri.ToString
                        ChatBrowser.Refresh()
                        ChatBrowser.Url = wavelevel.WebUri

                    ElseIf settingsmanagement.SChatType = "None" Then
                        Chat_tab_btn.Enabled = False
                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                ' For live sessions this runs after the server step, so its SWebRoot address
                ' replaces the server one when both apply. SWebRoot must end with "/". A root that
                ' does not form an absolute URI makes New Uri throw, and the inner catch leaves
                ' the tab as the server step set it.
                If wavelevel.LiveWebcast = 1 Then
                    Try
                        wavelevel.WebUri = New Uri(settingsmanagement.SWebRoot & UserName_tbox.Text & "/chatpage.html")
                        Chat_tab_btn.Enabled = True
                        ChatBrowser.Refresh()
                        ChatURL_textbox.Text = wavelevel.WebUri.ToString
                        ChatBrowser.Url = wavelevel.WebUri
                    Catch ex As Exception
                    End Try

                End If
            Catch ex As Exception
                errorhandling.ErrorHandler("ST290")
                StatusCode_tb.Refresh()
            End Try

        Catch ex As Exception
            ' Shows the message without waiting for FormResponse, flags the failure and hands the
            ' session to WebcastComplete. Every later statement is skipped, so HasRunEncoder and
            ' Isrecording are not set.
            errorhandling.ErrorHandler("ST292")
            wavelevel.FormResponse = 9999
            Call wavelevel.OpenMessageBox("Mainscreen", "", "Unable to activate the session. The select capture device may not be supported.", 0, 1)
            wavelevel.EncoderFailure = 1
            WebcastComplete()
            Exit Sub
        End Try

        Try
            Try

                ' Two repaint passes follow, then the user-info tab is disabled again after setup
                ' has finished.
                For i = 1 To 2
                    Me.Update()
                Next

                sUserInfoMainTab.Enabled = False
            Catch ex As Exception

            End Try
        Catch ex As Exception
            errorhandling.ErrorHandler("ST293")
            StatusCode_tb.Refresh()
        End Try


        Try
            ' Reached only when setup got through; every failure path exits before this.
            wavelevel.HasRunEncoder = 1
        Catch ex As Exception

        End Try

        Try
            ' The registration timer runs only while sIsRegistered is 0. Any other value stops it.
            If wavelevel.sIsRegistered = 0 Then
                RegistrationTimer.Enabled = True
            Else
                RegistrationTimer.Enabled = False
            End If
        Catch ex As Exception

        End Try


        Try
            Me.ResumeLayout()
        Catch ex As Exception

        End Try
        Try
            ' The last statement of a successful run. Every failure path exits before it, so
            ' Isrecording 1 marks a session whose setup finished.
            wavelevel.Isrecording = 1
        Catch ex As Exception

        End Try

    End Sub
End Class
