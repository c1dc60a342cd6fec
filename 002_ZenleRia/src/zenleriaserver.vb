' Sends ZenleRia Studio events to a ZenleRia SOAP web service as single pipe-delimited command
' strings, and tests whether that service can be reached. Every method builds its own
' WebService1SoapClient, points it at a Uri parsed from SZenleRiaServiceAddress, opens it, makes
' one call and closes it. The shared ZenleRiaWebServiceURI and ArchiveSendString are overwritten
' by each call. In ZenleRiaServerCall a failure aborts the client, sets
' WasAbletoUseZenleRiaWebService to 0 and calls ErrorHandler. The test methods show a failure box
' and report WBSERV1, while ZenleRiaServerObtainWMSSecurity rethrows. Each method that opens a
' message box first resets FormResponse.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports vb = Microsoft.VisualBasic
Imports System.Security.Principal
Imports System.DirectoryServices

Module zenleriaserver

    ''' <summary>
    ''' Instruct ZenleRia Server on what to do after certain events in ZenleRia Studio
    ''' </summary>
    Public Sub ZenleRiaServerCall(ByVal CallString As String)
        ' Each known case builds its own SOAP client, sends one pipe-delimited command and closes
        ' the client. On failure, WasAbletoUseZenleRiaWebService becomes 0 and ErrorHandler gets a
        ' code for that case. An unknown CallString sends nothing.
        Select Case CallString

            Case "CreateOnServer"
                Try

                Catch ex As Exception
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSPC")
                End Try


            Case "CreateArchivePush"
                ' The service call that follows is synchronous, so Refresh repaints the label now,
                ' letting the new text show before that call blocks.
                Mainscreen.StreamingStatus.Text = "Creating PUSH Session"
                Mainscreen.StreamingStatus.Refresh()
                ' Declared as Nothing outside the Try so the catch can tell whether a client was
                ' created before calling Abort.
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    myWebService = New ServiceReference1.WebService1SoapClient
                    ' New Uri throws on a malformed SZenleRiaServiceAddress, which lands in the
                    ' catch like a failed call.
                    ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                    myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                    myWebService.Open()
                    ' The command has six fields: the XRCHIVE tag, PushPull, the literal PullNoip
                    ' where the address would go, user name, webcast folder and remote path. For
                    ' user u, folder w and path r it ends in |PullNoip|u|w|r.
                    ArchiveSendString = "XRCHIVE|" + PushPull + "|PullNoip|" + Mainscreen.UserName_tbox.Text + "|" + Mainscreen.WebcastFolder_tbox.Text + "|" + FTPRemoteFolderPath
                    myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                    myWebService.Close()
                Catch ex As Exception
                    ' Abort rather than Close, because Close on a faulted WCF channel throws
                    ' again, while Abort tears it down without throwing.
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSCP")
                End Try
            Case "CreateArchivePull"
                Mainscreen.StreamingStatus.Text = "Creating PULL Session"
                Mainscreen.StreamingStatus.Refresh()
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    myWebService = New ServiceReference1.WebService1SoapClient
                    ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                    myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                    myWebService.Open()
                    ' Differs from the push case only in the third field, which carries MyPullIP
                    ' instead of PullNoip.
                    ArchiveSendString = "XRCHIVE|" + PushPull + "|" + MyPullIP + "|" + Mainscreen.UserName_tbox.Text + "|" + Mainscreen.WebcastFolder_tbox.Text + "|" + FTPRemoteFolderPath
                    myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                    myWebService.Close()
                Catch ex As Exception
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSCL")
                End Try

            Case "RemoveFromServer"
                Mainscreen.StreamingStatus.Text = "Removing from Server"
                Mainscreen.StreamingStatus.Refresh()
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    myWebService = New ServiceReference1.WebService1SoapClient
                    ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                    myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                    myWebService.Open()
                    ' Removal names the archive by user name, webcast folder and remote path only,
                    ' with no mode or address field.
                    ArchiveSendString = "REMOVEA|" + Mainscreen.UserName_tbox.Text + "|" + Mainscreen.WebcastFolder_tbox.Text + "|" + FTPRemoteFolderPath
                    myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                    myWebService.Close()
                Catch ex As Exception
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSRS")
                End Try

            Case "StopArchiving"
                Mainscreen.StreamingStatus.Text = "Stopping Archive"
                Mainscreen.StreamingStatus.Refresh()
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    myWebService = New ServiceReference1.WebService1SoapClient
                    ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                    myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                    myWebService.Open()
                    ' PushMountPointFirst is the only value sent to name the archive to stop.
                    ArchiveSendString = "STOPARC|" + PushMountPointFirst
                    myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                    myWebService.Close()
                Catch ex As Exception
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSSA")
                End Try

            ' Both CallStrings send the same ENOTIFY command and report the same error code,
            ' WBSPS.
            Case "Enotify", "ManualUploadEnotify"
                Mainscreen.StreamingStatus.Text = "Notifying by Email"
                Mainscreen.StreamingStatus.Refresh()
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    myWebService = New ServiceReference1.WebService1SoapClient
                    ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                    myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                    myWebService.Open()
                    ' PresenterEmailString and templink are sent as they stand, with no check here
                    ' that either has been set.
                    ArchiveSendString = "ENOTIFY|" + PresenterEmailString + "|" + templink
                    myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                    myWebService.Close()
                Catch ex As Exception
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSPS")
                End Try

            Case "CreateMarkers"
                Mainscreen.StreamingStatus.Text = "Creating Markers"
                Mainscreen.StreamingStatus.Refresh()
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    myWebService = New ServiceReference1.WebService1SoapClient
                    ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                    myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                    myWebService.Open()
                    ' The middle field joins user name, folder and remote path with backslashes
                    ' and ends in one, and the remote path is then repeated. For u, w and r this
                    ' gives MARKERS|u\w\r\|r.
                    ArchiveSendString = "MARKERS|" + Mainscreen.UserName_tbox.Text + "\" + Mainscreen.WebcastFolder_tbox.Text + "\" + FTPRemoteFolderPath + "\|" + FTPRemoteFolderPath
                    myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                    myWebService.Close()
                Catch ex As Exception
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ErrorHandler("WBSMA")
                End Try

            Case "Podcast"
                Mainscreen.StreamingStatus.Text = "Creating Podcast"
                Mainscreen.StreamingStatus.Refresh()
                Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
                Try
                    ' When CreatePodcastonServer is False, no client is built and nothing is sent,
                    ' yet the label still reads Creating Podcast and no error is reported.
                    If CreatePodcastonServer = True Then
                        myWebService = New ServiceReference1.WebService1SoapClient
                        ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
                        myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
                        myWebService.Open()
                        ' The field order is the reverse of MARKERS, with the remote path first
                        ' and then the backslash path. For u, w and r this gives PODCAST|r|u\w\r\.
                        ArchiveSendString = "PODCAST|" + FTPRemoteFolderPath + "|" + Mainscreen.UserName_tbox.Text + "\" + Mainscreen.WebcastFolder_tbox.Text + "\" + FTPRemoteFolderPath + "\"
                        myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
                        myWebService.Close()
                    End If

                Catch ex As Exception
                    If myWebService IsNot Nothing Then myWebService.Abort()
                    WasAbletoUseZenleRiaWebService = 0
                    ' The CreateOnServer case also uses WBSPC, so the code alone does not tell
                    ' those two cases apart.
                    ErrorHandler("WBSPC")
                End Try


        End Select
        ' This runs after every case, including an unknown CallString; no case gives the shared client a value.
        UniteServerClient?.Close()
    End Sub
    ''' <summary>
    ''' A failed call is rethrown to the caller before any
    ''' message box is shown.
    ''' </summary>
    Public Sub ZenleRiaServerObtainWMSSecurity()
        ' The client and Uri are built before the Try, so a malformed address or a constructor
        ' failure propagates without Abort.
        Dim myWebService = New ServiceReference1.WebService1SoapClient
        ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
        myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
        Try
            myWebService.Open()
            ' Sends the user name with SXarchiverPassword under the AUTHENT tag; nothing here
            ' reads a reply from the call.
            ArchiveSendString = "AUTHENT|" + Mainscreen.UserName_tbox.Text + "|" + SXarchiverPassword
            myWebService.ZenleRiaWebServiceCall(ArchiveSendString)
            myWebService.Close()
        Catch
            myWebService.Abort()
            Throw
        End Try

        ArchiveSendString = "AUTHENT|" + Mainscreen.UserName_tbox.Text + "|" + SXarchiverPassword
        Try

        Catch ex As Exception
            ZenleRiaConfig.FTPAccount_tbox.Text = SFTPUsername
        End Try
        Try

        Catch ex As Exception
            ZenleRiaConfig.FTPAccountPassword_tbox.Text = FTPPassword
        End Try

        Try

        Catch ex As Exception
            ZenleRiaConfig.PublishPointRealm_tbox.Text = SWMSRealm
        End Try

        Try

        Catch ex As Exception
            ZenleRiaConfig.PublishPointSite_tbox.Text = SWMSSite
        End Try

        Try

        Catch ex As Exception
            ZenleRiaConfig.PublishPointUserName_tbox.Text = SWMSUsername
        End Try
        Try

        Catch ex As Exception
            ZenleRiaConfig.PublishPointPassword_tbox.Text = SWMSPassword
        End Try

        Try

        Catch ex As Exception
            ZenleRiaConfig.PublishPointFlags_tbox.Text = SWMSFlags
        End Try


        ' Resetting FormResponse first means a value of 1 left over from an earlier dialog cannot
        ' end the wait loop below at once.
        FormResponse = -9999
        OpenMessageBox("Configure", "", "WMS and FTP Settings have been obtained from ZenleRia Server. ", 0, 1)



        ' Blocks until FormResponse becomes 1, which this method never sets itself, so otherwise
        ' the loop never ends. Each pass repaints ZenleRiaConfig with Update and then calls
        ' Sleep(1) before checking again.
        Do Until FormResponse = 1
            ZenleRiaConfig.Update()
            Sleep(1)
        Loop


    End Sub
    ''' <summary>
    ''' Checks that the service answers WriteTest and reports the outcome in a message box. A
    ''' failure also reports WBSERV1, but WasAbletoUseZenleRiaWebService is left unchanged.
    ''' </summary>
    Public Sub TestWebService()
        Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
        Try
            myWebService = New ServiceReference1.WebService1SoapClient
            ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
            myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
            myWebService.Open()
            myWebService.WriteTest()
            myWebService.Close()
            ' FormResponse is reset before the box opens, as in the other dialogs, but this method
            ' does not wait on it.
            FormResponse = -9999

            OpenMessageBox("Configure", "", "Successfully connected to the ZenleRia Web Service.", 0, 1)

        Catch ex As Exception
            If myWebService IsNot Nothing Then myWebService.Abort()
            FormResponse = -9999
            OpenMessageBox("Configure", "", "Unable to connect to the ZenleRia Web Service.", 0, 1)

            ErrorHandler("WBSERV1")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same WriteTest check as TestWebService, with message texts that lack the final
    ''' period.
    ''' </summary>
    Public Sub TestWebServiceMainFunction()
        Dim myWebService As ServiceReference1.WebService1SoapClient = Nothing
        Try
            myWebService = New ServiceReference1.WebService1SoapClient
            ZenleRiaWebServiceURI = New Uri(SZenleRiaServiceAddress)
            myWebService.Endpoint.Address = New System.ServiceModel.EndpointAddress(ZenleRiaWebServiceURI)
            myWebService.Open()
            myWebService.WriteTest()
            myWebService.Close()
            ' Because the reference is cleared, an exception from the success message box reaches
            ' the catch without Abort being called on the already closed client.
            myWebService = Nothing
            FormResponse = -9999
            OpenMessageBox("Configure", "", "Successfully connected to the ZenleRia Web Service", 0, 1)

        Catch ex As Exception
            If myWebService IsNot Nothing Then myWebService.Abort()
            FormResponse = -9999
            OpenMessageBox("Configure", "", "Unable to connect to the ZenleRia Web Service", 0, 1)
            ErrorHandler("WBSERV1")
        End Try
    End Sub

End Module
