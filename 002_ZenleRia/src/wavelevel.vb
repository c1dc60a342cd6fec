' Shared helpers and global state for the whole application. The module declares Win32 entry
' points and shows the custom message, yes/no, end-of-stream and marker forms next to whichever
' caller form is named by a string. It also offers file and directory probes, fills the adapter
' lists with local IPv4 addresses, and routes unhandled exceptions to ErrorHandler. Most of the
' module is public fields that forms and threads read and write directly. The blocking message
' boxes rely on one of these fields, FormResponse: the box returns only once another piece of code
' sets FormResponse to 0 or 1.
Imports System.IO
Imports System.Net
Imports System.ServiceModel
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Security.Principal
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports MsgBoxEX
Imports System.Windows.Forms.Application
Imports ZenleRia.Interop

Module wavelevel

#Region "Windows API"
    ''' <summary>
    ''' Passed as uAction to SystemParametersInfo to turn the screen saver on or off.
    ''' </summary>
    Private Const SPI_SETSCREENSAVEACTIVE As Short = 17
    ''' <summary>
    ''' The two SPIF values are bit flags that can be combined: 1 Or 2 = 3 both saves the change to
    ''' the user profile and broadcasts it to top-level windows.
    ''' </summary>
    Private Const SPIF_UPDATEINIFILE As Short = 1
    Private Const SPIF_SENDWININICHANGE As Short = 2

    Public Declare Function OleCreatePropertyFrame Lib "oleaut32" (ByVal hwndOwner As Long, ByVal x As Long, _
            ByVal y As Long, ByVal lpszCaption As Long, ByVal cObjects As Long, ByVal ppUnk As Long, _
            ByVal cPages As Long, ByVal pPageClsID As Long, ByVal lcid As Long, ByVal dwReserved As Long, _
            ByVal pvReserved As Object) As Integer

    ''' <summary>
    ''' Auto lets the marshaler pick the Unicode entry point on NT-based Windows; the token comes
    ''' back through phToken and has to be released with CloseHandle.
    ''' </summary>
    Public Declare Auto Function LogonUser Lib "advapi32.dll" (ByVal lpszUsername As String, _
            ByVal lpszDomain As String, ByVal lpszPassword As String, ByVal dwLogonType As Integer, _
            ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Integer

    Public Declare Auto Function CloseHandle Lib "kernel32.dll" (ByVal handle As IntPtr) As Boolean

    ''' <summary>
    ''' Aliased to the ANSI entry point, so the string arguments are marshaled as ANSI text.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, _
            ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, _
            ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' Runs one pass of the message loop before blocking, so queued paints and clicks are handled
    ''' first; the UI stays frozen while the thread sleeps. The polling loops below call this with 1
    ''' ms per pass.
    ''' </summary>
    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub

    Private Declare Function SystemParametersInfo Lib "USER32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, _
            ByVal uParam As Integer, ByVal lpvParam As Integer, ByVal fuWinIni As Integer) As Integer
#End Region

