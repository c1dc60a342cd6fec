' Runs the program's FTP jobs, each on its own ExFTPConnection held in a module field: preparing a
' user's server folder and redirector, uploading slides during capture, getting the server ready
' before a live webcast, posting the finished webcast, uploading a saved local webcast by hand,
' and removing a posted folder. A job routine creates a new connection, applies the shared server,
' port, credentials and passive mode, wires the Error handler and, where there is one, a Closed
' handler, and then queues Begin calls in the order the server must see them: connect, change or
' create folders, delete, upload, close. The routine returns as soon as the queue is built. The On
' callbacks end each step, and the Closed handler drops the field and resets the flags or controls
' that job owns. FTPErrIdent, which names the job, and FTPErrorCode, which numbers the step, are
' shared by every routine here, and FTPErrorEventHandler joins them to decide what Mainscreen
' shows.
Imports EnterpriseDT.Net
Imports EnterpriseDT.Net.Ftp
Imports EnterpriseDT.Net.Ftp.FTPConnection
Imports EnterpriseDT.Net.Ftp.ExFTPConnection
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports system.Threading
Module ftpmodule
    Private signaller As New ManualResetEvent(False)


    ''' <summary>
    ''' Each connection field below is created fresh by its job routine. WithEvents lets the Closed
    ''' handlers bind with Handles. Every connection field except TestServerAccount and
    ''' ConnectionAvailable has a Closed handler that sets it back to Nothing once its queue has
    ''' closed, so the field points at a live connection only while that job's queue is open.
    ''' </summary>
    Public WithEvents PreparePendingRedirector As EnterpriseDT.Net.Ftp.ExFTPConnection
    Public WithEvents RemoveFTPFolderonServer As EnterpriseDT.Net.Ftp.ExFTPConnection


    Public WithEvents PrepareRedirector As EnterpriseDT.Net.Ftp.ExFTPConnection

    Public WithEvents CreateServerAccount As EnterpriseDT.Net.Ftp.ExFTPConnection

    ''' <summary>
    ''' Used by FTPUploadBitmapStream. OnUploadBitmap ends its uploads through this field directly,
    ''' because the async state of those uploads carries a step number instead of the connection.
    ''' </summary>
    Public WithEvents UploadBitmapStream As EnterpriseDT.Net.Ftp.ExFTPConnection

    Public WithEvents PreWebcastPrepare As EnterpriseDT.Net.Ftp.ExFTPConnection
    ''' <summary>
    ''' Second connection of ftpPreWebcastPrepare. It builds the webcast's folder chain and is
    ''' created as soon as the first connection's queue has been laid down, not after that queue has
    ''' run.
    ''' </summary>
    Public WithEvents PreWebcastPrepare2 As EnterpriseDT.Net.Ftp.ExFTPConnection

    Public WithEvents UploadPostFiles As EnterpriseDT.Net.Ftp.ExFTPConnection
    Public WithEvents ManualUpload As EnterpriseDT.Net.Ftp.ExFTPConnection


    ''''' ftp connection ready to go.
    Public WithEvents ConnectionAvailable As EnterpriseDT.Net.Ftp.ExFTPConnection

    '''''''''SERVER PREFS CHECK
    Public WithEvents TestServerAccount As EnterpriseDT.Net.Ftp.ExFTPConnection

    Public WithEvents ImageList1 As System.Windows.Forms.ImageList

    ''' <summary>
    ''' Every On callback finishes one queued operation by calling its End method, and End rethrows
    ''' a failure of that operation. The empty Catch discards that failure, so the user hears of a
    ''' server error only through the Error event. Each callback takes its connection from its
    ''' own IAsyncResult.
    ''' </summary>
    Private Sub OnUploadMultiple(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndUploadMultiple(ar) ' this returns number of files transferred
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnDownloadFile(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ' Ends a download queued by ftpUploadPostFiles, which pulls the remote chat transcript
            ' down into CompleteFilePath before it is posted again.
            ftpState.EndDownloadFile(ar) ' this returns bytes read
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnChangeWorkingDirectory(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndChangeWorkingDirectory(ar) ' this returns the working directory

        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnDeleteMultipleFiles(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndDeleteMultipleFiles(ar) ' this returns number of files deleted
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnDeleteDirectory(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndDeleteDirectory(ar) ' this returns success/failure

        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnDeleteDirectoryTree(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndDeleteDirectoryTree(ar) ' this returns success/failure

        Catch ex As Exception

        End Try

    End Sub

    Private Sub OnConnect(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndConnect(ar) ' this returns success/failure 
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each slide upload passes its own FTPErrorCode as the state. A failed upload puts that code
    ''' back before the connection raises Error, so FTPErrorEventHandler keys on the upload that
    ''' failed and not on the last code queued (20, the close).
    ''' </summary>
    Private Sub OnUploadBitmap(ByVal ar As IAsyncResult)
        Try
            ' EndUploadFile is called on the UploadBitmapStream field because ar.AsyncState holds
            ' an Integer step number here, not a connection, so the usual cast would fail.
            UploadBitmapStream.EndUploadFile(ar)
            If ar.IsCompleted.ToString = "False" Then
                Exit Sub
            Else
            End If

        Catch ex As Exception
            ' Worked case: the thumbnail upload was queued with state 16. If it fails,
            ' FTPErrorCode becomes 16 again, and with FTPErrIdent "UBF" the handler builds
            ' "UBF16", the thumbnail case, even though the close had already set 20.
            FTPErrorCode = ar.AsyncState
        End Try

    End Sub
    Private Sub OnUpload(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndUploadFile(ar) ' this returns size of uploaded file

        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnChangeDirectoryUp(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndChangeWorkingDirectoryUp(ar) ' this returns the working directory
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Error handler for TestServerAccount only. Instead of a status code it shows a modal
    ''' connection-failure message and holds the event until the user answers.
    ''' </summary>
    Private Sub FTPErrorEventHandlerTestServer(ByVal sender As Object, _
        ByVal e As FTPErrorEventArgs)
        Try
            ' FormResponse is preset to 9999 so that a 1 left from an earlier box cannot end the
            ' wait loop before the user answers this one.
            FormResponse = 9999

            OpenMessageBox("Configure", "", "Failed to connect! Please check your FTP/Firewall settings.", 0, 1)

            ' The loop runs inside the Error event, so the library's call into this handler does
            ' not return until FormResponse becomes 1. Mainscreen.Update keeps the form painted
            ' meanwhile.
            While FormResponse <> 1
                Mainscreen.Update()
                Sleep(1)
            End While

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Shared Error handler for every job in this module except the server test. It rebuilds the
    ''' failing step's name from the shared FTPErrIdent and FTPErrorCode and reacts only to
    ''' slide-upload codes. Apart from UBD18, only the UBF4, UBF14, UBF16 and UBF18 cases do
    ''' anything, and the remaining codes pass through with no visible effect.
    ''' </summary>
    Private Sub FTPErrorEventHandler(ByVal sender As Object, _
       ByVal e As FTPErrorEventArgs)


        Try

            ' The integer is joined as text with no separator: FTPErrIdent "UBF" and FTPErrorCode
            ' 14 give "UBF14". Both are read when Error fires, not when the failing step was
            ' queued. The result names whichever job and step were set last in this module, which
            ' can be a later step than the one that failed, or another job's.
            ErString = FTPErrIdent & FTPErrorCode

            Select Case ErString
                ' The cases from FWW16 down to UBF20 have empty bodies. VB does not fall through
                ' to the next Case, so these codes are matched and nothing happens, exactly as in
                ' Case Else. FMA48, for example, is the close step of ftpManualUpload, and UBF20
                ' is the close step of FTPUploadBitmapStream.
                Case "FWW16"
                Case "FPR16"
                Case "FPU54"
                Case "FPU46"
                Case "FCA9"
                Case "FMA48"
                Case "CF17"
                Case "CF9"
                Case "FPR8"
                Case "FPP4"
                Case "CF21" 'DID NOT FILE SO ASP WASNT IN THE CHATPAGE
                Case "FPW239"
                Case "FPU18"
                Case "FPW6"
                Case "UBD5"
                Case "FPU5"
                Case "UBF20"
                Case "UBF4"
                    ' UBF4 is the first slide step, the page sent into the user's own slides
                    ' folder. Like the other UBF cases, it passes the code to ErrorHandler, puts
                    ' image 11 of Mainscreen.ImageList1 in the status picture, shows the code in
                    ' StatusCode_tb and sets SlideCaptureError to 1. FTPUploadBitmapStream clears
                    ' SlideCaptureError again when the next slide starts.
                    Try

                        ErrorHandler("UBF4")

                        Mainscreen.pic.Image = Mainscreen.ImageList1.Images(11)
                        Mainscreen.pic.Image = Mainscreen.ImageList1.Images(11)
                        Mainscreen.StatusCode_tb.Text = FTPErrIdent & FTPErrorCode
                        Mainscreen.StatusCode_tb.Refresh()

                        SlideCaptureError = 1


                    Catch ex As Exception

                    End Try

                ' UBF14 is the slide page sent into WebcastFolder/FTPRemoteFolderPath/slides, and
                ' it has the same effect on screen as UBF4.
                Case "UBF14"
                    Try

                        ErrorHandler("UBF14")

                        Mainscreen.pic.Image = Mainscreen.ImageList1.Images(11)

                        Mainscreen.StatusCode_tb.Text = FTPErrIdent & FTPErrorCode
                        Mainscreen.StatusCode_tb.Refresh()


                        SlideCaptureError = 1

                    Catch ex As Exception

                    End Try

                ' UBF16 is the thumbnail upload and UBF18, below, the full-size image. Both mark
                ' the slide as failed in the same way as UBF4.
                Case "UBF16"
                    Try

                        ErrorHandler("UBF16")

                        Mainscreen.pic.Image = Mainscreen.ImageList1.Images(11)
                        Mainscreen.StatusCode_tb.Text = FTPErrIdent & FTPErrorCode
                        Mainscreen.StatusCode_tb.Refresh()


                        SlideCaptureError = 1

                    Catch ex As Exception

                    End Try

                Case "UBF18"
                    Try

                        ErrorHandler("UBF18")

                        Mainscreen.pic.Image = Mainscreen.ImageList1.Images(11)
                        Mainscreen.pic.Image = Mainscreen.ImageList1.Images(11)
                        Mainscreen.StatusCode_tb.Text = FTPErrIdent & FTPErrorCode
                        Mainscreen.StatusCode_tb.Refresh()

                        SlideCaptureError = 1


                    Catch ex As Exception

                    End Try

                ' UBD18 passes UBF18 to ErrorHandler but leaves the picture, the status code box
                ' and SlideCaptureError as they are.
                Case "UBD18"
                    Try
                        ErrorHandler("UBF18")

                    Catch ex As Exception

                    End Try

                Case Else
                    Try
                    Catch ex As Exception

                    End Try
            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FTPFileTrans(ByVal sender As Object, _
    ByVal e As FTPFileTransferEventArgs)
        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub OnClose(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndClose(ar) ' this returns success/failure
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnCreateDirectory(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndCreateDirectory(ar) ' this returns success/failure 
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnDeleteFile(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndDeleteFile(ar) ' this returns success/failure
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnFileExists(ByVal ar As IAsyncResult)
        Try
            Dim ftpState As EnterpriseDT.Net.Ftp.ExFTPConnection = CType(ar.AsyncState, EnterpriseDT.Net.Ftp.ExFTPConnection)
            ftpState.EndExists(ar) ' this returns true if estension exists/false does not
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BeginExists(ByVal remoteFile As String, _
        ByVal callback As AsyncCallback, _
        ByVal state As Object)


    End Sub


    ''' <summary>
    ''' Checks the saved server settings by connecting and closing at once. No success message is
    ''' shown here. Only a failure surfaces, through FTPErrorEventHandlerTestServer, so a silent
    ''' return means the library raised no Error.
    ''' </summary>
    Public Sub ftpVerifyAccountWorks()
        ''''''TEST SERVER IP''''SERVER CONNECT SITE
        TestServerAccount = New EnterpriseDT.Net.Ftp.ExFTPConnection
        TestServerAccount.LicenseOwner = "SampleOwner" ' the license owner.		 
        TestServerAccount.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.
        FTPErrIdent = "FVA"

        Try

            TestServerAccount.ServerAddress = FTPSite
            TestServerAccount.ServerPort = SFTPServerPort
            TestServerAccount.Password = ServerPassword
            TestServerAccount.UserName = ServerUsername
            TestServerAccount.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            TestServerAccount.KeepAliveTransfer = True
            TestServerAccount.StrictReturnCodes = False
            TestServerAccount.EventsEnabled = True


            Mainscreen.StreamingStatus.ForeColor = Color.Black

            ' This connection uses the test handler instead of FTPErrorEventHandler, so a failure
            ' brings up the modal connection message rather than a status code on Mainscreen.
            AddHandler TestServerAccount.Error, AddressOf FTPErrorEventHandlerTestServer

            FTPErrorCode = 0
            ' BeginConnect only queues the connect. BeginClose is queued straight after it, so the
            ' whole test is a connect followed by a close with nothing in between.
            TestServerAccount.BeginConnect(New AsyncCallback(AddressOf OnConnect), TestServerAccount)

        Catch ex As Exception

        End Try

        Try
            FTPErrorCode = 2
            TestServerAccount.BeginClose(New AsyncCallback(AddressOf OnClose), TestServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC20")
        End Try
    End Sub
    ''' <summary>
    ''' Prepares a user's folder on the server. It connects, optionally enters SFTPSubDirectory,
    ''' creates ftpCreateUserName and changes into it, deletes the old player files, uploads fresh
    ''' ones from AppPathy &amp; SourcePlayerFiles plus CustomUploadDirectory, and closes.
    ''' ftpManualUpload calls it when SUseFTPDelivery is 1.
    ''' </summary>
    Public Sub ftpCreateServerAccount(ByVal ftpCreateUserName As String)

        Mainscreen.StreamingStatus.ForeColor = Color.Black
        Mainscreen.StreamingStatus.Text = "Preparing Account..."


        ''''''SERVER IP''''SERVER CONNECT SITE
        CreateServerAccount = New EnterpriseDT.Net.Ftp.ExFTPConnection
        CreateServerAccount.LicenseOwner = "SampleOwner" ' the license owner.		 
        CreateServerAccount.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.
        FTPErrIdent = "FCA"
        Try
            CreateServerAccount.ServerAddress = FTPSite
            CreateServerAccount.ServerPort = SFTPServerPort
            CreateServerAccount.Password = ServerPassword
            CreateServerAccount.UserName = ServerUsername
            CreateServerAccount.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            CreateServerAccount.KeepAliveTransfer = True
            CreateServerAccount.StrictReturnCodes = False
            CreateServerAccount.EventsEnabled = True
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            ' The status text changes as soon as the settings are applied, before any connect has
            ' been queued.
            Mainscreen.StreamingStatus.Text = "Connected to Server"
            AddHandler CreateServerAccount.Error, AddressOf FTPErrorEventHandler
            AddHandler CreateServerAccount.Closed, AddressOf CreateServerAccount_Closed

        Catch ex As Exception

        End Try

        Try
            FTPErrorCode = 0
            CreateServerAccount.BeginConnect(New AsyncCallback(AddressOf OnConnect), CreateServerAccount)
        Catch ex As Exception

            ErrorHandler("UFC02")

        End Try

        Try
            ' With SFTPUseSubDirectory at 1, the queue first enters SFTPSubDirectory, so the user
            ' folder is created inside it. Otherwise the user folder is created in the login
            ' directory.
            If SFTPUseSubDirectory = 1 Then
                CreateServerAccount.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), CreateServerAccount)
            End If
        Catch ex As Exception

        End Try

        Try
            FTPErrorCode = 1
            ' Uploads queued later land in whichever remote folder the queue is in when they run.
            ' The create and the change into ftpCreateUserName therefore have to stay ahead of
            ' every delete and upload below.
            CreateServerAccount.BeginCreateDirectory(ftpCreateUserName, New AsyncCallback(AddressOf OnCreateDirectory), CreateServerAccount)
        Catch ex As Exception

        End Try
        Try
            FTPErrorCode = 2
            CreateServerAccount.BeginChangeWorkingDirectory(ftpCreateUserName, New AsyncCallback(AddressOf OnChangeWorkingDirectory), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC06")
        End Try
        Try
            FTPErrorCode = 3
            ' The deletes clear the names that are uploaded again further down. Step numbers are
            ' not unique here (7 and 13 repeat), so FCA7 or FCA13 can stand for more than one
            ' file.
            CreateServerAccount.BeginDeleteFile("webcastredirect.xml", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC08")
        End Try
        Try
            FTPErrorCode = 4
            CreateServerAccount.BeginDeleteFile("index.html", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC10")
        End Try
        Try
            FTPErrorCode = 5
            CreateServerAccount.BeginDeleteFile("eventstatus.gif", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC12")
        End Try

        Try
            FTPErrorCode = 6
            CreateServerAccount.BeginDeleteFile("zenleria.html", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC13")

        End Try

        'silverlight.html
        Try
            FTPErrorCode = 7
            CreateServerAccount.BeginDeleteFile("silverlight.html", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC14")

        End Try

        Try
            FTPErrorCode = 8
            CreateServerAccount.BeginDeleteFile("mediaplayer.html", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC15")

        End Try

        'zenleriasilverlight.xap
        Try
            FTPErrorCode = 7
            CreateServerAccount.BeginDeleteFile("ZenleriaSilverlight.xap", New AsyncCallback(AddressOf OnDeleteFile), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC14")

        End Try

        Try
            FTPErrorCode = 9
            ' Paths are built by plain concatenation: AppPathy "C:\app" with SourcePlayerFiles
            ' "\player\" gives "C:\app\player\index.html". The second argument is the remote name,
            ' written into the current remote folder.
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "index.html", "index.html", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB14")
        End Try

        Try
            FTPErrorCode = 10
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "eventstatus.gif", "eventstatus.gif", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)

        Catch ex As Exception
            ErrorHandler("UFB16")
        End Try

        Try
            FTPErrorCode = 11
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "webcastredirect.xml", "webcastredirect.xml", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB18")
        End Try

        Try
            FTPErrorCode = 12
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "silverlight.html", "silverlight.html", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB20")
        End Try

        Try
            FTPErrorCode = 13
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "zenleria.html", "zenleria.html", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB22")
        End Try

        Try
            FTPErrorCode = 13
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "mediaplayer.html", "mediaplayer.html", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB23")
        End Try
        Try
            FTPErrorCode = 13
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "topbarthin.gif", "topbarthin.gif", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB23")
        End Try
        Try
            FTPErrorCode = 13
            CreateServerAccount.BeginUploadFile(AppPathy & SourcePlayerFiles & "ZenleriaSilverlight.xap", "ZenleriaSilverlight.xap", New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFB24")
        End Try


        Try
            ' GetFiles lists only the top level, so subfolders are not
            ' sent. A missing folder throws, the Catch swallows it, and the routine goes on to the
            ' close. An empty folder queues nothing.
            Dim di As New IO.DirectoryInfo(AppPathy & "\CustomUploadDirectory\")

            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
            Dim fi As IO.FileInfo

            For Each fi In aryFi
                ' Each file in CustomUploadDirectory keeps its own name on the server. These
                ' uploads set no step number of their own, so an error from one of them is keyed
                ' FCA13, the last number set above.
                CreateServerAccount.BeginUploadFile(AppPathy & "\CustomUploadDirectory\" & fi.Name, fi.Name, New AsyncCallback(AddressOf OnUpload), CreateServerAccount)
            Next

        Catch ex As Exception

        End Try

        Try
            FTPErrorCode = 9
            ' Step 9 repeats the number of the index.html upload. FCA9 is one of the codes
            ' FTPErrorEventHandler lists with no action, so it covers both steps with no visible
            ' effect.
            CreateServerAccount.BeginClose(New AsyncCallback(AddressOf OnClose), CreateServerAccount)
        Catch ex As Exception
            ErrorHandler("UFC20")
        End Try

    End Sub

    ''' <summary>
    ''' Closed handler of CreateServerAccount. Dropping the field after the close keeps it from
    ''' pointing at a finished connection until ftpCreateServerAccount builds the next one.
    ''' </summary>
    Public Sub CreateServerAccount_Closed(ByVal sender As Object, _
   ByVal e As FTPConnectionEventArgs) Handles CreateServerAccount.Closed

        Try
            CreateServerAccount = Nothing
        Catch ex As Exception
            ErrorHandler("UFC22")
        End Try
    End Sub

    ''' <summary>
    ''' Uploads the current slide, identified by SlidesPostfix and Slides, from
    ''' SubFolderPath\slides. It sends one page to the user's slides folder and then the page,
    ''' thumbnail and image to user/WebcastFolder/FTPRemoteFolderPath/slides. Slide uploads pass
    ''' their FTPErrorCode as the async state so that OnUploadBitmap can report the exact upload
    ''' that failed. UploadBitmapStream_Closed resets CaptureLock when the queue closes.
    ''' </summary>
    Public Sub FTPUploadBitmapStream()

        Try
            UploadBitmapStream = New ExFTPConnection
            UploadBitmapStream.LicenseOwner = "SampleOwner" ' the license owner.		 
            UploadBitmapStream.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.

            RunCodeStats("00")

            FTPErrIdent = "UBF"

            ' SlideCaptureError is reset for each new slide. The UBF cases in FTPErrorEventHandler
            ' set it back to 1 if one of this slide's uploads fails.
            SlideCaptureError = 0
            Mainscreen.SlideVerificationIndicator.Visible = False
        Catch ex As Exception

        End Try

        Try
            Try
                UploadBitmapStream.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
                UploadBitmapStream.ServerAddress = FTPSite
                ' Without the subdirectory option, the login starts directly in the user's folder
                ' through ServerDirectory. With it, the two queued changes below reach the same
                ' folder by way of SFTPSubDirectory.
                If SFTPUseSubDirectory <> 1 Then

                    UploadBitmapStream.ServerDirectory = Mainscreen.UserName_tbox.Text
                End If

                UploadBitmapStream.UserName = ServerUsername
                UploadBitmapStream.Password = ServerPassword
                UploadBitmapStream.ServerPort = SFTPServerPort
                UploadBitmapStream.KeepAliveTransfer = True
                UploadBitmapStream.EventsEnabled = True
                UploadBitmapStream.EventsEnabled = True
                UploadBitmapStream.StrictReturnCodes = False
                AddHandler UploadBitmapStream.Error, AddressOf FTPErrorEventHandler
                AddHandler UploadBitmapStream.Closed, AddressOf UploadBitmapStream_Closed
            Catch ex As Exception
                ErrorHandler("UFB01")
            End Try

            Try
                FTPErrorCode = 0
                UploadBitmapStream.BeginConnect(New AsyncCallback(AddressOf OnConnect), UploadBitmapStream)
            Catch ex As Exception
                ErrorHandler("UFB02")
            End Try

            Try

                If SFTPUseSubDirectory = 1 Then
                    UploadBitmapStream.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadBitmapStream)
                End If

            Catch ex As Exception
            End Try
            Try
                If SFTPUseSubDirectory = 1 Then UploadBitmapStream.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadBitmapStream)
            Catch ex As Exception
            End Try
            Try
                FTPErrorCode = 2
                ' From the user folder the queue enters its slides folder, which is where the
                ' first upload below goes.
                UploadBitmapStream.BeginChangeWorkingDirectory("slides", New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadBitmapStream)

            Catch ex As Exception
                ErrorHandler("UFB34")
            End Try

            Try

                RunCodeStats("TRY4")

                FTPErrorCode = 4
                ' The local name carries a "direct" prefix that the remote name drops. With
                ' SlidesPostfix "p" and Slides 12, the local file is
                ' SubFolderPath\slides\directp12.htm and the remote one is p12.htm. The state is
                ' FTPErrorCode itself, boxed as 4 at this moment.
                UploadBitmapStream.BeginUploadFile(SubFolderPath & "\slides\direct" & SlidesPostfix & Slides & ".htm", SlidesPostfix & Slides & ".htm", New AsyncCallback(AddressOf OnUploadBitmap), FTPErrorCode)
            Catch ex As Exception
                ErrorHandler("UFB42")

            End Try


            Try
                FTPErrorCode = 6
                ' Going up one level leaves user/slides for the user folder. The next three
                ' changes then walk down into WebcastFolder, FTPRemoteFolderPath and its slides
                ' folder, where the remaining uploads go.
                UploadBitmapStream.BeginChangeWorkingDirectoryUp(New AsyncCallback(AddressOf OnChangeDirectoryUp), UploadBitmapStream)
            Catch ex As Exception
                ErrorHandler("UFB04")

            End Try
            Try
                FTPErrorCode = 8
                UploadBitmapStream.BeginChangeWorkingDirectory(Mainscreen.WebcastFolder_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadBitmapStream)
            Catch ex As Exception
                ErrorHandler("UFB05")

            End Try
            Try
                FTPErrorCode = 10
                UploadBitmapStream.BeginChangeWorkingDirectory(FTPRemoteFolderPath, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadBitmapStream)
            Catch ex As Exception
                ErrorHandler("UFB06")

            End Try

            Try
                FTPErrorCode = 12
                UploadBitmapStream.BeginChangeWorkingDirectory("slides", New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadBitmapStream)
            Catch ex As Exception
                ErrorHandler("UFB08")
            End Try


        Catch ex As Exception
            ErrorHandler("UFB10")

        End Try

        Try
            FTPErrorCode = 14
            ' Same base name as the direct page without the prefix. For p and 12, the local
            ' slides\p12.htm goes up as p12.htm, this time into the webcast's slides folder, with
            ' state 14.
            UploadBitmapStream.BeginUploadFile(SubFolderPath & "\slides\" & SlidesPostfix & Slides & ".htm", SlidesPostfix & Slides & ".htm", New AsyncCallback(AddressOf OnUploadBitmap), FTPErrorCode)
        Catch ex As Exception
            ErrorHandler("UFB20")
        End Try
        Try
            FTPErrorCode = 16
            ' The thumbnail name puts thumb_ between the prefix and the number: p and 12 give
            ' pthumb_12.jpg, both locally and remotely.
            UploadBitmapStream.BeginUploadFile(SubFolderPath & "\slides\" & SlidesPostfix & "thumb_" & Slides & ".jpg", SlidesPostfix & "thumb_" & Slides & ".jpg", New AsyncCallback(AddressOf OnUploadBitmap), FTPErrorCode)
        Catch ex As Exception
            ErrorHandler("UFB22")
        End Try
        Try

            FTPErrorCode = 18
            UploadBitmapStream.BeginUploadFile(SubFolderPath & "\slides\" & SlidesPostfix & Slides & ".jpg", SlidesPostfix & Slides & ".jpg", New AsyncCallback(AddressOf OnUploadBitmap), FTPErrorCode)
        Catch ex As Exception
            ErrorHandler("UFB24")
        End Try

        Try
            FTPErrorCode = 20
            ' Close step 20 builds UBF20, which FTPErrorEventHandler lists with no action, so an
            ' error keyed to the close changes nothing on screen.
            UploadBitmapStream.BeginClose(New AsyncCallback(AddressOf OnClose), UploadBitmapStream)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the slide connection closes. CaptureLock goes back to 0 and the field is dropped,
    ''' so the next FTPUploadBitmapStream starts on a new connection.
    ''' </summary>
    Public Sub UploadBitmapStream_Closed(ByVal sender As Object, _
ByVal e As FTPConnectionEventArgs) Handles UploadBitmapStream.Closed
        Try

            CaptureLock = 0
        Catch ex As Exception

        End Try
        Try

            UploadBitmapStream = Nothing


        Catch ex As Exception

        End Try

    End Sub



    '''''''''PREP REDIRECTOR
    Public Sub ftpPrepareRedirector()

        ' Prepares the user folder for a redirect. It creates and enters the user folder, replaces
        ' webcastredirect.xml with the copy from SubFolderPath, uploads index.html and
        ' eventstatus.gif from the player files plus anything in CustomUploadDirectory, and then
        ' closes.
        Try

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Preparing Redirector..."

            PrepareRedirector = New EnterpriseDT.Net.Ftp.ExFTPConnection
            PrepareRedirector.LicenseOwner = "SampleOwner" ' the license owner.		 
            PrepareRedirector.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.

        Catch ex As Exception
            ErrorHandler("UPR1")
        End Try

        ''''''SERVER IP''''SERVER CONNECT SITE
        Try
            RunCodeStats("UCR1")
            PrepareRedirector.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            PrepareRedirector.ServerAddress = FTPSite
            PrepareRedirector.Password = ServerPassword
            PrepareRedirector.UserName = ServerUsername
            PrepareRedirector.ServerPort = SFTPServerPort
            PrepareRedirector.KeepAliveTransfer = True
            PrepareRedirector.StrictReturnCodes = False
            PrepareRedirector.EventsEnabled = True
            AddHandler PrepareRedirector.Error, AddressOf FTPErrorEventHandler

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Connected to Server"
            FTPErrIdent = "FPR"
            AddHandler PrepareRedirector.Closed, AddressOf PrepareRedirector_Closed
        Catch ex As Exception
            ErrorHandler("UPR00")
            ' If applying the settings throws, the connection is closed at once, and the routine
            ' still goes on to queue the steps below.
            PrepareRedirector.Close()
        End Try

        Try
            FTPErrorCode = 2
            PrepareRedirector.BeginConnect(New AsyncCallback(AddressOf OnConnect), PrepareRedirector)
        Catch ex As Exception
            ErrorHandler("UPR02")
        End Try

        Try

            If SFTPUseSubDirectory = 1 Then
                PrepareRedirector.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PrepareRedirector)

            End If

        Catch ex As Exception

        End Try
        Try
            FTPErrorCode = 4
            PrepareRedirector.BeginCreateDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnCreateDirectory), PrepareRedirector)

        Catch ex As Exception

        End Try
        Try
            FTPErrorCode = 6
            RunCodeStats("UCR3")
            PrepareRedirector.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PrepareRedirector)
        Catch ex As Exception

        End Try

        Try
            FTPErrorCode = 8
            RunCodeStats("UCR12")
            ' The remote webcastredirect.xml is deleted first, and step 14 then sends the copy
            ' kept in SubFolderPath. index.html and eventstatus.gif come from the shared player
            ' files instead.
            PrepareRedirector.BeginDeleteFile("webcastredirect.xml", New AsyncCallback(AddressOf OnDeleteFile), PrepareRedirector)

        Catch ex As Exception
            ErrorHandler("UPR06")
        End Try
        Try
            FTPErrorCode = 10
            PrepareRedirector.BeginUploadFile(AppPathy & SourcePlayerFiles & "index.html", "index.html", New AsyncCallback(AddressOf OnUpload), PrepareRedirector)
        Catch ex As Exception
            ErrorHandler("UPR08")
        End Try
        Try
            FTPErrorCode = 12
            PrepareRedirector.BeginUploadFile(AppPathy & SourcePlayerFiles & "eventstatus.gif", "eventstatus.gif", New AsyncCallback(AddressOf OnUpload), PrepareRedirector)
        Catch ex As Exception
            ErrorHandler("UPR10")
        End Try
        Try
            FTPErrorCode = 14
            PrepareRedirector.BeginUploadFile(SubFolderPath & "\webcastredirect.xml", "webcastredirect.xml", New AsyncCallback(AddressOf OnUpload), PrepareRedirector)
        Catch ex As Exception
            ErrorHandler("UPR12")
        End Try

        Try

            Dim di As New IO.DirectoryInfo(AppPathy & "\CustomUploadDirectory\")

            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
            Dim fi As IO.FileInfo

            ' Same top-level copy of CustomUploadDirectory as in ftpCreateServerAccount. These
            ' uploads set no step number of their own, so their errors are keyed FPR14.
            For Each fi In aryFi

                PrepareRedirector.BeginUploadFile(AppPathy & "\CustomUploadDirectory\" & fi.Name, fi.Name, New AsyncCallback(AddressOf OnUpload), PrepareRedirector)
            Next

        Catch ex As Exception

        End Try
        Try
            FTPErrorCode = 16
            ' Close step 16 builds FPR16, one of the codes FTPErrorEventHandler lists with no
            ' action.
            PrepareRedirector.BeginClose(New AsyncCallback(AddressOf OnClose), PrepareRedirector)
        Catch ex As Exception
            ErrorHandler("UPR14")

        End Try


    End Sub
    Public Sub PrepareRedirector_Closed(ByVal sender As Object, _
    ByVal e As FTPConnectionEventArgs) Handles PrepareRedirector.Closed
        Try
            PrepareRedirector = Nothing
        Catch ex As Exception
            ErrorHandler("UPRC1")
        End Try
    End Sub
    Public Sub RemoveFTPFolderonServer_Closed(ByVal sender As Object, _
    ByVal e As FTPConnectionEventArgs) Handles RemoveFTPFolderonServer.Closed
        Try
            RemoveFTPFolderonServer = Nothing
        Catch ex As Exception
            ErrorHandler("UPRC1")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces only webcastredirect.xml in the user folder with the copy from SubFolderPath. No
    ''' folders are created and the player files are left alone.
    ''' </summary>
    Public Sub ftpPreparePendingRedirector()


        Try
            PreparePendingRedirector = New EnterpriseDT.Net.Ftp.ExFTPConnection
            PreparePendingRedirector.LicenseOwner = "SampleOwner" ' the license owner.		 
            PreparePendingRedirector.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Preparing Redirector..."
            FTPErrIdent = "FPP"
        Catch ex As Exception
            ErrorHandler("UPP1")
        End Try

        Try
            PreparePendingRedirector.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            PreparePendingRedirector.ServerAddress = FTPSite
            PreparePendingRedirector.Password = ServerPassword
            PreparePendingRedirector.UserName = ServerUsername
            ' ServerDirectory starts the login in the user folder when no subdirectory is used.
            ' The two conditional changes below cover the subdirectory case, so both setups end in
            ' the same folder before the delete.
            If SFTPUseSubDirectory <> 1 Then
                PreparePendingRedirector.ServerDirectory = Mainscreen.UserName_tbox.Text
            End If
            PreparePendingRedirector.ServerPort = SFTPServerPort
            PreparePendingRedirector.KeepAliveTransfer = True
            PreparePendingRedirector.StrictReturnCodes = False
            AddHandler PreparePendingRedirector.Closed, AddressOf PreparePendingRedirector_Closed


            AddHandler PreparePendingRedirector.Error, AddressOf FTPErrorEventHandler
            PreparePendingRedirector.EventsEnabled = True

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Connected to Server"

        Catch ex As Exception
            ErrorHandler("UPP00")
        End Try

        Try
            FTPErrorCode = 2
            PreparePendingRedirector.BeginConnect(New AsyncCallback(AddressOf OnConnect), PreparePendingRedirector)
        Catch ex As Exception
            ErrorHandler("UPP02")
        End Try

        Try

            If SFTPUseSubDirectory = 1 Then
                PreparePendingRedirector.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreparePendingRedirector)
            End If

        Catch ex As Exception

        End Try
        Try
            If SFTPUseSubDirectory = 1 Then PreparePendingRedirector.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreparePendingRedirector)
        Catch ex As Exception
        End Try
        Try
            FTPErrorCode = 4
            PreparePendingRedirector.BeginDeleteFile("webcastredirect.xml", New AsyncCallback(AddressOf OnDeleteFile), PreparePendingRedirector)

        Catch ex As Exception
            ErrorHandler("UPP04")
        End Try

        Try

            FTPErrorCode = 6
            PreparePendingRedirector.BeginUploadFile(SubFolderPath & "\webcastredirect.xml", "webcastredirect.xml", New AsyncCallback(AddressOf OnUpload), PreparePendingRedirector)
        Catch ex As Exception
            ErrorHandler("UPP06")
        End Try

        Try
            FTPErrorCode = 8
            PreparePendingRedirector.BeginClose(New AsyncCallback(AddressOf OnClose), PreparePendingRedirector)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes a posted webcast. It walks into user/WebcastFolder/FTPRemoteFolderPath/slides,
    ''' deletes the files there and in FTPRemoteFolderPath, removes slides, steps up again and
    ''' deletes the FTPRemoteFolderPath tree. Errors are keyed FPP, the same prefix as
    ''' ftpPreparePendingRedirector, so FTPErrorEventHandler cannot tell the two jobs apart.
    ''' </summary>
    Public Sub ftpRemoveFolderonServer()


        Try

            RemoveFTPFolderonServer = New EnterpriseDT.Net.Ftp.ExFTPConnection
            RemoveFTPFolderonServer.LicenseOwner = "SampleOwner" ' the license owner.		 
            RemoveFTPFolderonServer.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Removing Folder on Server..."
            FTPErrIdent = "FPP"
        Catch ex As Exception
            ErrorHandler("FTRF1")
        End Try

        Try
            RemoveFTPFolderonServer.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            RemoveFTPFolderonServer.ServerAddress = FTPSite
            RemoveFTPFolderonServer.Password = ServerPassword
            RemoveFTPFolderonServer.UserName = ServerUsername
            If SFTPUseSubDirectory <> 1 Then
                RemoveFTPFolderonServer.ServerDirectory = Mainscreen.UserName_tbox.Text
            End If
            RemoveFTPFolderonServer.ServerPort = SFTPServerPort
            RemoveFTPFolderonServer.KeepAliveTransfer = True
            RemoveFTPFolderonServer.StrictReturnCodes = False
            RemoveFTPFolderonServer.EventsEnabled = True
            AddHandler RemoveFTPFolderonServer.Closed, AddressOf RemoveFTPFolderonServer_Closed
            AddHandler RemoveFTPFolderonServer.Error, AddressOf FTPErrorEventHandler

            RemoveFTPFolderonServer.EventsEnabled = True

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Removing From Server"

        Catch ex As Exception
            ErrorHandler("FTRF1")
        End Try

        Try
            FTPErrorCode = 2
            RemoveFTPFolderonServer.BeginConnect(New AsyncCallback(AddressOf OnConnect), RemoveFTPFolderonServer)

        Catch ex As Exception
            ErrorHandler("FTRF2")
        End Try


        Try

            If SFTPUseSubDirectory = 1 Then
                RemoveFTPFolderonServer.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), RemoveFTPFolderonServer)
            End If

        Catch ex As Exception
            ErrorHandler("FTRF3")
        End Try
        Try
            If SFTPUseSubDirectory = 1 Then RemoveFTPFolderonServer.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), RemoveFTPFolderonServer)

        Catch ex As Exception
            ErrorHandler("FTRF4")
        End Try
        Try
            FTPErrorCode = 8

            RemoveFTPFolderonServer.BeginChangeWorkingDirectory(Mainscreen.WebcastFolder_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), RemoveFTPFolderonServer)

        Catch ex As Exception
            ErrorHandler("FTRF6")
        End Try

        Try
            ' This step and the one before both use 8. The slides removal, the tree delete and the
            ' close reuse 8 as well, so FPP8 can point to any of those five steps.
            FTPErrorCode = 8

            RemoveFTPFolderonServer.BeginChangeWorkingDirectory(FTPRemoteFolderPath, New AsyncCallback(AddressOf OnChangeWorkingDirectory), RemoveFTPFolderonServer)

        Catch ex As Exception
            ErrorHandler("FTRF28")
        End Try
        Try
            FTPErrorCode = 12
            RemoveFTPFolderonServer.BeginChangeWorkingDirectory("slides", New AsyncCallback(AddressOf OnChangeWorkingDirectory), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF8")
        End Try

        Try
            FTPErrorCode = 34
            ' The wildcard delete empties slides before the queue climbs up. The same wildcard
            ' then clears the files in FTPRemoteFolderPath, which leaves slides with no files in
            ' it when BeginDeleteDirectory runs.
            RemoveFTPFolderonServer.BeginDeleteMultipleFiles("*.*", New AsyncCallback(AddressOf OnDeleteMultipleFiles), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF12")
        End Try
        Try
            FTPErrorCode = 38
            RemoveFTPFolderonServer.BeginChangeWorkingDirectoryUp(New AsyncCallback(AddressOf OnChangeDirectoryUp), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF16")
        End Try

        Try
            FTPErrorCode = 34
            RemoveFTPFolderonServer.BeginDeleteMultipleFiles("*.*", New AsyncCallback(AddressOf OnDeleteMultipleFiles), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF20")

        End Try

        Try
            FTPErrorCode = 8
            RemoveFTPFolderonServer.BeginDeleteDirectory("slides", New AsyncCallback(AddressOf OnDeleteDirectory), RemoveFTPFolderonServer)
        Catch ex As Exception

            ErrorHandler("FTRF14")

        End Try

        Try

            FTPErrorCode = 38
            ' The second step up leaves FTPRemoteFolderPath for WebcastFolder, its parent, from
            ' which the tree delete below can name FTPRemoteFolderPath.
            RemoveFTPFolderonServer.BeginChangeWorkingDirectoryUp(New AsyncCallback(AddressOf OnChangeDirectoryUp), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF24")

        End Try
        Try
            FTPErrorCode = 8
            ' DeleteDirectoryTree removes FTPRemoteFolderPath together with whatever the earlier
            ' deletes left inside it.
            RemoveFTPFolderonServer.BeginDeleteDirectoryTree(FTPRemoteFolderPath, New AsyncCallback(AddressOf OnDeleteDirectoryTree), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF14")

        End Try

        Try
            FTPErrorCode = 8
            RemoveFTPFolderonServer.BeginClose(New AsyncCallback(AddressOf OnClose), RemoveFTPFolderonServer)
        Catch ex As Exception
            ErrorHandler("FTRF30")
        End Try

    End Sub
    Public Sub PreparePendingRedirector_Closed(ByVal sender As Object, _
ByVal e As FTPConnectionEventArgs) Handles PreparePendingRedirector.Closed
        Try
            PreparePendingRedirector = Nothing
        Catch ex As Exception
            ErrorHandler("UPRC1")
        End Try
    End Sub

    ''' <summary>
    ''' Readies the server before a live webcast using two connections. The first refreshes the live
    ''' files in the user folder and empties user/slides. The second, created as soon as the first
    ''' queue is laid down, builds user/WebcastFolder/FTPRemoteFolderPath/slides, the folders
    ''' FTPUploadBitmapStream and ftpUploadPostFiles write into later. Nothing here orders the two
    ''' queues against each other.
    ''' </summary>
    Public Sub ftpPreWebcastPrepare()


        Try

            PreWebcastPrepare = New EnterpriseDT.Net.Ftp.ExFTPConnection
            PreWebcastPrepare.LicenseOwner = "SampleOwner" ' the license owner.		 
            PreWebcastPrepare.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Preparing Live Delivery Files..."

        Catch ex As Exception
            ErrorHandler("UPW1")
        End Try

        Try
            PreWebcastPrepare.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            PreWebcastPrepare.ServerAddress = FTPSite
            PreWebcastPrepare.Password = ServerPassword
            PreWebcastPrepare.UserName = ServerUsername
            PreWebcastPrepare.ServerPort = SFTPServerPort
            PreWebcastPrepare.KeepAliveTransfer = True
            PreWebcastPrepare.StrictReturnCodes = False

            PreWebcastPrepare.MultiTransferSleepEnabled = True
            PreWebcastPrepare.MultiTransferSleepTime = 1
            PreWebcastPrepare.MultiTransferCountBeforeSleep = 10

            FTPErrIdent = "FPW"

            AddHandler PreWebcastPrepare.Closed, AddressOf PreWebcastPrepare_Closed
            AddHandler PreWebcastPrepare.Error, AddressOf FTPErrorEventHandler
            PreWebcastPrepare.EventsEnabled = True

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Connected to Server"
        Catch ex As Exception
            ErrorHandler("UPW00")
        End Try

        Try
            FTPErrorCode = 2
            PreWebcastPrepare.BeginConnect(New AsyncCallback(AddressOf OnConnect), PreWebcastPrepare)
        Catch ex As Exception
            ErrorHandler("UPW02")
        End Try

        Try

            If SFTPUseSubDirectory = 1 Then
                PreWebcastPrepare.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare)
            End If


        Catch ex As Exception

        End Try
        Try
            FTPErrorCode = 4
            PreWebcastPrepare.BeginCreateDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnCreateDirectory), PreWebcastPrepare)
        Catch ex As Exception
            ErrorHandler("UPW04")
        End Try
        Try
            FTPErrorCode = 6
            PreWebcastPrepare.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare)
        Catch ex As Exception
            ErrorHandler("UPW06")

        End Try


        Try
            ' One step number, 7, covers the whole block of deletes, so an FPW7 error does not say
            ' which file was involved.
            FTPErrorCode = 7
            PreWebcastPrepare.BeginDeleteFile("brandingsmall.gif", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("connectingtowebcast.gif", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("topbarthin.gif", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("chatpage.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("details.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("help.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("printslides.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("silverlight.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("slides.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("standalonemp.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("textwork.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("zenleria.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("player.html", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("ajax.js", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("live.js", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("chatlog.txt", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("chat.asp", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("text.asp", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            PreWebcastPrepare.BeginDeleteFile("webcastredirect.xml", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)

            PreWebcastPrepare.BeginDeleteFile("ZenleriaSilverlight.xap", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)


            ' With SBypassLiveWVXUploading at 0, the stream files and webcast.xml are deleted here
            ' and uploaded again below. At any other value both the delete and the upload are
            ' skipped, and the server copies stay as they were.
            If SBypassLiveWVXUploading = 0 Then
                PreWebcastPrepare.BeginDeleteFile("safari.wvx", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
                PreWebcastPrepare.BeginDeleteFile("stream.wvx", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
                PreWebcastPrepare.BeginDeleteFile("webcast.xml", New AsyncCallback(AddressOf OnDeleteFile), PreWebcastPrepare)
            End If
        Catch ex As Exception
            ErrorHandler("UPW08")
        End Try
        Try
            FTPErrorCode = 8
        Catch ex As Exception
            ErrorHandler("UPW09")
        End Try

        Try
            Try
                FTPErrorCode = 10


                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\live.js", "live.js", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)

            Catch ex As Exception

            End Try

            Try
                FTPErrorCode = 12
                If SBypassLiveWVXUploading = 0 Then

                    ' The local livestream.wvx becomes stream.wvx on the server, while safari.wvx
                    ' keeps its name.
                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\livestream.wvx", "stream.wvx", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\safari.wvx", "safari.wvx", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                End If

            Catch ex As Exception
                ErrorHandler("UPW10")
            End Try
            Try
                FTPErrorCode = 14
                If SBypassLiveWVXUploading = 0 Then

                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\webcast.xml", "webcast.xml", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                End If

            Catch ex As Exception
                ErrorHandler("UPW12")

            End Try

            Try

                ' chatpage.html goes up whatever the chat type. The four ASP files go up only when
                ' SChatType is "ASP", which also adds ajax.js further down. For ASP, the
                ' textwork.html placed here is the file ftpUploadPostFiles later downloads and
                ' posts as the webcast's chatpage.html.
                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\chatpage.html", "chatpage.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)

                If SChatType = "ASP" Then

                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\chat.asp", "chat.asp", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\chatpage.asp", "chatpage.asp", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\text.asp", "text.asp", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\textwork.html", "textwork.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                End If
                FTPErrorCode = 16


            Catch ex As Exception
                ErrorHandler("UPW20")
            End Try
            Try
                FTPErrorCode = 18
                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\standalonemp.html", "standalonemp.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\mediaplayer.html", "mediaplayer.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
            Catch ex As Exception
                ErrorHandler("UPW14")
            End Try
            Try

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\player.html", "player.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
            Catch ex As Exception
                ErrorHandler("UPW15")
            End Try

            Try
                FTPErrorCode = 20
                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\zenleria.html", "zenleria.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\silverlight.html", "silverlight.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\ZenleriaSilverlight.xap", "ZenleriaSilverlight.xap", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
            Catch ex As Exception

                ErrorHandler("UPW16")
            End Try
            Try

            Catch ex As Exception

            End Try

            Try
                FTPErrorCode = 22
                If SChatType = "ASP" Then

                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\ajax.js", "ajax.js", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)

                End If

            Catch ex As Exception

                ErrorHandler("UPW18")
            End Try

            Try
                FTPErrorCode = 24

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\connectingtowebcast.gif", "connectingtowebcast.gif", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                FTPErrorCode = 26

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\brandingsmall.gif", "brandingsmall.gif", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                FTPErrorCode = 28

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\topbarthin.gif", "topbarthin.gif", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)

            Catch ex As Exception

                ErrorHandler("UPW22")
            End Try

            Try
                FTPErrorCode = 30

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\help.html", "help.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                FTPErrorCode = 32

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\printslides.html", "printslides.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                FTPErrorCode = 34

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\slides.html", "slides.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                FTPErrorCode = 36

                PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\details.html", "details.html", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
            Catch ex As Exception
                ErrorHandler("UPW24")
            End Try

            Try
                ' The splash image needs SEnableCustomStartSlide at 1 and a VIDEO or AUDIO
                ' profile, while audioonly.png needs only AUDIO. AUDIO with the option on sends
                ' both files, VIDEO with it on sends just the splash, and AUDIO with it off sends
                ' just audioonly.png.
                If (SEnableCustomStartSlide = 1 And (ProfileFormat = "VIDEO" Or ProfileFormat = "AUDIO")) Then

                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\videosplashscreen.jpg", "videosplashscreen.jpg", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                End If

                If (ProfileFormat = "AUDIO") Then

                    PreWebcastPrepare.BeginUploadFile(SubFolderPath & "\audioonly.png", "audioonly.png", New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                End If
            Catch ex As Exception

            End Try


        Catch ex As Exception
            ErrorHandler("UPW26")
        End Try

        Try

            If SUseCustomFiles = 1 Then
                ' customfiles is sent only when SUseCustomFiles is 1. A missing folder makes
                ' GetFiles throw, the empty Catch skips the rest of this block, and the steps
                ' after it are still queued.
                Dim di As New IO.DirectoryInfo(AppPathy & "\customfiles\")

                Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
                Dim fi As IO.FileInfo

                For Each fi In aryFi

                    PreWebcastPrepare.BeginUploadFile(AppPathy & "\customfiles\" & fi.Name, fi.Name, New AsyncCallback(AddressOf OnUpload), PreWebcastPrepare)
                Next


            End If
        Catch ex As Exception

        End Try
        Try
            FTPErrorCode = 30

            ' Creating and then emptying user/slides leaves the folder FTPUploadBitmapStream
            ' writes its first page into with no files from a previous webcast.
            PreWebcastPrepare.BeginCreateDirectory("slides", New AsyncCallback(AddressOf OnCreateDirectory), PreWebcastPrepare)
        Catch ex As Exception
            ErrorHandler("UPW28")
        End Try
        Try
            FTPErrorCode = 32

            PreWebcastPrepare.BeginChangeWorkingDirectory("slides", New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare)
        Catch ex As Exception
            ErrorHandler("UPW30")
        End Try

        Try
            FTPErrorCode = 34

            PreWebcastPrepare.BeginDeleteMultipleFiles("*.*", New AsyncCallback(AddressOf OnDeleteMultipleFiles), PreWebcastPrepare)
        Catch ex As Exception
            ErrorHandler("UPW32")
        End Try
        Try
            FTPErrorCode = 36

            PreWebcastPrepare.BeginClose(New AsyncCallback(AddressOf OnClose), PreWebcastPrepare)
        Catch ex As Exception
        End Try

        Try
            PreWebcastPrepare2 = New EnterpriseDT.Net.Ftp.ExFTPConnection
            PreWebcastPrepare2.LicenseOwner = "SampleOwner" ' the license owner.		 
            PreWebcastPrepare2.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.
        Catch ex As Exception
            ErrorHandler("UPW1")
        End Try

        Try
            PreWebcastPrepare2.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            PreWebcastPrepare2.ServerAddress = FTPSite
            PreWebcastPrepare2.Password = ServerPassword
            PreWebcastPrepare2.UserName = ServerUsername
            PreWebcastPrepare2.ServerPort = SFTPServerPort
            PreWebcastPrepare2.EventsEnabled = True
            PreWebcastPrepare2.KeepAliveTransfer = True
            PreWebcastPrepare2.MultiTransferSleepEnabled = True
            PreWebcastPrepare2.MultiTransferSleepTime = 1
            PreWebcastPrepare2.MultiTransferCountBeforeSleep = 10
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Connected to Server"
            AddHandler PreWebcastPrepare2.Error, AddressOf FTPErrorEventHandler
            AddHandler PreWebcastPrepare2.Closed, AddressOf PreWebcastPrepare2_Closed
            ' FTPErrIdent is shared. Once this runs, errors still arriving from the first
            ' connection's queue are also keyed FWW, and FWW16 is one of the codes
            ' FTPErrorEventHandler lists with no action.
            FTPErrIdent = "FWW"
        Catch ex As Exception
            ErrorHandler("UPW40")
        End Try

        Try
            FTPErrorCode = 2
            PreWebcastPrepare2.BeginConnect(New AsyncCallback(AddressOf OnConnect), PreWebcastPrepare2)
        Catch ex As Exception
            ErrorHandler("UPW42")
        End Try
        Try

            If SFTPUseSubDirectory = 1 Then
                PreWebcastPrepare2.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare2)
            End If
        Catch ex As Exception
            ErrorHandler("UPW44")
        End Try
        Try
            FTPErrorCode = 4

            PreWebcastPrepare2.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare2)

        Catch ex As Exception
            ErrorHandler("UPW44")
        End Try

        Try
            FTPErrorCode = 6
            ' Each create is followed by a change into the new folder, building WebcastFolder,
            ' then FTPRemoteFolderPath under it. slides is created last but not entered, and the
            ' close follows.
            PreWebcastPrepare2.BeginCreateDirectory(Mainscreen.WebcastFolder_tbox.Text, New AsyncCallback(AddressOf OnCreateDirectory), PreWebcastPrepare2)
        Catch ex As Exception
            ErrorHandler("UPW46")
        End Try
        Try
            FTPErrorCode = 8
            PreWebcastPrepare2.BeginChangeWorkingDirectory(Mainscreen.WebcastFolder_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare2)
        Catch ex As Exception
            ErrorHandler("UPW48")
        End Try
        Try
            FTPErrorCode = 10
            PreWebcastPrepare2.BeginCreateDirectory(FTPRemoteFolderPath, New AsyncCallback(AddressOf OnCreateDirectory), PreWebcastPrepare2)
        Catch ex As Exception
            ErrorHandler("UPW50")
        End Try
        Try
            FTPErrorCode = 12
            PreWebcastPrepare2.BeginChangeWorkingDirectory(FTPRemoteFolderPath, New AsyncCallback(AddressOf OnChangeWorkingDirectory), PreWebcastPrepare2)
        Catch ex As Exception
            ErrorHandler("UPW52")
        End Try
        Try
            FTPErrorCode = 14
            PreWebcastPrepare2.BeginCreateDirectory("slides", New AsyncCallback(AddressOf OnCreateDirectory), PreWebcastPrepare2)
        Catch ex As Exception
            ErrorHandler("UPW54")
        End Try

        Try
            FTPErrorCode = 16

            PreWebcastPrepare2.BeginClose(New AsyncCallback(AddressOf OnClose), PreWebcastPrepare2)
        Catch ex As Exception
        End Try

    End Sub
    Private Sub PreWebcastPrepare_Closed(ByVal sender As Object, _
ByVal e As FTPConnectionEventArgs) Handles PreWebcastPrepare.Closed
        Try
            PreWebcastPrepare = Nothing
        Catch ex As Exception
            ErrorHandler("UP01")
        End Try
    End Sub

    Private Sub PreWebcastPrepare2_Closed(ByVal sender As Object, _
ByVal e As FTPConnectionEventArgs) Handles PreWebcastPrepare2.Closed
        Try
            PreWebcastPrepare2 = Nothing
        Catch ex As Exception
            ErrorHandler("UP02")
        End Try
    End Sub
    ''' <summary>
    ''' Publishes the finished webcast into
    ''' &lt;user&gt;/&lt;WebcastFolder&gt;/&lt;FTPRemoteFolderPath&gt;. The chat page is always
    ''' handled. The player, marker and podcast files are sent only when CompleteFTPUploadorJustChat
    ''' is 1. The capture file stream_001.wmv is sent only when WasAbletoUseZenleRiaWebService or
    ''' SUseZenleRiaService is 0. UploadPostFiles_Closed sets UploadPostFilesComplete once the whole
    ''' queue has run.
    ''' </summary>
    Public Sub ftpUploadPostFiles()

        Try

            Mainscreen.StartStreaming.Enabled = False
            UploadPostFiles = New EnterpriseDT.Net.Ftp.ExFTPConnection
            UploadPostFiles.LicenseOwner = "SampleOwner" ' the license owner.		 
            UploadPostFiles.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.


            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Posting to Server (Takes Time)?"
            Mainscreen.pic.Image = Mainscreen.ImageList1.Images(3)
        Catch ex As Exception
            ErrorHandler("UPU1")
        End Try

        Try
            UploadPostFiles.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            UploadPostFiles.ServerAddress = FTPSite
            UploadPostFiles.Password = ServerPassword
            UploadPostFiles.UserName = ServerUsername
            UploadPostFiles.ServerPort = SFTPServerPort
            UploadPostFiles.KeepAliveTransfer = True
            UploadPostFiles.StrictReturnCodes = False
            UploadPostFiles.EventsEnabled = True
            FTPErrIdent = "FPU"
            AddHandler UploadPostFiles.Error, AddressOf FTPErrorEventHandler
            AddHandler UploadPostFiles.Closed, AddressOf UploadPostFiles_Closed
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Connected to Server"
        Catch ex As Exception

        End Try

        Try
            Try
                FTPErrorCode = 2
                UploadPostFiles.BeginConnect(New AsyncCallback(AddressOf OnConnect), UploadPostFiles)
            Catch ex As Exception
                ErrorHandler("UPU02")
            End Try


            Try

                If SFTPUseSubDirectory = 1 Then
                    UploadPostFiles.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadPostFiles)
                End If

            Catch ex As Exception

            End Try
            Try
                FTPErrorCode = 4
                UploadPostFiles.BeginChangeWorkingDirectory(Mainscreen.UserName_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadPostFiles)
            Catch ex As Exception
                ErrorHandler("UPU04")
            End Try
            Try
                FTPErrorCode = 8
                ' While the queue is still in the user folder, webcastredirect.xml and, for ASP
                ' chat, chatpage.asp are removed before anything is posted.
                UploadPostFiles.BeginDeleteFile("webcastredirect.xml", New AsyncCallback(AddressOf OnDeleteFile), UploadPostFiles)

            Catch ex As Exception
                ErrorHandler("UPUA6")
            End Try
            Try
                FTPErrorCode = 8

                If SChatType = "ASP" Then

                    UploadPostFiles.BeginDeleteFile("chatpage.asp", New AsyncCallback(AddressOf OnDeleteFile), UploadPostFiles)

                End If
            Catch ex As Exception
                ErrorHandler("UPU06")
            End Try


            Try
                If SChatType = "ASP" Then

                    FTPErrorCode = 16
                    ' BeginDownloadFile takes the local path first and the remote name second.
                    ' Both calls fetch the user folder's textwork.html into CompleteFilePath, once
                    ' as chatpage.html and once as textwork.html. The upload at step 24 then sends
                    ' the textwork.html copy back as the webcast's chatpage.html.
                    UploadPostFiles.BeginDownloadFile(CompleteFilePath & "chatpage.html", "textwork.html", New AsyncCallback(AddressOf OnDownloadFile), UploadPostFiles)

                    UploadPostFiles.BeginDownloadFile(CompleteFilePath & "textwork.html", "textwork.html", New AsyncCallback(AddressOf OnDownloadFile), UploadPostFiles)

                End If

            Catch ex As Exception
                ErrorHandler("UPU08")
            End Try
            Try
                FTPErrorCode = 20
                ' The downloads are queued while the queue is in the user folder, ahead of these
                ' changes into WebcastFolder and FTPRemoteFolderPath. The downloads therefore read
                ' from the user folder, and every upload below writes into the webcast folder.
                UploadPostFiles.BeginChangeWorkingDirectory(Mainscreen.WebcastFolder_tbox.Text, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadPostFiles)
            Catch ex As Exception
                ErrorHandler("UPU10")

            End Try

            Try
                FTPErrorCode = 22
                UploadPostFiles.BeginChangeWorkingDirectory(FTPRemoteFolderPath, New AsyncCallback(AddressOf OnChangeWorkingDirectory), UploadPostFiles)
            Catch ex As Exception
                ErrorHandler("UPU12")
            End Try

            Try
                FTPErrorCode = 24
                If SChatType = "ASP" Then

                    UploadPostFiles.BeginUploadFile(CompleteFilePath & "textwork.html", "chatpage.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                End If
                ' For None or URL, the local chatpage.html goes up unchanged. An SChatType other
                ' than ASP, None or URL posts no chat page at all.
                If SChatType = "None" Or SChatType = "URL" Then

                    UploadPostFiles.BeginUploadFile(CompleteFilePath & "chatpage.html", "chatpage.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            ErrorHandler("UPU14")

        End Try

        Try
            FTPErrorCode = 26
            ' When CompleteFTPUploadorJustChat is not 1, the queue goes from the chat page
            ' straight to the capture-file check and then the close.
            If CompleteFTPUploadorJustChat = 1 Then
                Try

                    FTPErrorCode = 26
                    ' Slide markers are sent only when Slides is above 0. The PODCAST file below
                    ' goes up either way.
                    If Slides > 0 Then
                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\markers.xml", "markers.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\urls.xml", "urls.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    End If

                Catch ex As Exception
                    ErrorHandler("UPU16")

                End Try
                Try


                    If Slides > 0 Then
                        ' Names are built from FTPRemoteFolderPath: "w7" gives MARKERSw7.xml and
                        ' PODCASTw7.xml, read from SubFolderPath and stored under the same names.
                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\MARKERS" & FTPRemoteFolderPath & ".xml", "MARKERS" & FTPRemoteFolderPath & ".xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    End If

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\PODCAST" & FTPRemoteFolderPath & ".xml", "PODCAST" & FTPRemoteFolderPath & ".xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                Catch ex As Exception
                    ErrorHandler("UPU17")
                End Try
                Try
                    FTPErrorCode = 28
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\live.js", "live.js", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\local.js", "local.js", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\thumbnails.js", "thumbnails.js", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\html5.js", "html5.js", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                Catch ex As Exception
                    ErrorHandler("UPU18")
                End Try
                Try
                    FTPErrorCode = 30
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\podcast.xml", "podcast.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\podcastdetails.html", "podcastdetails.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\mp3.xml", "mp3.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception
                End Try



                Try
                    FTPErrorCode = 32
                    If IsCaptioning = 1 Then
                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\sami.smi", "sami.smi", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    End If

                Catch ex As Exception
                    ErrorHandler("UPU20")
                End Try


                Try
                    FTPErrorCode = 34

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\stream.wvx", "stream.wvx", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    ' The same local stream.wvx is posted twice, as stream.wvx and as safari.wvx,
                    ' while standalone.wvx keeps its name.
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\stream.wvx", "safari.wvx", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\standalone.wvx", "standalone.wvx", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                Catch ex As Exception
                    ErrorHandler("UPU22")
                End Try
                Try

                    FTPErrorCode = 36

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\webcast.xml", "webcast.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                Catch ex As Exception
                    ErrorHandler("UPU24")
                End Try


                Try
                    FTPErrorCode = 38
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\standalonemp.html", "standalonemp.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\mediaplayer.html", "mediaplayer.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception
                    ErrorHandler("UPU26")
                End Try

                Try

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\html5.html", "html5.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception

                End Try

                Try

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\player.html", "player.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception

                End Try

                Try
                    FTPErrorCode = 40
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\zenleria.html", "zenleria.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\silverlight.html", "silverlight.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\ZenleriaSilverlight.xap", "ZenleriaSilverlight.xap", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception
                    ErrorHandler("UPU28")
                End Try
                Try
                    ' Unlike ftpPreWebcastPrepare, the splash image here depends only on
                    ' ProfileFormat being VIDEO or AUDIO, not on SEnableCustomStartSlide.
                    If ProfileFormat = "VIDEO" Or ProfileFormat = "AUDIO" Then
                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\videosplashscreen.jpg", "videosplashscreen.jpg", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    End If
                    If ProfileFormat = "AUDIO" Then

                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\audioonly.png", "audioonly.png", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                    End If
                Catch ex As Exception
                    ErrorHandler("UPU29")
                End Try

                Try
                    FTPErrorCode = 42
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\brandingsmall.gif", "brandingsmall.gif", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\topbarthin.gif", "topbarthin.gif", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception
                    ErrorHandler("UPU30")

                End Try

                Try
                    FTPErrorCode = 44

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\flashslides.xml", "flashslides.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\flashplayer.html", "flashplayer.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\flash.swf", "flash.swf", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\SteelExternalAll.swf", "SteelExternalAll.swf", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception

                End Try
                Try
                    FTPErrorCode = 45

                    If Slides > 0 Then
                        UploadPostFiles.BeginUploadFile(SubFolderPath & "\silverlightmarkers.xml", "silverlightmarkers.xml", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    End If
                Catch ex As Exception
                    ErrorHandler("UPU31")

                End Try

                Try

                    FTPErrorCode = 46

                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\details.html", "details.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    FTPErrorCode = 48
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\help.html", "help.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    FTPErrorCode = 50
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\printslides.html", "printslides.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                    FTPErrorCode = 52
                    UploadPostFiles.BeginUploadFile(SubFolderPath & "\slides.html", "slides.html", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)

                Catch ex As Exception
                    ErrorHandler("UPU32")
                End Try

            End If
        Catch ex As Exception
            ErrorHandler("UPU42")
        End Try

        Try


            ' CustomUploadDirectory is copied into the webcast folder only for a full post, when
            ' CompleteFTPUploadorJustChat is 1.
            If CompleteFTPUploadorJustChat = 1 Then

                Dim di As New IO.DirectoryInfo(AppPathy & "\CustomUploadDirectory\")

                Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
                Dim fi As IO.FileInfo

                For Each fi In aryFi

                    UploadPostFiles.BeginUploadFile(AppPathy & "\CustomUploadDirectory\" & fi.Name, fi.Name, New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Next
            End If

        Catch ex As Exception

        End Try


        Try
            ' The capture file goes over FTP only when WasAbletoUseZenleRiaWebService or
            ' SUseZenleRiaService is 0. Otherwise the queue closes right after the pages.
            If WasAbletoUseZenleRiaWebService = 0 Or SUseZenleRiaService = 0 Then
                Try
                    Mainscreen.pic.Image = Mainscreen.ImageList1.Images(12)
                    Mainscreen.Refresh()
                Catch ex As Exception

                End Try
                Try
                    Mainscreen.StartStreaming.Enabled = False
                    Mainscreen.ExitButton.Enabled = False
                Catch ex As Exception

                End Try
                Try
                    Mainscreen.ProgressBar.Value = 0
                    Mainscreen.StreamingStatus.Text = "Uploading Capture File"

                Catch ex As Exception
                End Try


                Try
                    FTPErrIdent = "FPW"
                    FTPErrorCode = 2
                    UploadPostFiles.UseGuiThreadIfAvailable = True
                    ' UseGuiThreadIfAvailable asks the library to raise its events on the form's
                    ' thread, which lets the byte handler set Mainscreen controls. The handler is
                    ' added just before the capture file is queued, and TransferNotifyInterval
                    ' sets how often it is raised during a transfer.
                    UploadPostFiles.TransferNotifyInterval = 25000
                    AddHandler UploadPostFiles.BytesTransferred, AddressOf UploadPostFiles_bytestransferredNoArchiver
                Catch ex As Exception

                End Try

                Try
                    FTPErrorCode = 4
                    UploadPostFiles.BeginDeleteFile("stream_001.wmv", New AsyncCallback(AddressOf OnDeleteFile), UploadPostFiles)
                Catch ex As Exception
                    ErrorHandler("UPU36")
                End Try
                Try
                    ' Creating a FileInfo does not require the file to exist. Its Length is read
                    ' later, in the byte handler, so a missing capture file shows up there and not
                    ' here.
                    filesize1 = New FileInfo(CompleteFilePath & "stream_001.wmv")
                Catch ex As Exception

                End Try

                Try
                    FTPErrorCode = 6
                    UploadPostFiles.BeginUploadFile(CompleteFilePath & "stream_001.wmv", "stream_001.wmv", New AsyncCallback(AddressOf OnUpload), UploadPostFiles)
                Catch ex As Exception
                    ErrorHandler("UPU38")
                End Try


            End If

            Try
                ' The close is queued in both branches. With the capture file, it runs after that
                ' upload, and UploadPostFiles_Closed then sets UploadPostFilesComplete and clears
                ' the bar.
                UploadPostFiles.BeginClose(New AsyncCallback(AddressOf OnClose), UploadPostFiles)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' If the outer block throws, the close may never have been queued. The completion flag
            ' is set here so it does not depend on Closed firing.
            UploadPostFilesComplete = 1

            ErrorHandler("UPU44")

        End Try

    End Sub


    Public Sub UploadPostFiles_Closed(ByVal sender As Object, _
ByVal e As FTPConnectionEventArgs) Handles UploadPostFiles.Closed
        Try
            UploadPostFilesComplete = 1
            Mainscreen.ProgressBar.Value = 0
        Catch ex As Exception
            ErrorHandler("UPFC2")
        End Try
        Try

            UploadPostFiles = Nothing


        Catch ex As Exception
            ErrorHandler("UPFC4")
        End Try
    End Sub
    ''' <summary>
    ''' The percentage of stream_001.wmv sent is ByteCount divided by the size read into filesize1
    ''' before queuing, times 100. For 2,500,000 of 10,000,000 bytes, 0.25 * 100 gives 25, and the
    ''' Double is rounded when stored in the integer Value. A size above Integer.MaxValue, or a
    ''' missing file, makes the conversion throw, and the Catch reports UBT20 while the bar stays
    ''' where it was.
    ''' </summary>
    Private Sub UploadPostFiles_bytestransferredNoArchiver(ByVal sender As Object, _
    ByVal e As EnterpriseDT.Net.Ftp.BytesTransferredEventArgs)


        Try
            If e.RemoteFile = "stream_001.wmv" Then
                Mainscreen.ProgressBar.Value = e.ByteCount / CInt(filesize1.Length.ToString) * 100
                Mainscreen.StreamingStatus.Text = "Uploading Webcast"

            End If

            Try

            Catch ex As Exception
            End Try

        Catch ex As Exception
            ErrorHandler("UBT20")

        End Try
    End Sub

    ''' <summary>
    ''' Uploads a webcast saved locally at UploadLocalFilesLocation. It reads the target user,
    ''' subfolder and folder from that folder's webcast.xml, recreates user/subfolder/folder on the
    ''' server, sends the files by extension and then the slides, and queues the stream_001 media
    ''' with progress. It then closes, puts the link on the clipboard and sends the notices.
    ''' ManualUpload_Closed re-enables the buttons and reports completion.
    ''' </summary>
    Public Sub ftpManualUpload()
        Try

            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.Status_txt.Text = "Uploading..."
            Mainscreen.Refresh()
            FTPErrIdent = "FMU"
            ' The bar shows 10 while settings are read and 20 once the folder steps are queued.
            ' After the media uploads are queued it is reset to 0, and the byte handler drives it
            ' from then on.
            Mainscreen.UploadProgressBar.Value = 10
        Catch ex As Exception
            ErrorHandler("UMU1")
        End Try

        Try
            Mainscreen.UploadWebcastManual_btn.Enabled = False
        Catch ex As Exception
        End Try
        Try
            Mainscreen.StartStreaming.Enabled = False
        Catch ex As Exception
        End Try
        Try
            Mainscreen.ExitButton.Enabled = False
        Catch ex As Exception
        End Try

        ManualUpload = New EnterpriseDT.Net.Ftp.ExFTPConnection
        ManualUpload.LicenseOwner = "SampleOwner" ' the license owner.		 
        ManualUpload.LicenseKey = "YOUR-LICENSE-KEY" ' the license key.

        Try

            ' Takes the last path segment: for "C:\webcasts\w7", LastIndexOf gives 11 and
            ' Substring(12) gives "w7". A path with no backslash gives -1, and Substring(0)
            ' returns the whole string.
            TempUploadLocation = UploadLocalFilesLocation.LastIndexOf("\")
            createfolderstring = UploadLocalFilesLocation.Substring(TempUploadLocation + 1)

            Mainscreen.StreamingStatus.Text = ""

        Catch ex As Exception
            ErrorHandler("UMU4")

        End Try
        Try


            manftpUserName = ""
            manftpsubfolder = ""
            manftpfolder = ""
            mySigBlock3 = New XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities named in the file.
            mySigBlock3.XmlResolver = Nothing
            mySigBlock3.Load(UploadLocalFilesLocation & "\webcast.xml")
            ' Only the first settings element directly under the root is read. ReadString returns
            ' the text content of the username, subfolder, folder and email elements.
            myNode3 = mySigBlock3.DocumentElement.SelectSingleNode("settings")
            myXmlNodeReader3 = New XmlNodeReader(myNode3)


            ' An element missing from settings leaves manftpemail holding whatever it held
            ' before, which can be a value from an earlier upload. manftpUserName, manftpsubfolder
            ' and manftpfolder are cleared above, so a missing one stays empty. A file without a
            ' settings element makes the reader fail. The Catch below then reports UMU18, and
            ' with no user or folder the upload stops there.
            While myXmlNodeReader3.Read

                If myXmlNodeReader3.NodeType = XmlNodeType.Element Then

                    Select Case myXmlNodeReader3.Name
                        Case "username"
                            Try
                                manftpUserName = myXmlNodeReader3.ReadString
                            Catch ex As Exception
                                ErrorHandler("UMU8")

                            End Try

                        Case "subfolder"
                            Try

                                manftpsubfolder = myXmlNodeReader3.ReadString
                            Catch ex As Exception
                                ErrorHandler("UMU10")

                            End Try


                        Case "folder"
                            Try

                                manftpfolder = myXmlNodeReader3.ReadString

                            Catch ex As Exception
                                ErrorHandler("UMU12")

                            End Try

                        Case "email"
                            Try

                                manftpemail = myXmlNodeReader3.ReadString

                            Catch ex As Exception
                                ErrorHandler("UMU12")

                            End Try

                    End Select

                End If

            End While
            Try

                myNode3 = Nothing

            Catch ex As Exception
                ErrorHandler("UMU14")

            End Try
            Try

                myXmlNodeReader3 = Nothing
            Catch ex As Exception
                ErrorHandler("UMU16")

            End Try
        Catch ex As Exception
            ErrorHandler("UMU18")

        End Try

        ' user and folder are required. subfolder is not checked, so an empty one goes on into the
        ' folder steps and into the link as an empty segment. The early exit puts the status, the
        ' bar and the buttons back as they were before the upload started.
        If manftpUserName = "" Or manftpfolder = "" Then
            Try
                Mainscreen.Status_txt.Text = "Ready"
                Mainscreen.UploadProgressBar.Value = 0
                Mainscreen.UploadWebcastManual_btn.Enabled = True
                Mainscreen.StartStreaming.Enabled = True
                Mainscreen.ExitButton.Enabled = True
            Catch ex As Exception
            End Try
            ManualUpload = Nothing
            Exit Sub
        End If

        Try

            ' The account preparation runs on its own connection and nothing waits for it.
            ' ManualUpload below also creates manftpUserName itself before changing into it.
            If SUseFTPDelivery = 1 Then
                ftpCreateServerAccount(manftpUserName)
            End If
        Catch ex As Exception
            ErrorHandler("UMU2")


        End Try

        Try
            ManualUpload.ServerAddress = FTPSite
            ManualUpload.Password = ServerPassword
            ManualUpload.UserName = ServerUsername
            ManualUpload.ServerPort = SFTPServerPort
            ManualUpload.KeepAliveTransfer = True
            ManualUpload.ConnectMode = EnterpriseDT.Net.Ftp.FTPConnectMode.PASV
            ManualUpload.EventsEnabled = True
            ManualUpload.TransferNotifyInterval = 25000
            ManualUpload.CloseStreamsAfterTransfer = True
            ManualUpload.TransferBufferSize = 10000
            ManualUpload.KeepAliveTransfer = True
            ManualUpload.StrictReturnCodes = False
            ManualUpload.MultiTransferSleepEnabled = True
            ManualUpload.MultiTransferSleepTime = 1
            ManualUpload.MultiTransferCountBeforeSleep = 10
            ' This is set after ftpCreateServerAccount has set FCA, so from here on errors from
            ' either connection are keyed FMA. FMA48, the close, is listed in FTPErrorEventHandler
            ' with no action.
            FTPErrIdent = "FMA"
            ManualUpload.EventsEnabled = True
            ManualUpload.UseGuiThreadIfAvailable = True


            AddHandler ManualUpload.Error, AddressOf FTPErrorEventHandler
            AddHandler ManualUpload.Closed, AddressOf ManualUpload_Closed
        Catch ex As Exception
            ErrorHandler("UMU30")
            ' Same 9999 preset and wait loop as the server-test handler. The routine then gives up
            ' with ManualUpload cleared and no steps queued.
            FormResponse = 9999

            OpenMessageBox("Mainscreen", "", "Alert! Failed to connect to Server. Please check your internet connection/disable firewalls!", 0, 1)

            While FormResponse <> 1
                Mainscreen.Update()
                Sleep(1)
            End While
            ManualUpload = Nothing
            Exit Sub
        End Try
        Try
            FTPErrorCode = 1
            ManualUpload.BeginConnect(New AsyncCallback(AddressOf OnConnect), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU32")
        End Try
        Try
            If SFTPUseSubDirectory = 1 Then
                ManualUpload.BeginChangeWorkingDirectory(SFTPSubDirectory, New AsyncCallback(AddressOf OnChangeWorkingDirectory), ManualUpload)
            End If
        Catch ex As Exception
        End Try
        Try


            FTPErrorCode = 2
            If SUseFTPDelivery = 1 Then
                ' With FTP delivery, the user folder is created here as well as by
                ' ftpCreateServerAccount. Without it, the folder has to exist already for the
                ' change below to land in it.
                ManualUpload.BeginCreateDirectory(manftpUserName, New AsyncCallback(AddressOf OnCreateDirectory), ManualUpload)
            End If
            ManualUpload.BeginChangeWorkingDirectory(manftpUserName, New AsyncCallback(AddressOf OnChangeWorkingDirectory), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU36")
        End Try
        Try
            FTPErrorCode = 4

            ManualUpload.BeginCreateDirectory(manftpsubfolder, New AsyncCallback(AddressOf OnCreateDirectory), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU38")
        End Try
        Try
            FTPErrorCode = 6

            ManualUpload.BeginChangeWorkingDirectory(manftpsubfolder, New AsyncCallback(AddressOf OnChangeWorkingDirectory), ManualUpload)
        Catch ex As Exception

        End Try
        Try
            Mainscreen.UploadProgressBar.Value = 20
        Catch ex As Exception
            ErrorHandler("UMU40")
        End Try

        Try
            FTPErrorCode = 8
            ' manftpfolder is removed before it is created again, so when the server allows the
            ' removal, a repeat upload of the same webcast replaces the folder instead of adding
            ' to it.
            ManualUpload.BeginDeleteDirectory(manftpfolder, New AsyncCallback(AddressOf OnDeleteDirectory), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU42")

        End Try

        Try
            FTPErrorCode = 10

            ManualUpload.BeginCreateDirectory(manftpfolder, New AsyncCallback(AddressOf OnCreateDirectory), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU44")

        End Try
        Try
            FTPErrorCode = 12

            ManualUpload.BeginChangeWorkingDirectory(manftpfolder, New AsyncCallback(AddressOf OnChangeWorkingDirectory), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU46")

        End Try


        Try
            FTPErrorCode = 14
            ' BeginUploadMultiple sends the files in the local folder that match the wildcard into
            ' the current remote folder. Listing the extensions one by one leaves out .wmv, .mp3
            ' and .mp4, which are queued singly below so their progress can be shown. Other types
            ' are not sent from the top folder.
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.html", AddressOf OnUploadMultiple, ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU48")
        End Try
        Try
            FTPErrorCode = 16

            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.swf", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU48")

        End Try
        Try
            FTPErrorCode = 18
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.js", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU50")

        End Try
        Try
            FTPErrorCode = 20
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.asp", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU52")

        End Try

        Try
            FTPErrorCode = 22
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.xap", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU54")

        End Try

        Try
            FTPErrorCode = 24
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.gif", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU56")

        End Try
        Try
            FTPErrorCode = 26
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.xml", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU58")

        End Try
        Try
            FTPErrorCode = 28

            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.txt", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU60")

        End Try
        Try
            FTPErrorCode = 30
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.wvx", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU62")
        End Try
        Try
            FTPErrorCode = 30
            ' png and jpg reuse code 30 with wvx, so FMA30 can mean any of the three batches.
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.png", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU62")
        End Try
        Try
            FTPErrorCode = 30
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation, "*.jpg", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU62")
        End Try
        Try
            FTPErrorCode = 32
            ManualUpload.BeginCreateDirectory("slides", New AsyncCallback(AddressOf OnCreateDirectory), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU64")

        End Try
        Try
            FTPErrorCode = 34

            ManualUpload.BeginChangeWorkingDirectory("slides", New AsyncCallback(AddressOf OnChangeWorkingDirectory), ManualUpload)
        Catch ex As Exception
        End Try


        Try
            FTPErrorCode = 36
            ' Everything in the local slides folder goes into the remote slides folder. The step
            ' up afterwards returns the queue to manftpfolder for the media files.
            ManualUpload.BeginUploadMultiple(UploadLocalFilesLocation & "\slides", "*.*", AddressOf OnUploadMultiple, ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU68")

        End Try


        Try
            FTPErrorCode = 38
            ManualUpload.BeginChangeWorkingDirectoryUp(New AsyncCallback(AddressOf OnChangeDirectoryUp), ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU70")

        End Try
        AddHandler ManualUpload.BytesTransferred, AddressOf ManualUpload_bytestransferred
        Try
            FTPErrorCode = 46
            ' filesize1 is set before the upload so the byte handler can divide by it.
            ' stream_001.wmv is queued without a check, while the .mp4 and .mp3 files are queued
            ' only when present and get their own sizes in filesize3 and filesize2.
            filesize1 = New FileInfo(UploadLocalFilesLocation & "\stream_001.wmv")

            ManualUpload.BeginUploadFile(UploadLocalFilesLocation & "\stream_001.wmv", "stream_001.wmv", New AsyncCallback(AddressOf OnUpload), ManualUpload)

        Catch ex As Exception
            ErrorHandler("UMU72")

        End Try
        Try
            FTPErrorCode = 40
            If FileExists(UploadLocalFilesLocation & "\stream_001.mp4") Then
                filesize3 = New FileInfo(UploadLocalFilesLocation & "\stream_001.mp4")
                ManualUpload.BeginUploadFile(UploadLocalFilesLocation & "\stream_001.mp4", "stream_001.mp4", New AsyncCallback(AddressOf OnUpload), ManualUpload)
            End If
        Catch ex As Exception
        End Try
        Try
            FTPErrorCode = 42
            If FileExists(UploadLocalFilesLocation & "\stream_001.mp3") Then
                filesize2 = New FileInfo(UploadLocalFilesLocation & "\stream_001.mp3")
                ManualUpload.BeginUploadFile(UploadLocalFilesLocation & "\stream_001.mp3", "stream_001.mp3", New AsyncCallback(AddressOf OnUpload), ManualUpload)
            End If
        Catch ex As Exception
        End Try

        Try

            ' The bar goes to 0 and the status to OK as soon as the queue is built, not when it
            ' finishes. The byte handler raises the bar again while the media files are sent.
            Mainscreen.UploadProgressBar.Value = 0
            Mainscreen.Status_txt.Text = "OK"

        Catch ex As Exception
            ErrorHandler("UMU76")
        End Try

        Try
            FTPErrorCode = 48
            ManualUpload.BeginClose(New AsyncCallback(AddressOf OnClose), ManualUpload)
        Catch ex As Exception
            ErrorHandler("UMU80")
        End Try

        Try
            My.Computer.Clipboard.Clear()
            ' SWebRoot is joined without a separator, so it has to end with "/". For user u1,
            ' subfolder sub and folder w7 the link is SWebRoot & "u1/sub/w7/zenleria.html". It is
            ' on the clipboard before the upload has finished.
            templink = SWebRoot & manftpUserName & "/" & manftpsubfolder & "/" & manftpfolder & "/zenleria.html"
            My.Computer.Clipboard.SetText(templink)
        Catch ex As Exception
            ErrorHandler("UMU84")

        End Try

        Try
            ' The service notification is sent only when both SSendEmail and SUseZenleRiaService
            ' are 1.
            If SSendEmail = 1 And SUseZenleRiaService = 1 Then


                ZenleRiaServerCall("ManualUploadEnotify")

            End If

        Catch ex As Exception
            ErrorHandler("UM90")


        End Try
        Try
            If SUseSMTP = 1 Then
                Try


                    ' The poster's own address from webcast.xml is used as both sender and
                    ' recipient, with the folder name in the subject and the link as the body. If
                    ' email was missing from the settings, manftpemail still holds its earlier
                    ' value.
                    SendSMTPMail(manftpemail, manftpemail, "ZenleRia Posting: " & manftpfolder.ToString, templink)

                Catch ex As Exception

                End Try

                Try
                    ' The administrator copy is skipped while SLocalAdminEmail still holds the
                    ' default value compared here.
                    If SLocalAdminEmail = "user@required.com" Then


                    Else
                        SendSMTPMail(SLocalAdminEmail, SLocalAdminEmail, "ZenleRia Posting: " & manftpfolder.ToString, templink)

                    End If

                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the name of every file it is raised for and, for the three stream_001 media files, the
    ''' percentage sent. With stream_001.mp3 at 1,000,000 of a 4,000,000-byte filesize2, the bar
    ''' shows 25. Any exception, such as reading the size of a missing file, is discarded and the
    ''' bar stays where it was.
    ''' </summary>
    Private Sub ManualUpload_bytestransferred(ByVal sender As Object, _
       ByVal e As EnterpriseDT.Net.Ftp.BytesTransferredEventArgs)
        Try
            If e.RemoteFile = "stream_001.wmv" Or e.RemoteFile = "stream_001.mp3" Or e.RemoteFile = "stream_001.mp4" Then
                Mainscreen.ManualUploadFilename_txt.Text = (e.RemoteFile)
                Select Case e.RemoteFile
                    Case "stream_001.wmv"

                        Mainscreen.UploadProgressBar.Value = e.ByteCount / CInt(filesize1.Length.ToString) * 100
                    Case "stream_001.mp3"
                        Mainscreen.UploadProgressBar.Value = e.ByteCount / CInt(filesize2.Length.ToString) * 100
                    Case "stream_001.mp4"
                        Mainscreen.UploadProgressBar.Value = e.ByteCount / CInt(filesize3.Length.ToString) * 100
                End Select

            Else

                Mainscreen.ManualUploadFilename_txt.Text = (e.RemoteFile)

            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub ManualUpload_Closed(ByVal sender As Object, _
ByVal e As FTPConnectionEventArgs) Handles ManualUpload.Closed

        Try

            ' The completion message appears only if the bar is at 99 or more when the connection
            ' closes, which depends on the last percentage the byte handler wrote. With
            ' stream_001.wmv at 9,900,000 of 10,000,000 bytes the bar is 99 and the message shows.
            If Mainscreen.UploadProgressBar.Value >= 99 Then

                Mainscreen.UploadWebcastManual_btn.Enabled = True
                Mainscreen.CreateLocalPodcast_btn.Enabled = True
                Mainscreen.Status_txt.Text = "Upload Complete."
                ' The -9999 preset keeps a leftover 1 from ending the wait before the user
                ' dismisses this box.
                FormResponse = -9999

                OpenMessageBox("Mainscreen", "", "The local webcast has been uploaded to the server. The URL is on the clipboard.", 0, 1)

                While FormResponse <> 1
                    Mainscreen.Update()
                    Sleep(1)

                End While
            End If
        Catch ex As Exception
            ErrorHandler("FBT04")

        End Try
        ' After the optional message, the status, filename box and bar are cleared, and the
        ' buttons disabled at the start of ftpManualUpload are enabled again.
        Try
            Mainscreen.Status_txt.Text = "Ready"
            Mainscreen.ManualUploadFilename_txt.Text = ""
            Mainscreen.UploadWebcastManual_btn.Enabled = True
            Mainscreen.UploadProgressBar.Value = 0
            Mainscreen.UploadProgressBar.Visible = False
            Mainscreen.UploadProgressBar.Refresh()
            Try
                Mainscreen.UploadWebcastManual_btn.Enabled = True
                Mainscreen.CreateLocalPodcast_btn.Enabled = True
            Catch ex As Exception

            End Try
            Try
                Mainscreen.StartStreaming.Enabled = True
            Catch ex As Exception

            End Try
            Try
                Mainscreen.ExitButton.Enabled = True
            Catch ex As Exception

            End Try

            Try
                Mainscreen.ManualUploadFilename_txt.BackColor = Color.White
            Catch ex As Exception

            End Try
            Mainscreen.UploadProgressBar.Value = 0
        Catch ex As Exception
            ErrorHandler("FBT02")
        End Try


        Try
            FTPErrorCode = 21


            ManualUpload = Nothing

        Catch ex As Exception
            ErrorHandler("UMU82")
        End Try

    End Sub

    ''' <summary>
    ''' Reports whether the machine has a network connection, using My.Computer.Network.IsAvailable.
    ''' It does not contact the FTP server.
    ''' </summary>
    Public Function IsConnectionAvailable() As Boolean


        Try

        Catch ex As Exception
            ErrorHandler("CONA0")
        End Try

        Try
            Try

                If My.Computer.Network.IsAvailable Then

                    Return True 'Connection is available
                Else

                    Return False 'Connection is not available.

                End If
            Catch ex As Exception
                ' If IsAvailable throws, this Catch reports CONA1 and the function reaches its end
                ' without a Return, which gives the Boolean default, False.
                ErrorHandler("CONA1")
            End Try

        Catch ex As Exception
            ErrorHandler("CONA2")
            Return False 'Something's wrong, make sure to return false.
        End Try


    End Function

End Module
