' Configures and starts a live Expression Encoder session on the shared encoderjob, using the
' wavelevel settings and the S-prefixed module settings. ExpressionStream runs in a fixed order.
' It identifies the profile format, sets the output profiles and the screen capture region, and
' runs device detection on the first run. It then adds metadata, loads the preset, clears the
' publish formats, and adds archive, pull or push destinations before it calls StartEncoding and
' turns on the timers. Most steps sit in their own Try, so a failure is reported through an
' ErrorHandler code and the later steps still run. OnAcquireCredentials is attached during WMV
' push setup and returns the secure password built there, along with the username and auth mode.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.Threading.Thread
Imports System.Text.RegularExpressions

Partial Module expressionencoder
	
	Public Sub ExpressionStream()
		'-------------------------------------------------------------
		'Initializes the Expression Encoder
		'-------------------------------------------------------------
		
		'Enables the Error Timer and resets the error count
		Try
			Mainscreen.ErrorTimer.Enabled = True
			ExpressionEncoderError = 0
		Catch ex As Exception
		End Try
		
		Try
			' Enabled = 0 converts to False, so the Devices button can't be clicked while the
			' session is being built; it is set False again further down.
			Mainscreen.Devices_btn.Enabled = 0
		Catch ex As Exception
		End Try
		'Sets the Status Text to Activating Session
		Try
			Mainscreen.StreamingStatus.ForeColor = Color.Black
			Mainscreen.StreamingStatus.Text = "Activating Session"
		Catch ex As Exception
			ErrorHandler("EXST01")
		End Try
		
		'Calls the function to create the expression project
		Try
			' The desktop checks below read wavelevel.ProfileFormat, so anything this call sets
			' there has to be in place before them.
			ExpressionIdentifyProfileFormat()
		Catch ex As Exception
		End Try
		
		'For desktop modes and not using external preview window, activate the encoder off screen
		Try
			' The parentheses make the external-window test apply to both desktop formats. Moving
			' the main window to (1,1) fixes its position, and the capture rectangles below are
			' computed from the preview panel's screen coordinates.
			If (wavelevel.ProfileFormat = "VDESKTOP" Or wavelevel.ProfileFormat = "ADESKTOP") And SExternalVideoWindow <> 1 Then
				Try
					Mainscreen.Left = 1
					Mainscreen.Top = 1
				Catch ex As Exception
				End Try
			End If
		Catch ex As Exception
		End Try
		
		'Adds an event handler for the LiveJob so we have access to errors at later time
		Try
			AddHandler encoderjob.Status, AddressOf EncoderJobStatus
		Catch ex As Exception
		End Try
		
		' Created here but added to the job only in the pull branch further down.
		Dim myPullFormat As New Microsoft.Expression.Encoder.Live.PullBroadcastPublishFormat()
		
		Try
			' WMV output pairs an advanced VC-1 video profile with a WMA audio profile, and Smooth
			' Streaming is switched off on that video profile.
			If wavelevel.FileType = "WMV" Then
				Dim aMainVideoProfile As New Microsoft.Expression.Encoder.Profiles.AdvancedVC1VideoProfile()
				Dim wmaLowRateAudioProfile As New Microsoft.Expression.Encoder.Profiles.WmaAudioProfile()
				encoderjob.OutputFormat.VideoProfile = aMainVideoProfile
				encoderjob.OutputFormat.AudioProfile = wmaLowRateAudioProfile
				encoderjob.OutputFormat.VideoProfile.SmoothStreaming = False
			End If
		Catch ex As Exception
			ErrorHandler("EXPWM")
		End Try
		
		Try
			'For Multicast live webcasts use an H264 profile for Smooth Streaming
			If wavelevel.FileType = "LSS264" Then
				Dim aMainH264VideoProfile As New Microsoft.Expression.Encoder.Profiles.MainH264VideoProfile()
				Dim LowRateAacProfile As New Microsoft.Expression.Encoder.Profiles.AacAudioProfile()
			End If
		Catch ex As Exception
			MsgBox("error")
			ErrorHandler("EXPL4")
		End Try
		
		Try
			Try
				If wavelevel.ProfileFormat = "VDESKTOP" And DesktopDeviceNumber = 0 Then
					
					' PointToScreen(0,0) gives the panel's top-left corner in screen pixels. For
					' example, a panel at screen (200,150) gives a capture origin of (205,144) for
					' a 980x476 region at 15 frames per second.
					Dim MyPoint As Point = Mainscreen.Panel_Preview.PointToScreen(New Point(0, 0))
					If SExternalVideoWindow <> 1 Then
						
						Dim MyScreenProperties As New Microsoft.Expression.Encoder.Live.ScreenCaptureSourceProperties(MyPoint.X + 5, MyPoint.Y - 6, 980, 476, 15, True, False, False)
						encoderjob.DeviceSources(0).ScreenCaptureSourceProperties = MyScreenProperties
					End If
					
					' With an external video window, the capture is instead a fixed 1024x768
					' region starting at the screen origin, whatever the main window's position.
					If SExternalVideoWindow = 1 Then
						Dim MyScreenProperties As New Microsoft.Expression.Encoder.Live.ScreenCaptureSourceProperties(0, 0, 1024, 768, 15, False, False, True)
						encoderjob.DeviceSources(0).ScreenCaptureSourceProperties = MyScreenProperties
					End If
					MyPoint = Nothing
					TempScreenProperties = Nothing
				End If
			Catch ex As Exception
				ErrorHandler("EXDT01")
			End Try
			
			Try
				If wavelevel.ProfileFormat = "ADESKTOP" And DesktopDeviceNumber = 0 Then
					Dim MyPoint As Point = Mainscreen.Panel_Preview.PointToScreen(New Point(0, 0))
					' Audio desktop mode captures a 636-pixel-wide region offset 350 pixels right
					' of the panel, so a panel at (200,150) gives an origin of (550,144) with the
					' same height and frame rate as video mode.
					Dim MyScreenProperties As New Microsoft.Expression.Encoder.Live.ScreenCaptureSourceProperties(MyPoint.X + 350, MyPoint.Y - 6, 636, 476, 15, True, False, False)
					encoderjob.DeviceSources(0).ScreenCaptureSourceProperties = MyScreenProperties
					MyPoint = Nothing
					MyScreenProperties = Nothing
				End If
			Catch ex As Exception
				ErrorHandler("EXDT02")
			End Try
			
			Try
				Mainscreen.Devices_btn.Enabled = False
			Catch ex As Exception
			End Try
			
			'If the encoder has not yet beem run, it MUST call ForceDeviceDetection or  many problems can occur
			Try
				' HasRunEncoder becomes 1 only after StartEncoding succeeds and is reset to 0 on
				' failure, so detection repeats until a session has actually started.
				If wavelevel.HasRunEncoder = 0 Then
					'Sets the Status Text to Detecting Hardware
					RunCodeStats("ESS20")
					ExpressionEnableCaptureDevice()
				End If
			Catch ex As Exception
				ErrorHandler("EXST10")
			End Try
		Catch ex As Exception
			ErrorHandler("EAP03")
		End Try
		
		With encoderjob
			
			Try
				Mainscreen.ProgressBar.Value = 50
			Catch ex As Exception
			End Try
			
			'Adds Metadata
			Try
				RunCodeStats("DES1")
				encoderjob.Metadata("Title") = Mainscreen.WebcastTitle_tbox.Text & " " & Mainscreen.PresenterName_tbox.Text
				encoderjob.Metadata("Author") = Mainscreen.PresenterName_tbox.Text
				encoderjob.Metadata("Copyright") = Mainscreen.PresenterName_tbox.Text
				encoderjob.Metadata("Rating") = "All Audiences"
			Catch ex As Exception
				ErrorHandler("EXST20")
			End Try
			
			'Loads any settings.prst file from the application folder
			Try
				RunCodeStats("ESS40")
				' Because the publish format list is cleared right after this call, the
				' destinations on the job come from the code below and not from whatever the job
				' held before.
				ExpressionLoadPreset()
			Catch ex As Exception
				ErrorHandler("EXST30")
			End Try
			
			Try
				RunCodeStats("ESSA1")
				'if you don't clear the collection the last publish format will 'remain' in memory
				encoderjob.PublishFormats.Clear()
				If encoderjob.PublishFormats.Count <> 0 Then
					For i = 0 To encoderjob.PublishFormats.Count
						encoderjob.PublishFormats.RemoveAt(i)
					Next
				End If
			Catch ex As Exception
				ErrorHandler("EXTPF")
			End Try
			
			'Sets up the publishing format location and destination filename for archived files
			Try
				RunCodeStats("ESSA2")
				With encoderjob
					RunCodeStats("ESS44")
					' Archive files go into wavelevel.SubFolderPath: WMV writes stream_001.wmv and
					' LSS264 writes stream_001.ismv. For a subfolder Casts\A, that gives
					' Casts\A\stream_001.wmv and sets CompleteFilePath to Casts\A\. Any other
					' FileType adds no archive.
					If wavelevel.FileType = "WMV" Then
						Try
							encoderjob.PublishFormats.Add(New Microsoft.Expression.Encoder.Live.FileArchivePublishFormat(wavelevel.SubFolderPath & "\stream_001.wmv"))
							wavelevel.CompleteFilePath = wavelevel.SubFolderPath & "\"
						Catch ex As Exception
						End Try
					End If
					If wavelevel.FileType = "LSS264" Then
						Try
							encoderjob.PublishFormats.Add(New Microsoft.Expression.Encoder.Live.FileArchivePublishFormat(wavelevel.SubFolderPath & "\stream_001.ismv"))
							wavelevel.CompleteFilePath = wavelevel.SubFolderPath & "\"
						Catch ex As Exception
						End Try
					End If
				End With
			Catch ex As Exception
				ErrorHandler("EXS45")
			End Try
			
			'For Pull Webcast, add a publishing point to the new job
			Try
				' And binds tighter than Or, so this reads as (live, Pull and WMV) or
				' (server-dynamic and WMV). The pull point accepts up to 20 connections on
				' SStreamPort.
				If wavelevel.LiveWebcast = 1 And wavelevel.PushPull = "Pull" And wavelevel.FileType = "WMV" Or _
					wavelevel.RunAsServerDynamic = 1 And wavelevel.FileType = "WMV" Then
					
					RunCodeStats("ESS46")
					With encoderjob
						myPullFormat.MaximumNumberOfConnections = 20
						myPullFormat.BroadcastPort = SStreamPort
						encoderjob.PublishFormats.Add(myPullFormat)
					End With
					
					RunCodeStats("PULL1")
					Mainscreen.StreamingStatus.ForeColor = Color.Black
					' Only a real Pull session changes the status text, so server-dynamic runs
					' keep the earlier text.
					If wavelevel.PushPull = "Pull" Then
						Mainscreen.StreamingStatus.Text = "Starting Live (Pull) Session..."
					End If
				End If
			Catch ex As Exception
				ErrorHandler("EXN5A")
			End Try
			
			'Saves the multicast ASF file to a Windows Media Services MULTICAST folder
			Try
				If wavelevel.LiveWebcast = 1 And SUseMulticast = 1 And wavelevel.FileType = "WMV" Then
					' The same stream format file, multicast.asf, is written twice: once into the
					' session subfolder and once into RunAsServerLocalStreamFolder.
					encoderjob.GenerateStreamFormatFile(wavelevel.SubFolderPath & "\multicast.asf")
					encoderjob.GenerateStreamFormatFile(wavelevel.RunAsServerLocalStreamFolder & "\multicast.asf")
				End If
			Catch ex As Exception
				ErrorHandler("EXS52")
			End Try
			
			'For Push Webcast, add a publishing point to the new job
			Try
				RunCodeStats("PRPE1")
				If wavelevel.PushPull = "Push" And wavelevel.LiveWebcast = 1 And wavelevel.FileType = "WMV" Then
					Dim myPushFormat As New Microsoft.Expression.Encoder.Live.PushBroadcastPublishFormat()
					Try
						RunCodeStats("PUSH1")
						Mainscreen.StreamingStatus.ForeColor = Color.Black
						Mainscreen.StreamingStatus.Text = "Configuring Live (Push) Session..."
						
						With encoderjob
							RunCodeStats("ESS50")
							UrlforPush = "http://" & wavelevel.PushServerName & "/" & Mainscreen.UserName_tbox.Text
							Dim plainPasswordString As String = SWMSPassword
							' A fresh SecureString is filled from SWMSPassword one character at a
							' time and kept on the module so that OnAcquireCredentials can hand it
							' to the encoder when the server asks.
							expressionencoder.SWMSSecurePassword = New System.Security.SecureString
							Try
								'convert from plain text authentication settings to
								'secure string variable
								RunCodeStats("ESS53")
								For Each c In plainPasswordString.ToCharArray
									expressionencoder.SWMSSecurePassword.AppendChar(c)
								Next
							Catch ex As Exception
								ErrorHandler("EXS51")
							End Try
							
							Try
								Dim pointer As IntPtr = System.Runtime.InteropServices.Marshal.SecureStringToBSTR(expressionencoder.SWMSSecurePassword)
								System.Runtime.InteropServices.Marshal.ZeroFreeBSTR(pointer)
								RunCodeStats("ESS60")
								expressionencoder.PushPublink = New Uri(UrlforPush)
								Try
									Mainscreen.StreamingStatus.Text = "Starting Webcast (30+ seconds)"
									AddHandler encoderjob.AcquireCredentials, AddressOf OnAcquireCredentials
								Catch ex As Exception
									ErrorHandler("EXST54")
								End Try
								
								'Don't add manual credentials.  This kills the server connections after upgrading
								Try
								Catch ex As Exception
								End Try
								Try
									myPushFormat.PublishingPoint = PushPublink
									encoderjob.PublishFormats.Add(myPushFormat)
								Catch ex As Exception
									ErrorHandler("EXS56")
								End Try
								Try
								Catch ex As Exception
									ErrorHandler("EXS57")
								End Try
							Catch ex As Exception
								ErrorHandler("EXS58")
							End Try
						End With
					Catch ex As Exception
						' FormResponse is set to 9999 first, so the loop waits until the message
						' box sets it to 0 or 1. Update and Sleep(1) keep the form painting while
						' it waits, and Exit Sub skips StartEncoding.
						FormResponse = 9999
						Call OpenMessageBox("Mainscreen", "", "Alert! Unable to connect to server publishing point. Please check for firewall restrictions.", 0, 1)
						Do Until FormResponse = 1 Or FormResponse = 0
							Mainscreen.Update()
							Sleep(1)
						Loop
						Exit Sub
					End Try
				End If
			Catch ex As Exception
				ErrorHandler("EXST60")
			End Try
			
			'For Push Webcast, add a publishing point to the new job
			Try
				If wavelevel.PushPull = "Push" And wavelevel.LiveWebcast = 1 And wavelevel.FileType = "LSS264" Then
					Dim myPushFormat2 As New Microsoft.Expression.Encoder.Live.PushBroadcastPublishFormat()
					' Live Smooth Streaming push targets SLiveSmoothStreamingPrefix plus the user
					' name plus ".isml". PreConnectPublishingPoint connects to that point before
					' encoding starts.
					UrlforPush = SLiveSmoothStreamingPrefix & Mainscreen.UserName_tbox.Text & ".isml"
					expressionencoder.PushPublink = New Uri(UrlforPush)
					Try
						myPushFormat2.PublishingPoint = PushPublink
						encoderjob.PublishFormats.Add(myPushFormat2)
						encoderjob.PreConnectPublishingPoint()
					Catch ex As Exception
						ErrorHandler("LSX60")
					End Try
				End If
			Catch ex As Exception
				ErrorHandler("LSX64")
			End Try
			
			'For Push Webcast, add a publishing point to the new job
			Try
				If wavelevel.RunAsServerDynamic = 1 And wavelevel.FileType = "LSS264" And wavelevel.LiveWebcast = 0 Then
					Dim myPushFormat2 As New Microsoft.Expression.Encoder.Live.PushBroadcastPublishFormat()
					' A server-dynamic local session (LiveWebcast = 0) pushes Smooth Streaming to
					' MyPullIPSmoothStreaming, using the user name plus ".isml" as the point name.
					UrlforPush = "http://" & wavelevel.MyPullIPSmoothStreaming & "/" & Mainscreen.UserName_tbox.Text & ".isml"
					expressionencoder.PushPublink = New Uri(UrlforPush)
					Try
						myPushFormat2.PublishingPoint = PushPublink
						encoderjob.PublishFormats.Add(myPushFormat2)
						encoderjob.PreConnectPublishingPoint()
					Catch ex As Exception
						ErrorHandler("LSX68")
					End Try
				End If
			Catch ex As Exception
				ErrorHandler("LSX72")
			End Try
			
			'Updates the status on the screen
			Try
				' Live sessions keep the pull or push status text set above.
				If wavelevel.LiveWebcast = 0 Then
					Mainscreen.StreamingStatus.Text = "Starting Local Session."
				End If
			Catch ex As Exception
			End Try
			
			'Starts the encoding
			Try
				RunCodeStats("ESS70")
				' HasRunEncoder is set only after StartEncoding returns without throwing, which is
				' what stops device detection on the next session.
				encoderjob.StartEncoding()
				wavelevel.HasRunEncoder = 1
			Catch ex As Exception
				ErrorHandler("EXS66")
				Mainscreen.StatusCode_tb.Refresh()
				' On failure the user is told and must answer the message box. EncoderFailure is
				' set to 1, HasRunEncoder goes back to 0 so the next attempt repeats detection,
				' and WebcastComplete runs before the sub leaves without starting any timers.
				FormResponse = 9999
				Call OpenMessageBox("Mainscreen", "", "Device or Live Webcast activation failure. Check that the capture device is connected and your internet connection is active.", 0, 1)
				Do Until FormResponse = 1 Or FormResponse = 0
					Mainscreen.Update()
					Sleep(1)
				Loop
				wavelevel.EncoderFailure = 1
				wavelevel.HasRunEncoder = 0
				Call Mainscreen.WebcastComplete()
				Exit Sub
			End Try
			
			'Notes down when the job started for heartbeat
			'Remember live webcasting is counting time from 30 mins before the start time
			' So, SERVER STARTING TIME MUST BE ACCOUNTED FOR
			Try
				If wavelevel.PushPull = "Pull" Or wavelevel.LiveWebcast = 0 Then
					' Only pull and local sessions record the start time here; push sessions leave
					' Encoderjopstarttime unchanged.
					Encoderjopstarttime = TimeOfDay()
				End If
			Catch ex As Exception
				ErrorHandler("EXS82")
			End Try
			
			'Starts the Volume Timers
			Try
				' GTrackBar1 is enabled in both branches. The volume timer runs only when audio
				' previewing is disabled or the Expression mixer is in use.
				If SDisableAudioPreviewing = 1 Or SUseExpressionMixer = 1 Then
					Mainscreen.VolumeLevelTimer.Enabled = True
					Mainscreen.GTrackBar1.Enabled = 1
				Else
					Mainscreen.GTrackBar1.Enabled = 1
					Mainscreen.VolumeLevelTimer.Enabled = 0
				End If
			Catch ex As Exception
				ErrorHandler("EXST86")
			End Try
			
			'Starts the Heartbeat Timer
			Try
				' The heartbeat timer starts only when SProvideHeartbeat is 1, and only after
				' encoding has started.
				If SProvideHeartbeat = 1 Then
					Mainscreen.HeartbeatTimer.Enabled = True
				End If
			Catch ex As Exception
			End Try
			
		End With
	End Sub
	
	Public Sub CredentialsHandler(Of AcquireCredentialsEventArgs As EventArgs)( _
		ByVal sender As Object, _
		ByVal e As AcquireCredentialsEventArgs)
		
	End Sub
	
	''' <summary>
	''' SWMSFlags 1, 2 and 3 select Basic, Digest and NTLM; any other value leaves e.Modes as it
	''' was. Cancel is set to 0 (False) outside the Try, so it is set even if one of the assignments
	''' fails.
	''' </summary>
	Public Sub OnAcquireCredentials(ByVal sender As Object, ByVal e As Microsoft.Expression.Encoder.Live.AcquireCredentialsEventArgs)
		
		Try
			If SWMSFlags = 1 Then
				e.Modes = Microsoft.Expression.Encoder.Live.AcquireCredentialModes.Basic
			ElseIf SWMSFlags = 2 Then
				e.Modes = Microsoft.Expression.Encoder.Live.AcquireCredentialModes.Digest
			ElseIf SWMSFlags = 3 Then
				e.Modes = Microsoft.Expression.Encoder.Live.AcquireCredentialModes.NTLM
			End If
			e.Password = expressionencoder.SWMSSecurePassword
			e.UserName = SWMSUsername
		Catch ex As Exception
		End Try
		e.Cancel = 0
		
	End Sub
	
	''' <summary>
	''' Realm, Password and Username each have a public getter and a Friend setter, so only code in
	''' the same assembly can assign the _Realm, _Password and _Username backing fields.
	''' </summary>
	Public Property Realm() As String
		Get
			Return expressionencoder._Realm
		End Get
		Friend Set(ByVal value As String)
			expressionencoder._Realm = value
		End Set
	End Property
	
	Public Property Password() As System.Security.SecureString
		Get
			Return expressionencoder._Password
		End Get
		Friend Set(ByVal value As System.Security.SecureString)
			expressionencoder._Password = value
		End Set
	End Property
	
	Public Property Username() As String
		Get
			Return expressionencoder._Username
		End Get
		Friend Set(ByVal value As String)
			expressionencoder._Username = value
		End Set
	End Property	
End Module