#Region "File Uploading and 360 Setting"


    Public bmWb As Bitmap
    Public pThumbnail As Image


    ''' <summary>
    ''' The Cancel and OK flags show a button only when they equal 1; any other value hides it. Only
    ''' the name "Mainscreen" gets an owner and a placement; any other name shows the form unowned
    ''' at its default position.
    ''' </summary>
    Public Sub OpenInsertMarkerBox(ByRef Formname As String, ByRef ErrorCode As String, _
            ByRef Message As String, ByVal Cancel As Short, ByVal OK As Short)

        Try
            If Cancel = 1 Then
                AddMarker_Form.MarkerCancel.Visible = True
            Else
                AddMarker_Form.MarkerCancel.Visible = False
            End If

            If OK = 1 Then
                AddMarker_Form.MarkerOK.Visible = True
            Else
                AddMarker_Form.MarkerOK.Visible = False
            End If


            Select Case Formname
                'Determines what message box to display...might not bee needed with more recent VBDotNet version
                'that allow a mechanism for detecting a calling form
                Case "Mainscreen"

                    ' The form is hidden before it is shown with Mainscreen as owner, so it stays
                    ' above Mainscreen. It is then placed 10 px right of and 50 px below
                    ' Mainscreen's corner.
                    AddMarker_Form.Visible = False
                    AddMarker_Form.Show(Mainscreen)

                    AddMarker_Form.Left = Mainscreen.Left + 10
                    AddMarker_Form.Top = Mainscreen.Top + 50

                Case Else
                    AddMarker_Form.Show()
            End Select


        Catch ex As Exception

            ErrorHandler("OPIN1")
        End Try

    End Sub
    ''' <summary>
    ''' Blocks the caller until FormResponse becomes 0 or 1, pumping messages meanwhile. The caller
    ''' must set FormResponse to some other value first; if it is already 0 (its default) or 1, the
    ''' method returns as soon as the form is shown.
    ''' </summary>
    Public Sub OpenMessageBoxLongVersion(ByRef Formname As String, ByRef ErrorCode As String, _
                ByRef Message As String, ByVal Cancel As Short, ByVal OK As Short)


        Try
            If OK = 1 Then
                EndofStreamNotification.MessageOK.Visible = True
            Else
                EndofStreamNotification.MessageOK.Visible = False
            End If

            Select Case Formname
                'Determines what message box to display...might not bee needed with more recent VBDotNet version
                'that allow a mechanism for detecting a calling form
                Case "Mainscreen"

                    EndofStreamNotification.Visible = False
                    EndofStreamNotification.Top = Mainscreen.Top + 200
                    ' A narrow main window (under 400 px) puts the box 70 px to its left rather
                    ' than 200 px inside it. Example: Mainscreen.Left = 500 and Width = 300 give
                    ' Left = 430.
                    If Mainscreen.Width < 400 Then
                        EndofStreamNotification.Left = Mainscreen.Left - 70


                        EndofStreamNotification.Show(Mainscreen)
                    Else
                        EndofStreamNotification.Left = Mainscreen.Left + 200

                        EndofStreamNotification.Show(Mainscreen)
                    End If

                Case Else
                    EndofStreamNotification.Show()
            End Select

            ' The text is set after Show, so the form is already on screen when its message
            ' appears; ErrorCode is appended after a single space.
            EndofStreamNotification.Message.Text = Message & " " & ErrorCode

            ' Each pass handles pending messages twice (here and inside Sleep) and waits about 1
            ' ms. The button handlers on the form are what end the loop.
            While Not (FormResponse = 1 Or FormResponse = 0)
                System.Windows.Forms.Application.DoEvents()
                Sleep(1)
            End While


        Catch ex As Exception

            ErrorHandler("OPNL1")
        End Try
    End Sub

    ''' <summary>
    ''' Works like the long version, but the form gets a Cancel button and there are placements for
    ''' Configure and Registration as owners. Each placed case forces the height to 105.
    ''' </summary>
    Public Sub OpenMessageBox(ByRef Formname As String, ByRef ErrorCode As String, _
         ByRef Message As String, ByVal Cancel As Short, ByVal OK As Short)

        Try
            If Cancel = 1 Then
                CustomMessage.MessageCancel.Visible = True
            Else
                CustomMessage.MessageCancel.Visible = False
            End If

            If OK = 1 Then
                CustomMessage.MessageOK.Visible = True
            Else
                CustomMessage.MessageOK.Visible = False
            End If
            ' Hidden before positioning, so the move and resize happen before Show makes the form
            ' visible again.
            CustomMessage.Visible = False


            Select Case Formname
                'Determines what message box to display...might not bee needed with more recent VBDotNet version
                'that allow a mechanism for detecting a calling form
                Case "Configure"
                    ' Offsets are from the owner's top-left corner: 30 px right and 40 px down for
                    ' the config window, 10 and 50 for Registration.
                    CustomMessage.Left = ZenleRiaConfig.Left + 30
                    CustomMessage.Top = ZenleRiaConfig.Top + 40
                    CustomMessage.Height = 105

                    CustomMessage.Show(ZenleRiaConfig)

                Case "Mainscreen"
                    CustomMessage.Top = Mainscreen.Top + 200
                    If Mainscreen.Width < 400 Then
                        CustomMessage.Left = Mainscreen.Left - 70
                        CustomMessage.Height = 105
                        CustomMessage.Show(Mainscreen)
                    Else
                        CustomMessage.Left = Mainscreen.Left + 200
                        CustomMessage.Height = 105
                        CustomMessage.Show(Mainscreen)
                    End If

                Case "Registration"
                    CustomMessage.Left = Registration.Left + 10
                    CustomMessage.Top = Registration.Top + 50
                    CustomMessage.Height = 105

                    CustomMessage.Show(Registration)
                Case Else
                    CustomMessage.Show()
            End Select


            CustomMessage.Message.Text = Message & " " & ErrorCode

            ' Same wait as in OpenMessageBoxLongVersion: FormResponse must be set to something
            ' other than 0 or 1 before the call, or the method returns at once.
            While Not (FormResponse = 1 Or FormResponse = 0)
                System.Windows.Forms.Application.DoEvents()
                Sleep(1)
            End While
        Catch ex As Exception

            ErrorHandler("OPNL2")

        End Try

    End Sub


    ''' <summary>
    ''' Unlike OpenMessageBox, this shows the yes/no form and returns right after one DoEvents pass
    ''' without waiting. The caller has to read the answer later and close the form with
    ''' CloseMessageBoxYesNo.
    ''' </summary>
    Public Sub OpenMessageBoxYesNo(ByRef Formname As String, ByRef ErrorCode As String, _
     ByRef Message As String, ByVal No As Short, ByVal Yes As Short)

        Try
            If No = 1 Then
                CustomMessageYesNo.MessageNo.Visible = True
            Else
                CustomMessageYesNo.MessageNo.Visible = False
            End If

            If Yes = 1 Then
                CustomMessageYesNo.MessageYes.Visible = True
            Else
                CustomMessageYesNo.MessageYes.Visible = False
            End If


            Select Case Formname
                'Determines what message box to display...might not bee needed with more recent VBDotNet version
                'that allow a mechanism for detecting a calling form
                Case "StreamulatorConfig"


                    CustomMessageYesNo.Left = ZenleRiaConfig.Left + 30
                    CustomMessageYesNo.Top = ZenleRiaConfig.Top + 40
                    CustomMessageYesNo.Height = 105

                    CustomMessageYesNo.Show(ZenleRiaConfig)        'This bug fix fixes the ever occuring error "Cannot modify ShowInTaskbar"
                    ' Repaints the main window at once after the owned box appears over it.
                    Mainscreen.Update()
                Case "Mainscreen"
                    CustomMessageYesNo.Top = Mainscreen.Top + 200
                    If Mainscreen.Width < 400 Then
                        CustomMessageYesNo.Left = Mainscreen.Left - 70
                        CustomMessageYesNo.Height = 105
                        CustomMessageYesNo.Show(Mainscreen)         'This bug fix fixes the ever occuring error "Cannot modify ShowInTaskbar"
                    Else
                        CustomMessageYesNo.Left = Mainscreen.Left + 200
                        CustomMessageYesNo.Height = 105
                        CustomMessageYesNo.Show(Mainscreen)
                    End If
                Case Else
                    CustomMessageYesNo.Show()

            End Select


            CustomMessageYesNo.Message.Text = Message & " " & ErrorCode


            Application.DoEvents()

        Catch ex As Exception

            ErrorHandler("OPNLY")
        End Try
    End Sub

    ''' <summary>
    ''' Close disposes a form shown without ShowDialog; the next use of the default instance creates
    ''' a new one, so the Open methods can be called again afterwards.
    ''' </summary>
    Public Sub CloseMessageBoxYesNo()

        Try
            CustomMessageYesNo.Close()

        Catch ex As Exception
            ErrorHandler("CMCL1")
        End Try
    End Sub
    Public Sub CloseMessageBox()

        Try
            CustomMessage.Close()

        Catch ex As Exception
            ErrorHandler("CMCL2")
        End Try
    End Sub
    Public Sub CloseEndofStreamNotification()

        Try
            EndofStreamNotification.Close()

        Catch ex As Exception
            ErrorHandler("CMCL3")
        End Try
    End Sub
    Public Sub CloseAddMarkerBox()

        Try
            AddMarker_Form.Close()

        Catch ex As Exception
            ErrorHandler("AMCL1")
        End Try
    End Sub

    Public Function ActivateScreenSaver(ByRef Active As Boolean) As Boolean
        Try

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reads the attribute bits of the path. True only when it exists and has the Directory bit
    ''' set. A path to a file gives False. A missing path makes GetAttr throw, and every exception
    ''' type is mapped to False.
    ''' </summary>
    Public Function DirExists(ByRef DirName As String) As Boolean
        Dim intGetAttr As Boolean


        Try
            intGetAttr = False
            intGetAttr = (GetAttr(DirName) And FileAttribute.Directory) <> 0
            DirExists = intGetAttr
        Catch ODirectoryNotFoundException As DirectoryNotFoundException
            intGetAttr = False
            DirExists = intGetAttr
        Catch OFileNotFoundException As FileNotFoundException
            intGetAttr = False
            DirExists = intGetAttr
        Catch oexception As Exception
            intGetAttr = False
            DirExists = intGetAttr
        End Try


    End Function

    ''' <summary>
    ''' Cuts a string at its first Chr(0), as in buffers filled by Win32 calls. Example: "abc" &amp;
    ''' Chr(0) &amp; "xyz" gives InStr = 4, so Left(item, 3) = "abc". With no null, or an empty
    ''' string, the input comes back as is. If the null sits past position 32767, pos overflows its
    ''' Short type; the call then goes to ErrorHandler and the function returns Nothing.
    ''' </summary>
    Public Function TrimNull(ByRef item As String)
        Dim pos As Short


        Try
            pos = InStr(item, Chr(0))

            If pos > 0 Then

                TrimNull = Left(item, pos - 1)
            Else
                TrimNull = item
            End If

        Catch ex As Exception

            ErrorHandler("TRMN1")
        End Try
    End Function

    ''' <summary>
    ''' Fills both adapter lists, on Mainscreen and on the config form, starting with the loopback
    ''' address. Calling it again appends the same entries a second time, because neither list is
    ''' cleared first.
    ''' </summary>
    Public Sub DisplayDnsAddresses()
        Dim strHostName As [String]
        Dim i As Integer
        Dim HostEntry As IPHostEntry
        Dim AddressList() As IPAddress

        Try
            Mainscreen.adaptercombo.Items.Add("127.0.0.1")

            ZenleRiaConfig.adapters.Items.Add("127.0.0.1")

            ' The host name is resolved through DNS, so the list holds whatever addresses
            ' resolution returns for this machine, not a direct enumeration of the adapters.
            strHostName = System.Net.Dns.GetHostName()
            Console.WriteLine("Host Name: " + strHostName)
            HostEntry = System.Net.Dns.GetHostEntry(strHostName)
            AddressList = HostEntry.AddressList

            For i = 0 To AddressList.GetUpperBound(0)
                Console.Write("IP Addresses {0}: {1} ", i, AddressList(i).ToString())

                ' Keeps only entries whose text has a dot, which selects IPv4 addresses, since
                ' plain IPv6 text uses colons. The loopback may appear twice if resolution also
                ' returns it.
                If AddressList(i).ToString().Contains(".") Then

                    ' Each list is added to under its own handler, so a failure on one form does
                    ' not keep the address off the other.
                    Try
                        Mainscreen.adaptercombo.Items.Add(AddressList(i).ToString())
                    Catch ex As Exception
                        ErrorHandler("DNSA1")
                    End Try

                    Try
                        ZenleRiaConfig.adapters.Items.Add(AddressList(i).ToString())
                    Catch ex As Exception
                        ErrorHandler("DNSA2")
                    End Try
                End If
            Next
        Catch ex As Exception
            ErrorHandler("DNS04")
        Finally

        End Try


        Try


        Catch ex As Exception
            ErrorHandler("DNS06")
        End Try


    End Sub


#End Region
    ''' <summary>
    ''' Returns FileInfo.Exists, which is False for missing paths and for directories. If building
    ''' the FileInfo throws, for example on an invalid path, ErrorHandler runs and the function
    ''' returns the Boolean default, False.
    ''' </summary>
    Public Function FileExists(ByVal FileFullPath As String) As Boolean
        Try
            With New System.IO.FileInfo(FileFullPath)
                Return .Exists
            End With
        Catch ex As Exception
            ErrorHandler("FIE01")
        End Try


    End Function


    ''' <summary>
    ''' True only for an authenticated current user in the local Administrators role. On an
    ''' exception it reports "ADMIn1" and returns the default False.
    ''' </summary>
    Public Function isAdministrator() As Boolean


        Try
            If (My.User.IsAuthenticated = True) AndAlso (My.User.IsInRole("Administrators") = True) Then

                Return (True)

            Else
                Return (False)

            End If

        Catch
            ErrorHandler("ADMIn1")
        End Try

    End Function

    Public currentDomain As AppDomain
    ''' <summary>
    ''' Hooks both global exception events. ThreadException catches exceptions on the Windows Forms
    ''' UI thread; UnhandledException catches exceptions on other threads. Each call adds the
    ''' handlers again, so calling it twice makes every exception report twice.
    ''' </summary>
    Public Sub ActivateCatchAllErrors()
        Try
            currentDomain = AppDomain.CurrentDomain
            AddHandler currentDomain.UnhandledException, _
        AddressOf MYExnHandler
            AddHandler System.Windows.Forms.Application.ThreadException, _
        AddressOf MYThreadHandler

        Catch ex As Exception
            ErrorHandler("LOD34")
        End Try

    End Sub
    ''' <summary>
    ''' Only logs the code "UNH1"; it does not stop the runtime from ending the process after an
    ''' unhandled exception.
    ''' </summary>
    Private Sub MYExnHandler(ByVal sender As Object, _
                        ByVal e As UnhandledExceptionEventArgs)
        ErrorHandler("UNH1")

    End Sub
    Private Sub MYThreadHandler(ByVal sender As Object, _
                        ByVal e As ThreadExceptionEventArgs)
        ErrorHandler("UNH2")
    End Sub

    ''' <summary>
    ''' Busy-waits for dblSecs seconds, keeping one CPU core busy. OneSec is one day expressed in
    ''' days: 1 / 86400 ≈ 0.0000116. Passed to AddSeconds, it adds about 11.6 microseconds, so
    ''' Delay(2) ends roughly 2 seconds after the call.
    ''' </summary>
    Public Sub Delay(ByVal dblSecs As Double)
        Const OneSec As Double = 1.0# / (60.0# * 60.0# * 24.0#)
        Dim dblWaitTil As Date
        Now.AddSeconds(OneSec)

        dblWaitTil = Now.AddSeconds(OneSec).AddSeconds(dblSecs)
        Do Until Now > dblWaitTil

            ' Update only repaints invalidated areas of Mainscreen; it does not process input, so
            ' clicks are queued until Delay returns.
            Mainscreen.Update()
        Loop
    End Sub

