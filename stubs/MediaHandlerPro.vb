' Stand-in for the MediaHandlerPro media conversion library (MediaHandlerPro.MediaHandler and
' VideoInfo), with the members the studio uses. It is a stand-in written for this project, not the
' library: it hands the work on to ffmpeg and ffprobe (FFMPEGPath and the ffprobe beside it when
' they exist, else ffmpeg/ffprobe on the PATH), so the conversions are real. FLVToolPath and
' MP4BoxPath are only stored.
Namespace MediaHandlerPro

    Public Class VideoInfo
        Public Property Width As Integer
        Public Property Height As Integer
    End Class

    Public Class MediaHandler
        Public Property InputPath As String
        Public Property OutputPath As String
        Public Property FileName As String
        Public Property OutputFileName As String
        Public Property OutputExtension As String
        Public Property FFMPEGPath As String
        Public Property FLVToolPath As String
        Public Property MP4BoxPath As String
        Public Property Audio_Bitrate As Integer
        Public Property Audio_SamplingRate As Integer
        Public Property Channel As Integer
        Public Property FrameRate As Double
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Video_Bitrate As Integer
        Public Property MaxQuality As Boolean
        Public Property ACodec As String
        Public Property VCodec As String

        ''' <summary>The size of the first video stream of InputPath + FileName.</summary>
        Public Function Get_Info() As VideoInfo
            Dim wh = Run(Tool("ffprobe"), "-v error -select_streams v:0 -show_entries stream=width,height -of csv=p=0:s=x " & Q(Source)).Trim().Split("x"c)
            Return New VideoInfo With {.Width = CInt(wh(0)), .Height = CInt(wh(1))}
        End Function

        ''' <summary>Writes OutputPath + OutputFileName (+ OutputExtension, else .mp3) as MP3 audio.</summary>
        Public Sub Encode_MP3()
            Run(Tool("ffmpeg"), "-v error -nostdin -y -i " & Q(Source) & " -vn -c:a libmp3lame" & AudioArgs() & " " & Q(Target(".mp3")))
        End Sub

        ''' <summary>Writes OutputPath + OutputFileName + OutputExtension (else .mp4) with VCodec/ACodec
        ''' at the size, frame rate and bit rates set.</summary>
        Public Sub Encode_MP4()
            Dim a = " -v error -nostdin -y -i " & Q(Source)
            If VCodec <> "" Then a &= " -c:v " & VCodec
            If MaxQuality Then a &= " -crf 18" Else If Video_Bitrate > 0 Then a &= " -b:v " & Video_Bitrate & "k"
            If FrameRate > 0 Then a &= " -r " & FrameRate.ToString(Globalization.CultureInfo.InvariantCulture)
            If Width > 0 And Height > 0 Then a &= " -s " & (Width - Width Mod 2) & "x" & (Height - Height Mod 2)
            ' Debian's ffmpeg has no libfaac; its own AAC encoder takes that part.
            If ACodec <> "" Then a &= " -c:a " & If(ACodec = "libfaac", "aac", ACodec)
            Run(Tool("ffmpeg"), a & " -pix_fmt yuv420p" & AudioArgs() & " " & Q(Target(".mp4")))
        End Sub

        Private Function AudioArgs() As String
            Dim a = ""
            If Audio_Bitrate > 0 Then a &= " -b:a " & Audio_Bitrate & "k"
            If Audio_SamplingRate > 0 Then a &= " -ar " & Audio_SamplingRate
            If Channel > 0 Then a &= " -ac " & Channel
            Return a
        End Function

        Private ReadOnly Property Source As String
            Get
                Return Local(InputPath & FileName)
            End Get
        End Property

        Private Function Target(ext As String) As String
            Dim t = Local(OutputPath & OutputFileName & OutputExtension)
            Return If(System.IO.Path.HasExtension(t), t, t & ext)
        End Function

        ' The studio's backslash paths in the host's form.
        Private Shared Function Local(p As String) As String
            Return If(System.IO.Path.DirectorySeparatorChar = "/"c, p.Replace("\"c, "/"c), p)
        End Function

        Private Shared Function Q(p As String) As String
            Return """" & p & """"
        End Function

        ' FFMPEGPath (or the tool beside it) when it exists, else the tool on the PATH.
        Private Function Tool(name As String) As String
            If String.IsNullOrEmpty(FFMPEGPath) Then Return name
            Dim f = Local(FFMPEGPath)
            If name <> "ffmpeg" Then f = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(f), name & System.IO.Path.GetExtension(f))
            Return If(File.Exists(f), f, name)
        End Function

        ' Runs the tool, waits for it and returns its output; a failure throws with its error text.
        Private Shared Function Run(exe As String, args As String) As String
            Dim psi As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .CreateNoWindow = True,
                .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using p = Process.Start(psi)
                Dim err = p.StandardError.ReadToEndAsync()
                Dim out = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New Exception(exe & " failed (" & p.ExitCode & "): " & err.Result)
                Return out
            End Using
        End Function
    End Class

End Namespace
