Option Strict Off
Option Explicit On
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Profiles
Imports Microsoft.Expression.Encoder.Configuration
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.AdaptiveStreaming
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security
Imports Microsoft.VisualBasic

Partial Module expressionencoder 'Module code for expression encoder including transcoders and live codes.

    Public ExpressionIsPro As Boolean
    Public ExpressionHasStoppedEncoding As Boolean

    Public ExpressionEncoderError As Integer

    Public DeviceSourceActivedOK As Boolean
    Public ExternalDeviceSourceActivedOK As Boolean

    'Global credential data
    Public SWMSSecurePassword As SecureString ' declare to avoid issues when passing credentials
    Public sModes As AcquireCredentialModes

    Public UrlforPush As String

    Public WithEvents encoderjob As LiveJob ' Public declarations of live instances: EncoderDevices;
    Public WithEvents encoderexternaljob As LiveJob
    Public WithEvents encoderdesktopjob As LiveJob
    Public Property OutputFileName As OutputFileType

    Public encoderjobsecurity As AcquireCredentialsEventArgs
    Public localoutputFormatPublisher As PublishFormat

    Public lds As LiveDeviceSource
    Public CustVidFormat As String
    Public VidFormat() As String
    Public VidFormatWidth As Integer
    Public VidFormatHeight As Integer
    Public VidFormatFrameRate As Integer


    Public DialogPreview As HandleRef
    Public livesrc As LiveDeviceSource
    Public liveexternalsrc As LiveDeviceSource
    Public videodesktopsrc As LiveDeviceSource
    Public testlivesource As LiveSource

    Private _handleRef As HandleRef

    Private Property HandleRef(ByVal panel As Panel, ByVal intPtr As IntPtr) As HandleRef
        Get
            Return _handleRef
        End Get
        Set(ByVal value As HandleRef)
            _handleRef = value
        End Set
    End Property


    Public deviceType As EncoderDevices
    Public returnValue As System.Collections.ObjectModel.Collection(Of EncoderDevice)
    Public lTotalSecondsElapsed As Long

    Public VideoDeviceSourceNumber As Integer
    Public AudioDeviceSourceNumber As Integer
    Public ExternalDeviceSourceNumber As Integer
    Public AudioInputLevel As Double

    Public vidProfile As Profiles.VideoProfile 'instance of video profile
    Public ProfileLoader As PrxParser
    Public AdvancedProfile As AdvancedVC1VideoProfile
    Public Metadata As MetadataCollection
    Public LivePreset As Preset
    Private saudioBitrate As Bitrate
    Public WMELivePresets As LivePresets
    Public PushPubOutputFormat As PushBroadcastPublishFormat
    Public PushPublink As Uri
    Public localoutputFormat As FileArchivePublishFormat
    Public CredentialExtended As AcquireCredentialsEventArgs
    Public ProfileXML As String
    Public VideoProfileXML As Profiles.VideoProfile
    Public AudioProfileXML As Profiles.AudioProfile
    Private _PresetFileName As String
    Public _Realm As String
    Public _Site As String
    Public _Modes As AcquireCredentialModes
    Public _Password As SecureString
    Public _Username As String
    Public VideoDeviceNumber As Integer
    Public AudioDeviceNumber As Integer
    Public ExternalDeviceNumber As Integer
    Public DesktopDeviceNumber As Integer
    Public MarkerSet As Marker
    Public Marker As String ' String to store the Marker data from the Listbox (Silverlight markers).
    Public MarkerSource As Source
    Public MarkerGenerateKeyFrame As Boolean
    Public MarkerTimespan As TimeSpan
    Public MarkerOffSetTimeSpan As TimeSpan
    Public TempScreenProperties As ScreenCaptureSourceProperties
    Public MarkerValue As String
    Public MarkerInstance As Marker
    Public SessionMediaItem As MediaItem
    Public SessionMarkerJob As Job
    Public MarkersUnicode As String
    Public SilverlightMarkersOutputFileName As IO.StreamWriter
    Public SilverlightFlashSlidesOutputFileName As IO.StreamWriter
    Public ThumbanilsOutputFileName As IO.StreamWriter
    Public Markerxml_output As IO.StreamWriter
    Public UrlsOutput_file As IO.StreamWriter
    Public SLIDESOutputFileName_file As IO.StreamWriter
    Public SLIDESOutputFileName_file_print As IO.StreamWriter

    Public PodcastOutputFileName_file As IO.StreamWriter
    Public PodcastOutputFileName_file_pod As IO.StreamWriter
    Public ExpressionMarkerTimeArray(32767) As TimeSpan
    Public SilverlightMarkerCounter As Integer

    Public scriptinstance As ScriptCommand
    Public captioninstance As ScriptCommand
    Public Duration As TimeSpan
    Public CurrentTime As Long
    Public ExHours As Integer
    Public ExSeconds As Integer
    Public ExMinutes As Integer
    Public Encoderjopstarttime As Date
    Public EncoderJobInsertURlTime As Date
    Public SecondsElapsedfromStart As Long
    Public InsertURLTimeDifference As TimeSpan
    Public BufferWindowOffset As Integer
    Public EncoderXMLFilePath As String
    Public EncoderPreset As Preset
    Public EncoderJobVideoCodec As VideoCodec


    Public Function ExpressionCurrentTime() As Long ' To be used with encoder insert script to encoder at current time. Ensure correct new URL is generic enough (Reader) so that they can always play the asset from the beginning.

        Dim ExpressionLiveJob As LiveJob = encoderjob 'Ensure that we are always using the latest live encoder job.

        ' The buffer window is added only for the "VIDEO" profile format, otherwise it is zero.
        ' The "/" gives a Double that is rounded when stored in the Integer, with halves going to
        ' the even number: 2500000 gives 2 and 3500000 gives 4.
        If wavelevel.ProfileFormat = "VIDEO" Then BufferWindowOffset = encoderjob.BufferWindowSize / 1000000 Else BufferWindowOffset = 0 'Ensure the buffer window is taken into account if files are not dynamic. Only gets assigned with pushed encoding.
        ' TimeOfDay carries no calendar date, so the difference only makes sense when
        ' Encoderjopstarttime was taken the same way on the same day.
        EncoderJobInsertURlTime = TimeOfDay 'Get new time
        InsertURLTimeDifference = EncoderJobInsertURlTime.Subtract(Encoderjopstarttime) 'get the difference in time from url insert and encoder start time.
        ' The whole seconds since the start. Milliseconds are dropped. Example: 1 day,
        ' 2 h, 3 min, 4 s gives 86400 + 7200 + 180 + 4 = 93784.
        lTotalSecondsElapsed = InsertURLTimeDifference.Days * 86400 '24 hours difference is 86400 seconds.
        lTotalSecondsElapsed += InsertURLTimeDifference.Hours * 60 * 60 ' 1 hour has 3600 seconds.
        lTotalSecondsElapsed += InsertURLTimeDifference.Minutes * 60
        lTotalSecondsElapsed += InsertURLTimeDifference.Seconds
        ' ExSeconds is an Integer, so the Long total is narrowed here before it is returned as a
        ' Long.
        ExSeconds = lTotalSecondsElapsed + BufferWindowOffset 'Not exactly the seconds in the encoding - We may loose the buffer window in the live stream at the time of insert URL. Will know if there is a need to cater for this.
        Return ExSeconds

    End Function
    ''' <summary>
    ''' A failure is logged, so jobs created before the failing one are kept and the rest keep
    ''' their previous values.
    ''' </summary>
    Public Sub InitializeEncoders()
        Try
            encoderjob = New LiveJob
            encoderdesktopjob = New LiveJob
            encoderexternaljob = New LiveJob
        Catch ex As Exception
            ErrorHandler("EIE01")
        End Try
    End Sub

    ''' <summary>
    ''' Each step has its own Try so that one failure does not skip the later clean-up steps. They
    ''' run in this order: meter reset, stop, wait, publish format removal, then source removal.
    ''' </summary>
    Public Sub ExpressionClearVideoDevices()
        With encoderjob
            Try
                ' The VU meter is zeroed and its timer stopped only when audio previewing is
                ' disabled or the mixer is in use.
                If SDisableAudioPreviewing = 1 Or SUseExpressionMixer = 1 Then
                    RunCodeStats("ECV10")
                    Mainscreen.VuMeter1.Level = 0 : Mainscreen.VolumeLevelTimer.Enabled = False
                End If
            Catch ex As Exception
                ErrorHandler("ECV10")
            End Try

            Try
                RunCodeStats("ECV15")
                encoderjob.StopEncoding()
            Catch ex As Exception
                ErrorHandler("ECV01")
            End Try

            Try
                ' Waits until capture has really ended before sources and formats are removed.
                ' Mainscreen.Update repaints the form on each pass. The loop exits only when
                ' IsCapturing turns false.
                Do While encoderjob.IsCapturing ' Check encoding is complete before destroying live job.(only active on stop button press)
                    Mainscreen.Update()
                Loop

            Catch ex As Exception
                ErrorHandler("ECV1A")
            End Try
            ' Remove the publish format that was configuured in the previous tab

            Try
                encoderjob.PublishFormats.Remove(localoutputFormatPublisher)
            Catch ex As Exception
                ErrorHandler("ECVPA")
            End Try

            Try
                With encoderjob
                    ' Remove any devices (i.e. camera) that have been configured in the a previous tab
                    RunCodeStats("ECV20")
                    ' If livesrc was never assigned, this throws and is logged as "EXST02". The
                    ' later steps still run.
                    If livesrc.IsActive = True Then
                        encoderjob.RemoveDeviceSource(livesrc)
                    End If

                End With
            Catch ex As Exception
                ErrorHandler("EXST02")
            End Try

            Try

                If wavelevel.ProfileFormat = "VDESKTOP" Or wavelevel.ProfileFormat = "ADESKTOP" Then
                    RunCodeStats("ECV22")
                    ' The desktop source belongs to encoderdesktopjob, not encoderjob, so it is
                    ' removed from that job, and only for the desktop profile formats.
                    If videodesktopsrc.IsActive = True Then
                        encoderdesktopjob.RemoveDeviceSource(videodesktopsrc)
                    End If
                End If

            Catch ex As Exception

            End Try

            Try
                If wavelevel.ProfileFormat = "VDESKTOP" Or wavelevel.ProfileFormat = "ADESKTOP" Then
                    Mainscreen.VideoDesktopOverlay_picbox.Visible = False
                    Mainscreen.VideoDesktopShim_panel.Visible = False
                End If
            Catch ex As Exception

            End Try


        End With
    End Sub

    Public Sub StopEncoderThreadTask()
        Try
            ' The flag stays False while stopping is in progress. It also stays False if an
            ' exception ends the wait, so True means capture was seen to stop.
            ExpressionHasStoppedEncoding = False
            ' StopEncoding is called again on every pass until IsCapturing turns false.
            Do While encoderjob.IsCapturing ' Check encoding is complete before destroying live job.(only active on stop button press)
                encoderjob.StopEncoding()
            Loop
            ExpressionHasStoppedEncoding = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This does not call StopEncoding or remove device sources. It only resets the meter and the
    ''' desktop overlay, removes the publish format and re-enables the Devices button.
    ''' </summary>
    Public Sub ExpressionStopStreaming()
        With encoderjob
            Try
                If SDisableAudioPreviewing = 1 Or SUseExpressionMixer = 1 Then
                    RunCodeStats("EST10")
                    Mainscreen.VuMeter1.Level = 0 : Mainscreen.VolumeLevelTimer.Enabled = False
                End If
            Catch ex As Exception
                ErrorHandler("EST10")
            End Try

            Try
                RunCodeStats("EST15")
            Catch ex As Exception
                ErrorHandler("EST01")
            End Try


            Try

            Catch ex As Exception
                ErrorHandler("EST1A")
            End Try


            Try
                Try

                    Mainscreen.Devices_btn.Enabled = True

                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try
            ' Remove the publish format that was configuured in the previous tab

            Try
                ' The publish format is removed while encoderjob may still be capturing. A failure
                ' is logged as "ESTPA".
                encoderjob.PublishFormats.Remove(localoutputFormatPublisher)
            Catch ex As Exception
                ErrorHandler("ESTPA")
            End Try

            Try

                If wavelevel.ProfileFormat = "VDESKTOP" Or wavelevel.ProfileFormat = "ADESKTOP" Then
                    Mainscreen.VideoDesktopOverlay_picbox.Visible = False
                    Mainscreen.VideoDesktopShim_panel.Visible = False
                End If
            Catch ex As Exception

            End Try


            Try
                Mainscreen.Devices_btn.Enabled = True
            Catch ex As Exception

            End Try


        End With
    End Sub

    Public Sub ExpressInsertCaption(ByVal CaptionCommand As String)
        Try
            With encoderjob
                RunCodeStats("EIC10")
                ' The command is registered as type "CAPTION" on the current encoderjob and sent
                ' at once. It is not queued for later.
                captioninstance = encoderjob.AddScriptCommand("CAPTION", CaptionCommand)
                encoderjob.SendScriptCommand(captioninstance)
            End With
        Catch ex As Exception
            ErrorHandler("EXCA01")
        End Try
    End Sub

    Public Sub ExpressionInsertScript(ByVal ScriptURL As String)
        Try
            RunCodeStats("EIS10")
            ' The command is registered as type "URL" and sent at once into the live stream of
            ' encoderjob.
            scriptinstance = encoderjob.AddScriptCommand("URL", ScriptURL)
            encoderjob.SendScriptCommand(scriptinstance)
        Catch ex As Exception
            ErrorHandler("EXSC01")
        End Try
    End Sub

End Module