#Region "Public Variables"
    ''' <summary>
    ''' Fields from here to the end of the module are shared across forms and threads with no
    ''' locking; whoever writes one changes it for every reader.
    ''' </summary>
    Public AutobmWb1 As Bitmap
    Public AutobmWb2 As Bitmap
    Public experimental As Boolean
    Public CaptureMode As String


    Public FTPUsername As String
    Public FTPPassword As String
    Public FTPClientUsername As String
    Public FTPClientPassword As String
    Public FTPUpload As String
    Public FTPSite As String
    Public UploadLocalFilesLocation As String
    ''' <summary>
    ''' A path fragment with backslashes on both sides, meant to be joined between a base folder and
    ''' a file name.
    ''' </summary>
    Public SourcePlayerFiles As String = "\player\"
    ''' <summary>
    ''' Built from the root of the drive holding the executable. For an app in C:\Apps\Studio this
    ''' gives "C:\ZenleriaStudioSettings\".
    ''' </summary>
    Public ZenleRiaSettingsPath As String = System.IO.Path.GetPathRoot(My.Application.Info.DirectoryPath) & "ZenleriaStudioSettings\"




    Public bm_source As Bitmap
    Public bm_dest As Bitmap
    Public gr_dest As Graphics
    Public slideheight As Integer
    Public tempheight As Double
    ''' <summary>The slide width: the SBitmapWidth setting.</summary>
    Public ReadOnly Property ImageWidth As Int16
        Get
            Return SBitmapWidth
        End Get
    End Property
    Public me_gr As Graphics
    Public bm_gr As Graphics
    Public bm_hdc As IntPtr
    Public me_hdc As IntPtr
    Public RTemp As Integer
    Public TTemp As Integer
    Public workingRectangle As Rectangle
    Public bm As Bitmap
    Public hdcDestination As IntPtr
    Public hdcSrc As IntPtr
    Public hdcMemory As IntPtr
    Public bitmap As IntPtr
    Public hOld As IntPtr

    Public pLarge As Image
    Public srcGraphics As Graphics
    Public graphics As Graphics

    Public CustomSlideLoaded As Integer
    Public hSDC As Integer
    Public hMDC As Integer
    Public hBMP As Integer
    Public hBMPOld As Integer
    Public r As Integer
    Public tempImage As String
    Public objImage As MemoryStream
    Public objwebClient As System.Net.WebClient

    Public ExternalManualCapture As Integer
    Public ExternalCaptureDeviceisActivated As Integer
    Public PermitExternalCapture As Integer
    Public AutoExternalCapture As Integer
    Public MSScreenCaptureSourceDeviceNumber As Integer
    Public Vidcapsize As Size
    Public CompleteFTPUploadorJustChat As Integer
    Public UploadPostFilesComplete As Integer
    Public TempUploadLocation As Integer

    Public createfolderstring As String
    Public host As String            'FTP server IP or name
    Public port As Integer          'Its the parameter for Passive/Active status
    Public mySigBlock3 As System.Xml.XmlDocument
    Public myNode3 As System.Xml.XmlNode
    Public myXmlNodeReader3 As System.Xml.XmlNodeReader


    Public iFileSize As Decimal
    Public MP3Exists As Integer
    Public MP4Exists As Integer
    Public manftpUserName As String
    Public manftpsubfolder As String
    Public manftpfolder As String
    Public manftpemail As String

    Public filesize1 As FileInfo    'exception variable 1 for error 53 resume
    Public filesize2 As FileInfo    'exception variable 2 for error 53 resume
    Public filesize3 As FileInfo    'exception variable 3 for error 53 resume

    Public ErString As String
    Public FTPErrorCode As Integer
    Public FTPErrIdent As String

    Public EncoderFailure As Integer
    Public EncoderErrorCode As Integer
#End Region

#Region "Archives and AudioArchives"
    Public ArchiveSendString As String
#End Region

#Region "ZenleRia Web Service"
    ' Web Service URL and Client for ZenleRia Web Client
    Public WasAbletoUseZenleRiaWebService As Int32
    ''' <summary>
    ''' SOAP client for the service reference; its endpoint goes with ZenleRiaWebServiceURI.
    ''' </summary>
    Public UniteServerClient As ServiceReference1.WebService1SoapClient
    Public ZenleRiaWebServiceURI As Uri

