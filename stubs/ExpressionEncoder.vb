' Stand-in for the Expression Encoder SDK (an encoder and its capture devices): a plain stand-in, not
' the real library. Its devices are a stand-in camera, microphone and "Screen Capture Source"; a live
' job records a test picture and tone with Debian's ffmpeg into its archive file for the session's
' length, and keeps the script commands sent during the session in the archive itself: its metadata
' tag "ScriptCommands" holds one line per command: seconds (invariant culture) TAB type TAB command.

Namespace Microsoft.Expression.Encoder

    Friend NotInheritable Class Tool
        Friend Shared Function OsPath(p As String) As String
            If p IsNot Nothing AndAlso IO.Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
            Return p
        End Function

        Friend Shared Function Q(p As String) As String
            Return """" & OsPath(p) & """"
        End Function

        ' Runs ffmpeg/ffprobe and waits for it to exit; a failure throws with its error output.
        Friend Shared Function Run(exe As String, args As String) As String
            Dim psi As New Diagnostics.ProcessStartInfo(exe, args) With {.UseShellExecute = False, .CreateNoWindow = True,
                .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using p = Diagnostics.Process.Start(psi)
                Dim err = p.StandardError.ReadToEndAsync()
                Dim out = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New IO.IOException(exe & " failed: " & err.Result)
                Return out
            End Using
        End Function

        Friend Shared Function Line(c As ScriptCommand) As String
            Return c.Time.TotalSeconds.ToString("0.###", Globalization.CultureInfo.InvariantCulture) & vbTab &
                Flat(c.Type) & vbTab & Flat(c.Command)
        End Function

        Private Shared Function Flat(s As String) As String
            Return (s & "").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function

        Friend Shared Function ReadCommands(media As String) As List(Of ScriptCommand)
            Dim list As New List(Of ScriptCommand)
            For Each l In Run("ffprobe", "-v error -show_entries format_tags=ScriptCommands -of default=nw=1:nk=1 " & Q(media)).Split(ChrW(10))
                Dim f = l.Split(New Char() {ChrW(9)}, 3)
                If f.Length = 3 Then list.Add(New ScriptCommand(f(1), f(2),
                    TimeSpan.FromSeconds(Double.Parse(f(0), Globalization.CultureInfo.InvariantCulture))))
            Next
            Return list
        End Function

        ' An ffmetadata file that gives the written file its "ScriptCommands" tag.
        Friend Shared Function MetadataFile(commands As IEnumerable(Of ScriptCommand)) As String
            Dim text As New Text.StringBuilder(";FFMETADATA1" & vbLf & "ScriptCommands=")
            For Each c In commands
                For Each ch In Line(c) & vbLf
                    If "=;#\".Contains(ch) OrElse ch = vbLf Then text.Append("\"c)
                    text.Append(ch)
                Next
            Next
            Dim file = IO.Path.GetTempFileName()
            IO.File.WriteAllText(file, text.Append(vbLf).ToString)
            Return file
        End Function
    End Class

    Public Enum EncoderSku
        Free
        Demo
        Pro
    End Enum

    Public NotInheritable Class Settings
        Public Shared Property EncoderSku As EncoderSku = EncoderSku.Free
    End Class

    Public Enum DeinterlaceMode
        AutoSource
        Blend
        Disabled
        FrameFieldAdaptive
        FrameOnly
        HalfHeightBob
        HalfHeightWeave
        ProgressiveSegmentedFrame
        ProgressiveStitchingDVD480
        FieldBlend
        FieldResizeHeight
        Off
        RowDoubler
        RowDoublerLinearInterpolation
        RowDropper
        LumaEdgeDetect
        LumaOnly
        SmoothAndAwayFromBob
    End Enum

    Public Enum VideoResizeMode
        Letterbox
        Stretch
    End Enum

    Public Class OutputFileType
    End Class

    Public Class Source
    End Class

    Public Class MetadataCollection
        Inherits Dictionary(Of String, String)
    End Class

    Public Class OutputFormat
        Public Property VideoProfile As Profiles.VideoProfile
        Public Property AudioProfile As Profiles.AudioProfile
    End Class

    Public Class MP4OutputFormat
        Inherits OutputFormat
    End Class

    Public Class ScriptCommand
        Public Sub New(type As String, command As String, time As TimeSpan)
            Me.Type = type : Me.Command = command : Me.Time = time
        End Sub
        Public Property Type As String
        Public Property Command As String
        Public Property Time As TimeSpan
    End Class

    Public Class Marker
        Public Sub New(time As TimeSpan, value As String)
            Me.Time = time : Me.Value = value
        End Sub
        Public Property Time As TimeSpan
        Public Property Value As String
    End Class

    ' Reads the encoderprofiles file it is given (XML) and keeps it.
    Public Class Preset
        Private ReadOnly _xml As New Xml.XmlDocument
        Public Shared Function FromFile(fileName As String) As Preset
            Dim p As New Preset
            p._xml.Load(Tool.OsPath(fileName))
            Return p
        End Function
    End Class

    Public Class EncodeCompletedEventArgs
        Inherits EventArgs
    End Class

    ' A media file on disk, read with ffprobe, with the script commands kept in it.
    Public Class MediaItem
        Public Sub New(fileName As String)
            SourceFileName = Tool.OsPath(fileName)
            If Not IO.File.Exists(SourceFileName) Then Throw New IO.FileNotFoundException("Media file not found", SourceFileName)
            Dim info As New Dictionary(Of String, String), kind = ""
            For Each l In Tool.Run("ffprobe", "-v error -show_entries stream=codec_type,width,height,r_frame_rate -of default=nw=1 " &
                                   Tool.Q(SourceFileName)).Split(ChrW(10))
                Dim kv = l.Trim.Split("="c)
                If kv.Length <> 2 Then Continue For
                If kv(0) = "codec_type" Then kind = kv(1) : info(kind) = "" Else If kind = "video" Then info(kv(0)) = kv(1)
            Next
            If info.ContainsKey("video") Then
                Dim fr = info("r_frame_rate").Split("/"c)
                OriginalFrameRate = CDbl(fr(0)) / If(fr.Length > 1 AndAlso CDbl(fr(1)) <> 0, CDbl(fr(1)), 1)
                VideoSize = New Size(CInt(info("width")), CInt(info("height")))
                SourceVideoProfile = New Profiles.AdvancedVC1VideoProfile With {.Size = VideoSize, .FrameRate = OriginalFrameRate}
            End If
            If info.ContainsKey("audio") Then SourceAudioProfile = New Profiles.WmaAudioProfile
            ScriptCommands = Tool.ReadCommands(SourceFileName)
        End Sub
        Public ReadOnly Property SourceFileName As String
        Public Property OutputFileName As String
        Public Property OutputFormat As OutputFormat = New OutputFormat
        Public Property ScriptCommandOutput As Types.ScriptCommandOutput
        Public ReadOnly Property SourceVideoProfile As Profiles.VideoProfile
        Public ReadOnly Property SourceAudioProfile As Profiles.AudioProfile
        Public ReadOnly Property VideoSize As Size
        Public ReadOnly Property OriginalFrameRate As Double
        Public ReadOnly Property ScriptCommands As List(Of ScriptCommand)
        Public ReadOnly Property Markers As New List(Of Marker)
    End Class

    ' A transcoding job: each media item is re-encoded by ffmpeg into the output directory, and the
    ' new file keeps the item's script commands, with its markers as "MARKER" commands.
    Public Class Job
        Public ReadOnly Property MediaItems As New List(Of MediaItem)
        Public Property OutputDirectory As String
        Public Property CreateSubfolder As Boolean
        Public Property DefaultMediaOutputFileName As String
        Public Event EncodeCompleted As EventHandler(Of EncodeCompletedEventArgs)

        Public Sub Encode()
            For Each item In MediaItems
                Dim name = If(item.OutputFileName, If(DefaultMediaOutputFileName, IO.Path.GetFileName(item.SourceFileName)))
                Dim target = IO.Path.Combine(Tool.OsPath(OutputDirectory), name)
                Dim same = String.Equals(IO.Path.GetExtension(target), IO.Path.GetExtension(item.SourceFileName), StringComparison.OrdinalIgnoreCase)
                Dim all As New List(Of ScriptCommand)(item.ScriptCommands)
                For Each m In item.Markers
                    Dim i = all.Count
                    Do While i > 0 AndAlso all(i - 1).Time > m.Time
                        i -= 1
                    Loop
                    all.Insert(i, New ScriptCommand("MARKER", m.Value, m.Time))
                Next
                Dim meta = Tool.MetadataFile(all)
                ' The item's OutputFormat and its video and audio profiles are ignored here. When
                ' the extensions match, ffmpeg copies the streams; otherwise it picks codecs from
                ' the target's extension. Expression Encoder instead encodes with the output
                ' format's profiles.
                Tool.Run("ffmpeg", "-y -v error -i " & Tool.Q(item.SourceFileName) & " -i " & Tool.Q(meta) &
                         " -map 0 -map_metadata 1" & If(same, " -c copy ", " ") & Tool.Q(target))
                IO.File.Delete(meta)
            Next
            RaiseEvent EncodeCompleted(Me, New EncodeCompletedEventArgs)
        End Sub
    End Class
End Namespace

Namespace Microsoft.Expression.Encoder.Types
    Public Enum ScriptCommandOutput
        File
    End Enum
End Namespace

Namespace Microsoft.Expression.Encoder.Profiles
    Public MustInherit Class Bitrate
    End Class

    Public Class ConstantBitrate
        Inherits Bitrate
        Public Sub New(bitrate As Integer)
            Me.Bitrate = bitrate
        End Sub
        Public Property Bitrate As Integer
    End Class

    Public Class VideoProfile
        Public Property SmoothStreaming As Boolean
        Public Property FrameRate As Double
        Public Property Size As Size
        Public Property KeyFrameDistance As TimeSpan
        Public Property Bitrate As Bitrate
    End Class

    Public Class AdvancedVC1VideoProfile
        Inherits VideoProfile
    End Class

    Public Class MainH264VideoProfile
        Inherits VideoProfile
    End Class

    Public Class HighH264VideoProfile
        Inherits VideoProfile
    End Class

    Public Class AudioProfile
        Public Property Bitrate As Bitrate
    End Class

    Public Class WmaAudioProfile
        Inherits AudioProfile
    End Class

    Public Class AacAudioProfile
        Inherits AudioProfile
    End Class

    Public Class VideoCodec
    End Class
End Namespace

Namespace Microsoft.Expression.Encoder.Devices
    Public Enum EncoderDeviceType
        Video
        Audio
    End Enum

    Public Enum ConfigurationDialog
        VideoDeviceConfigurationDialog
        VideoCapturePinDialog
    End Enum

    Public Class EncoderDevice
        Implements IDisposable
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class EncoderDevices
        ''' <summary>
        ''' FindDevices returns these fixed devices here, not the capture devices present on the
        ''' machine as Expression Encoder enumerates them. Each call wraps the same shared device
        ''' objects in a new collection.
        ''' </summary>
        Private Shared ReadOnly Video As EncoderDevice() = {New EncoderDevice("Screen Capture Source"), New EncoderDevice("Stand-in Camera")}
        Private Shared ReadOnly Audio As EncoderDevice() = {New EncoderDevice("Stand-in Microphone")}

        Public Shared Function FindDevices(type As EncoderDeviceType) As Collections.ObjectModel.Collection(Of EncoderDevice)
            Return New Collections.ObjectModel.Collection(Of EncoderDevice)(New List(Of EncoderDevice)(If(type = EncoderDeviceType.Video, Video, Audio)))
        End Function
    End Class
End Namespace

Namespace Microsoft.Expression.Encoder.Live
    Public Enum EncodeStatus
        Running
        Stopped
        ConnectionSevered
        ConnectionRestoredThenRecording
        DirectOutputStarted
        DirectOutputPaused
        DirectOutputStopped
        PushBroadcastPublishingStarted
        PushBroadcastPublishingPaused
        PushBroadcastPublishingResumed
    End Enum

    Public Class EncodeStatusEventArgs
        Inherits EventArgs
        Public Sub New(status As EncodeStatus)
            Me.Status = status
        End Sub
        Public ReadOnly Property Status As EncodeStatus
    End Class

    Public Enum AcquireCredentialModes
        Basic
        Digest
        NTLM
    End Enum

    Public Class AcquireCredentialsEventArgs
        Inherits EventArgs
        Public Property Modes As AcquireCredentialModes
        Public Property UserName As String
        Public Property Password As Security.SecureString
        Public Property Cancel As Boolean
    End Class

    Public Class LivePresets
    End Class

    Public MustInherit Class PublishFormat
    End Class

    Public Class FileArchivePublishFormat
        Inherits PublishFormat
        Public Sub New(outputFileName As String)
            Me.OutputFileName = outputFileName
        End Sub
        Public Property OutputFileName As String
    End Class

    Public Class PushBroadcastPublishFormat
        Inherits PublishFormat
        Public Property PublishingPoint As Uri
    End Class

    Public Class PullBroadcastPublishFormat
        Inherits PublishFormat
        Public Property BroadcastPort As Integer
        Public Property MaximumNumberOfConnections As Integer
    End Class

    Public Class ScreenCaptureSourceProperties
        Public Sub New(left As Integer, top As Integer, width As Integer, height As Integer, frameRate As Integer, ParamArray flags As Boolean())
            CaptureRectangle = New Rectangle(left, top, width, height) : Me.FrameRate = frameRate
        End Sub
        Public ReadOnly Property CaptureRectangle As Rectangle
        Public ReadOnly Property FrameRate As Integer
    End Class

    ' The preview: a plain black label naming the device, laid over the window it is given.
    Public Class PreviewWindow
        Friend ReadOnly View As New Label With {.Dock = DockStyle.Fill, .BackColor = Color.Black, .ForeColor = Color.White,
            .TextAlign = ContentAlignment.MiddleCenter, .Visible = False}
        Public Sub New(window As System.Runtime.InteropServices.HandleRef)
            Dim host = If(TryCast(window.Wrapper, Control), Control.FromHandle(window.Handle))
            If host IsNot Nothing Then host.Controls.Add(View)
        End Sub
        Public Property Visible As Boolean
            Get
                Return View.Visible
            End Get
            Set(value As Boolean)
                View.Visible = value
            End Set
        End Property
    End Class

    Public Class LiveSource
        Public Property ResizeMode As VideoResizeMode
    End Class

    Public Class LiveDeviceSource
        Inherits LiveSource
        Private _preview As PreviewWindow
        Friend MixLevel As Double = 1

        Friend Sub New(video As Devices.EncoderDevice, audio As Devices.EncoderDevice)
            VideoDevice = video : AudioDevice = audio
        End Sub
        Public ReadOnly Property VideoDevice As Devices.EncoderDevice
        Friend ReadOnly AudioDevice As Devices.EncoderDevice
        Public Property IsActive As Boolean
        Public Property ScreenCaptureSourceProperties As ScreenCaptureSourceProperties

        Public Property PreviewWindow As PreviewWindow
            Get
                Return _preview
            End Get
            Set(value As PreviewWindow)
                If _preview IsNot Nothing AndAlso _preview IsNot value Then _preview.View.Dispose()
                _preview = value
                If value IsNot Nothing AndAlso VideoDevice IsNot Nothing Then value.View.Text = VideoDevice.Name
            End Set
        End Property

        Public Function GetAudioLineName(line As Integer) As String
            Return If(AudioDevice Is Nothing, "", AudioDevice.Name & " (line " & line & ")")
        End Function
        ''' <summary>
        ''' The line argument is ignored, and the level only scales CurrentAudioVolume. In
        ''' Expression Encoder the mix level is set for the given audio input line.
        ''' </summary>
        Public Sub SetAudioInputMixLevel(line As Integer, level As Double)
            MixLevel = level
        End Sub
        ' The stand-in devices have one input line each and one picture format (320x240 test picture).
        Public Sub EnableInputAudioLine(line As Integer)
        End Sub
        Public Sub EnableInputVideoLine(line As Integer)
        End Sub
        Public Sub PickBestVideoFormat(size As Size, frameRate As Double)
        End Sub
        ' A video device's property pages: a plain dialog naming the device and the page, with nothing to set.
        Public Function IsDialogSupported(dialog As Devices.ConfigurationDialog) As Boolean
            Return VideoDevice IsNot Nothing
        End Function
        Public Sub ShowConfigurationDialog(dialog As Devices.ConfigurationDialog, parent As System.Runtime.InteropServices.HandleRef)
            Using f As New Form With {.Text = VideoDevice.Name & " - " & dialog.ToString, .ClientSize = New Size(300, 90),
                    .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(112, 55)}
                f.Controls.Add(New Label With {.Text = "The stand-in device has no settings.", .AutoSize = True, .Location = New Point(12, 20)})
                f.Controls.Add(ok)
                f.AcceptButton = ok
                f.ShowDialog()
            End Using
        End Sub
    End Class

    ' A live encoding job. Between StartEncoding and StopEncoding it keeps the sent script commands with
    ' their elapsed times; StopEncoding writes each archive, with those commands in it, with ffmpeg.
    Public Class LiveJob
        Implements IDisposable
        Private ReadOnly _clock As New Diagnostics.Stopwatch
        Private ReadOnly _archives As New List(Of String)
        Private ReadOnly _commands As New List(Of ScriptCommand)

        Private Function ActiveSource() As LiveDeviceSource
            For Each d In DeviceSources
                If d.IsActive Then Return d
            Next
            Return Nothing
        End Function

        Public Event Status As EventHandler(Of EncodeStatusEventArgs)
        Public Event AcquireCredentials As EventHandler(Of AcquireCredentialsEventArgs)

        Public ReadOnly Property DeviceSources As New List(Of LiveDeviceSource)
        Public ReadOnly Property PublishFormats As New List(Of PublishFormat)
        Public ReadOnly Property Metadata As New MetadataCollection
        Public Property OutputFormat As New OutputFormat With {.VideoProfile = New Profiles.AdvancedVC1VideoProfile, .AudioProfile = New Profiles.WmaAudioProfile}
        Public Property DeinterlaceMode As DeinterlaceMode
        Public Property MuteAudioOutput As Boolean
        Public Property AudioGainLevel As Double = 1
        ' The stand-in writes without a buffer window.
        Public ReadOnly Property BufferWindowSize As Long
        Public ReadOnly Property IsCapturing As Boolean

        Public Function AddDeviceSource(video As Devices.EncoderDevice, audio As Devices.EncoderDevice) As LiveDeviceSource
            Dim s As New LiveDeviceSource(video, audio)
            DeviceSources.Add(s)
            Return s
        End Function

        Public Sub RemoveDeviceSource(source As LiveDeviceSource)
            If DeviceSources.Remove(source) Then source.IsActive = False : source.PreviewWindow = Nothing
        End Sub

        Public Sub ActivateSource(source As LiveSource)
            Dim s = TryCast(source, LiveDeviceSource)
            If s Is Nothing OrElse Not DeviceSources.Contains(s) Then Throw New ArgumentException("The source is not a device source of this job")
            s.IsActive = True
        End Sub

        Public Sub ApplyPreset(preset As Preset)
            ' ApplyPreset only checks for null and leaves the job unchanged; the loaded preset's
            ' XML is never read. Expression Encoder applies the preset's settings to the job.
            If preset Is Nothing Then Throw New ArgumentNullException(NameOf(preset))
        End Sub

        ' A moving level while a source is active: the stand-in tone, scaled by the mix level.
        Public ReadOnly Property CurrentAudioVolume As Double
            Get
                Dim s = ActiveSource()
                If s Is Nothing OrElse MuteAudioOutput Then Return 0
                Return 50 * s.MixLevel * AudioGainLevel * (1 + Math.Sin(Environment.TickCount / 300.0))
            End Get
        End Property

        Public Sub PreConnectPublishingPoint()
            For Each f In PublishFormats
                If TypeOf f Is PushBroadcastPublishFormat AndAlso CType(f, PushBroadcastPublishFormat).PublishingPoint IsNot Nothing Then Return
            Next
            Throw New InvalidOperationException("No publishing point to connect to")
        End Sub

        Public Sub GenerateStreamFormatFile(fileName As String)
            Record(fileName, 0, _commands)
        End Sub

        Public Sub StartEncoding()
            If IsCapturing Then Return
            If ActiveSource() Is Nothing Then Throw New InvalidOperationException("No active source")
            Dim push = False
            _archives.Clear()
            For Each f In PublishFormats
                If TypeOf f Is PushBroadcastPublishFormat Then push = True
                If TypeOf f Is FileArchivePublishFormat Then _archives.Add(Tool.OsPath(CType(f, FileArchivePublishFormat).OutputFileName))
            Next
            If push Then RaiseEvent AcquireCredentials(Me, New AcquireCredentialsEventArgs)
            _commands.Clear()
            _IsCapturing = True
            _clock.Restart()
            RaiseEvent Status(Me, New EncodeStatusEventArgs(EncodeStatus.Running))
            If push Then RaiseEvent Status(Me, New EncodeStatusEventArgs(EncodeStatus.PushBroadcastPublishingStarted))
        End Sub

        ' Writes each archive (test picture and tone for the session's length) and waits for ffmpeg.
        ' The studio may stop from two threads at once; the archive is written once.
        Public Sub StopEncoding()
            SyncLock _archives
                If Not IsCapturing Then Return
                _clock.Stop()
                Try
                    For Each a In _archives
                        Record(a, _clock.Elapsed.TotalSeconds, _commands)
                    Next
                Finally
                    _IsCapturing = False
                End Try
            End SyncLock
            RaiseEvent Status(Me, New EncodeStatusEventArgs(EncodeStatus.Stopped))
        End Sub

        Private Shared Sub Record(fileName As String, seconds As Double, commands As List(Of ScriptCommand))
            Dim ext = IO.Path.GetExtension(fileName).ToLowerInvariant
            Dim codecs = If(ext = ".wmv" OrElse ext = ".asf" OrElse ext = ".wma", " -c:v wmv2 -b:v 300k -c:a wmav2 -b:a 64k -f asf ", " ")
            Dim meta = Tool.MetadataFile(commands)
            Tool.Run("ffmpeg", "-y -v error -f lavfi -i testsrc=size=320x240:rate=5 -f lavfi -i sine=frequency=440:sample_rate=22050 -i " &
                     Tool.Q(meta) & " -map 0 -map 1 -map_metadata 2 -t " &
                     Math.Max(seconds, 0.2).ToString("0.###", Globalization.CultureInfo.InvariantCulture) & codecs & Tool.Q(fileName))
            IO.File.Delete(meta)
        End Sub

        Public Function AddScriptCommand(type As String, command As String) As ScriptCommand
            Return New ScriptCommand(type, command, _clock.Elapsed)
        End Function

        ' Keeps the command, at its time, with each archive of the running session.
        Public Sub SendScriptCommand(command As ScriptCommand)
            If IsCapturing Then _commands.Add(command)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            StopEncoding()
            For Each s In DeviceSources.ToArray
                RemoveDeviceSource(s)
            Next
        End Sub
    End Class
End Namespace