#End Region


    Public PowerPointAppLoaded As Int32
#Region "PowerPoint"

    Public ExportPPTImagesLocation As String
    Public PowerPointhwnd As Int32
    Public ExportPPTFilesLocation As String
    Public PowerPointPath As String
    Public screenClasshWnd As Int32
    Public temphr As Int32
    Public tempmaxslide As Int32
    Public TruncatedPowerPointLocation As String

#End Region

    Public ver As Decimal
    Public CaptureLock As Int32

#Region "Timeline"
    Public myTargetURL As String
    Public sBadChar As String

#End Region

#Region "Directory Watcher"

    Public BrowsePicLocation As String
#End Region


#Region "Capture Slide Code"

    Public Startmarker As Int32
    Public CurrentSlide As Int32
    Public SlideRange As Int32

    ''' <summary>
    ''' Arrays declared with upper bound 32767 hold 32768 entries, indexes 0 to 32767. That equals
    ''' the largest value of the Int16 counters Slides and Markers, so any valid count can index
    ''' them.
    ''' </summary>
    Public MarkerArrayText(32767) As String
    Public MarkerArrayTime(32767) As String
    Public SlideNumber As Long

    ''' <summary>
    ''' Image and time entries at the same index form one thumbnail record; the time is a number
    ''' here, while marker times are stored as strings.
    ''' </summary>
    Public ThumbnailArrayImage(32767) As String
    Public ThumbnailArrayTime(32767) As Long
    Public Slides As Int16
    Public MarkersOutputFileName As String   ' The output file name (ie. Markers.txt)
    Public SLIDESOutputFileName As String   ' The output file name (ie. Slides.txt)
    Public SlidesPostfix As String

    Public TempThumbnailImage As String
    Public TempHTMLPage As String

    Public ZH As Long
    Public ZM As Long
    Public ZS As Long
    Public ZTempMin As Long
    Public ZTemphr As Long
    Public Sec As Long
    Public ConvertSeconds As String       'the time in seconds
    Public TimeString As String         'the actual time entry in a string format

    Public VerifySlideTimerIdentifier As String
    Public VerifySliderequest As Net.WebRequest
    Public VerifySlideresponse As Net.WebResponse
    Public SlideCaptureError As Int32
    Public SlideVerificationCounter As Int32

#End Region


#Region "TimeLine Editor 2"
    ''' <summary>
    ''' URL text and time at the same index form one timeline entry, just as SmilArrayTime and
    ''' SmilArrayCaption pair up below.
    ''' </summary>
    Public URLArrayText(32767) As String
    Public URLArrayTime(32767) As String
    Public Markers As Int16
    Public WebcastOutputFileName As String
    Public MarkerJobCompleted As Boolean
    Public lpercentComplete As Long


    Public CaptionSlide As Int32
    Public SmilArrayTime(32767) As String
    Public SmilArrayCaption(32767) As String
    Public ArraySMILPosition As Long
    Public SMILOutputFileName As String
    Public TranscriptOutputFileName As String
    Public CaptionMessage As String
    Public IsCaptioning As Int16
    Public AutoWebCaption As Int32
    Public CancelAutoWebCaption As Int32

    Public LastAutoCaptionString As String
    Public SpaceRemovedString As String


#End Region

#Region "CreatePowerPointBook"
    ' Filenames
    Public HTMLOutputFileName As String
    Public HTMLBitmapTag As String
    Public HTMLInsertTag As String
    Public HTMLOutputFileNameDirect As String

    Public BitmapFileTag As String
    Public ThumbFileName As String
    Public sFileName As String
    Public sFileNameBitmap As String
    Public bFileName As String
    Public URLPageAddress As String
    Public ChapPageOutputFileName As String
    Public OSVersion As Integer
    Public Temp As String
    Public MouseIsWithinVolumeSlide As Int32
    Public i As Integer
    Public ScreenCaptureEnabled As Int16
    Public is64bitOS As Int32


#End Region

    Public CodeKey As String = "SettingsFileKey"

    Public Major As Integer
    Public Minor As Integer
#Region "Register User"
    Public osInfo As OperatingSystem
    Public TempUSBPath As String
#End Region
    Public AppLoadProcessComplete As Boolean
    Public silverlightplayerpassword As String
    Public AppPathy As String
    Public StreamPath As String
    Public CompleteFilePath As String
    Public SubFolderPath As String
    Public FTPRemoteFolderPath As String
    Public RunAsServerLocalStreamFolder As String
    Public RunAsServerDynamic As Int32
    Public SingleUserSystem As Int32
    Public tempdate As String
    Public tempdate2 As String
    Public tempdate3 As String
    Public PreviewingLive As Int32
    Public LiveWebcast As Int32

    Public PushMountPointFirst As String
    Public PushMountPointSecond As String
    Public PushPull As String

    Public EncoderisStopped As Int32
    Public StatusCode As String
    Public ProfileFormat As String
    Public TempProfileFormat As String
    Public FileType As String
    Public previousprofile As Int32
    ''' <summary>
    ''' Bounds 19 and 2 give a 20 × 3 table: up to 20 encoder profiles with three string columns
    ''' each; TotalProfiles tracks how many rows are filled.
    ''' </summary>
    Public WMEProfileArray(19, 2) As String
    Public FoundPresetinSettings As Boolean
    Public TotalProfiles As Int32
    Public lEncTime As Long
    Public Isrecording As Int32
    Public KeepLocalFile As Int32
    Public KeepRemoteFile As Int32
    Public ManualWMVUploadRequired As Int32
    Public HasRunEncoder As Int32

    Public ActiveForm As Form
    ''' <summary>
    ''' The handshake value for the blocking message boxes: OpenMessageBox and
    ''' OpenMessageBoxLongVersion spin until it becomes 0 or 1.
    ''' </summary>
    Public FormResponse As Int16
    Public PresenterNameString As String       'the name of the presentor
    Public PresenterNameStringGlobal As String       'the name of the presentor
    Public PresenterNameNotification As String
    Public CourseNameString As String       'either the name of the course or the title of the talk
    Public PresenterEmailString As String      ' the email address of the presenter
    Public ServerUsername As String
    Public ServerPassword As String

    Public TempProfileLoaderSetting As String
    Public SettingsOutputFileName As System.IO.StreamWriter
    Public ServerSettingsOutputFileName As System.IO.StreamWriter

    Public TitleWithSpaces As String
    Public DETAILSOutputFileName As String


    Public WebUri As System.Uri

    ''' <summary>
    ''' Bound 7 gives eight slots, indexes 0 to 7.
    ''' </summary>
    Public aryText(7) As String


    Public ServerPrefix As String
    Public StreamingPrefix As String
    Public localfirefox As String

    Public StreamPortSecond As Int16
    Public StreamPort As Int16
    Public PushServerName As String
    Public MyPullIP As String
    Public MyPullIPSmoothStreaming As String
    Public StreamWVXFileName As String
    Public UrlsOutputFileName As String
    Public TempSilverlightPointer As String
    Public TempFlashPointer As String

    Public temppreviewlink As String
    Public templink As String
    Public PreviewLastWebcastFile As String

    Public PreviewUri As String

    Public ChallengeResponseArray() As String
    Public ChallengeResponseArrayPro() As String
    Public ChallengeString As String
    Public ResponseString As String
    Public AuthorizationCode As String
    Public CorrectResponseStringLight As String
    Public CorrectResponseStringPro As String
    Public ClipboardRegistration As String
    Public ClipboardRegistrationResponse As String

    Public ichallenge As Int32
    Public randnum As Int32
    Public randnumchargenerated As Int32

    Public RegistrationTimerActive As Int32

    Public sBadCharCode As String
    Public ChallengeResponseCharArray As String

    Public WindowsSerialNumber As String
    Public strMotherBoardID As String
    Public strProcessorId As String
    Public strBiosId As String
    Public strBiosSerialNumber As String
    Public strMacAddress As String
    Public strDriveSize As String
    Public sIsRegistered As Int32
    Public XMLStoredRegistrationCode As String
    Public RegistrationUri As String
    Public HardwareRegistrationStatus As String = "NNNNNNN" ' One flag per hardware source in GenerateTheChallenge, Y when it was read
    Public StudioorProRegistrationCode As String
    ''' <summary>
    ''' Pairs with ErrorLogIncrementer, which gives the next free slot; the counter is Int32, so
    ''' code that writes here must keep it within 0 to 32767.
    ''' </summary>
    Public ErrorLogArray(32767) As String
    Public ErrorLogIncrementer As Int32

#Region "ProFunctionality"

    Public ProorLightCode As String

    Public info As ManagementObject

    Public SendURLPreviewURI As System.Uri

#End Region
    Public keyVal As Char        '' Keyboard Key 
    Public BrowserZoomLevel As String
    Public WebBrowserZoomLevel As String


#Region "Active Directory"

    Public local As System.Diagnostics.Process()
    Public myProcess As System.Diagnostics.Process

#End Region

    Public GeneratorCorrectResponseString As String
    Public GeneratorChallengeString As String
    Public GeneratorTemp As String
    Public GeneratorTempASC As Int32
#Region "Change Audio or Video Device While ZenleRia is Running"

    'See this key:  HKEY_CURRENT_USER\Software\ZenleRia Academic\ZenleRia Studio\Capture Device 1\ByPassAudioDeviceRefresh
    Public regKey As Microsoft.Win32.RegistryKey
    Public ByPassAudioDeviceRefresh As Int32

    Public HasMicrophoneInput As Int32
    Public CorrectAudioDevice As Int32
    Public SelectedAudioSourceID As Int32
    Public SelectedInputPinName As String


#End Region

#Region "Zoom While streaming"

    Public AudioDeviceID As Integer
    Public DeviceSource As Integer
    Public AudioMonitorDevice1 As String
    Public VideoDevice1 As String
    Public AudioDevice1 As String
    Public CaptureDevice1 As String
    Public HasCorrectVideoinINI As Int32
    Public HasCorrectAudioinINI As Int32
    Public HasCorrectScreenCaptureINI As Int32

    Public DeviceEnumerationFailed As Int16
#End Region
    Public SUseDeinterlacing As Int32
    Public TempDevice As Integer
    Public FoundSavedVideoDevice As Int32
    Public FoundSavedExternalDevice As Int32
    Public FoundSavedAudioDevice As Int32
    Public AudioDeviceChanged As Int32
    Public VideoDeviceChanged As Int32
    Public LockDeviceDetectionScanHasRun As Int32
    Public LogFileLocation As String

    Public PodcastSourceFileLocation As String
    Public PodcastFormat As String
    Public IsPreparingPodcast As Boolean
    Public SourceWidth As Int32
    Public SourceHeight As Int32


    Public CreatePodcastonServer As Boolean
    Public PodcastOutputFileName As String
    Public ItunesTruncatedLink As String

    ''' <summary>
    ''' Thread fields are shared references; reading them from another thread shows the last Thread
    ''' object assigned, not whether it is still running.
    ''' </summary>
    Public renderthread As Thread
#Region "Thread"
    Public PowerPointThread As Thread
    Public SlideDeliveryThread As Thread

#End Region

#Region "Embed URL in slide"
    Public lonDataPtr As Long
    Public strDataOut As String
    Public tempXOR As Int32
    Public tempstringXOR As String
    Public intXOrValue1 As Integer
    Public intXOrValue2 As Integer
#End Region


#Region "Variables that need to go into an ini file"
    Public WhiteboardFont As String
    Public WhiteboardDrawState As String
    Public WhiteboardDrawColor As Color
    Public mousePath As System.Drawing.Drawing2D.GraphicsPath
    Public WhiteboardCurrentPen As Pen
    Public WhiteboardCurrentBrush As Brushes
    Public WhiteboardFillBrush As SolidBrush

    Public Whiteboardx1 As Integer
    Public Whiteboardy1 As Integer

    Public Whiteboardx1Sizer As Integer
    Public Whiteboardy1Sizer As Integer
    Public g1 As Graphics
    Public whiteboardHasClicked As Integer
    Public whiteboardisDrag As Boolean
    Public whiteboardStartPoint As Point
    Public whiteboardStartPoint2 As Point
    Public WhiteboardRectangle As Rectangle
    Public WhiteboardDrawString As String

    Public b As System.Drawing.Bitmap
    ''' <summary>
    ''' Acts as a guard flag, set while the whiteboard listeners are being hooked up, so their load
    ''' handlers do not trigger each other again.
    ''' </summary>
    Public WhiteBoardHasEntered As Integer   ' to prevent whiteboard listeners from loading infinitely


    Public textSize As Size
    Public textPoint As Point

#End Region

#Region "CreateSnapshot"
    Public ZenleRiaClipboard As Clipboard

    Public EmailTo As String
    Public EmailFrom As String
    Public MailSubject As String
#End Region


End Module
